' Moves a fixed set of 18 toolbar tooltip and caption strings between the form's text boxes,
' matching form-level fields and a language settings file. SaveTooltipLanguage copies each text
' box into its field, puts every field into a Settings object's Items under a fixed key and writes
' them with SaveLang. OpenTooltipLanguage does the reverse: it builds Settings from a file, reads
' the same keys back into the fields, then into the text boxes, and shows the current
' TooltipLanguage. The two methods use identical key strings, so a key renamed or added in one
' must be changed in the other too.
Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Taal voor tooltip"

    Private Sub SaveTooltipLanguage(ByVal Bestandnaam As String)
        ' This local Settings shadows the form-level LanguageProperties, so saving leaves the
        ' settings object that the rest of the form holds untouched.
        Dim LanguageProperties As New Settings(Bestandnaam)
        ' The fields are set before anything is written, so they already hold the edited text even
        ' if SaveLang later throws.
        TOC_Title = TxtTableOfContentsCaption.Text
        ToolbarToc_Tooltip = TxtToolbarToc_Tooltip.Text
        ToolbarFullScreen_Tooltip = TxtToolbarFullScreen_Tooltip.Text
        ToolbarSound_Tooltip = TxtToolbarSound_Tooltip.Text
        ToolbarFirst_Tooltip = TxtToolbarFirst_Tooltip.Text
        ToolbarPrintLeft_Tooltip = TxtToolbarPrintLeft_Tooltip.Text
        ToolbarZoomLeft_Tooltip = TxtToolbarZoomLeft_Tooltip.Text
        ToolbarPrevious_Tooltip = TxtToolbarPrevious_Tooltip.Text
        ToolbarNext_Tooltip = TxtToolbarNext_Tooltip.Text
        ToolbarZoomRight_Tooltip = TxtToolbarZoomRight_Tooltip.Text
        ToolbarPrintRight_Tooltip = TxtToolbarPrintRight_Tooltip.Text
        ToolbarLast_Tooltip = TxtToolbarLast_Tooltip.Text
        ToolbarAutoPlayStart_Tooltip = TxtToolbarAutoPlayStart_Tooltip.Text
        ToolbarAutoPlayStop_Tooltip = TxtToolbarAutoPlayStop_Tooltip.Text
        ToolbarPDF_Tooltip = TxtToolbarPDF_Tooltip.Text
        ToolbarIndex_Tooltip = TxtToolbarIndex_Tooltip.Text
        ToolbarPageText = TxtToolbarPageText.Text
        AlternativeText = txtAlternativeText.Text

        ' Key names here are what OpenTooltipLanguage reads back; the title is stored as
        ' "TocTitle", not under its field or text box name.
        LanguageProperties.Items("TocTitle") = TOC_Title
        LanguageProperties.Items("ToolbarToc_Tooltip") = ToolbarToc_Tooltip
        LanguageProperties.Items("ToolbarFullScreen_Tooltip") = ToolbarFullScreen_Tooltip
        LanguageProperties.Items("ToolbarSound_Tooltip") = ToolbarSound_Tooltip
        LanguageProperties.Items("ToolbarFirst_Tooltip") = ToolbarFirst_Tooltip
        LanguageProperties.Items("ToolbarPrintLeft_Tooltip") = ToolbarPrintLeft_Tooltip
        LanguageProperties.Items("ToolbarZoomLeft_Tooltip") = ToolbarZoomLeft_Tooltip
        LanguageProperties.Items("ToolbarPrevious_Tooltip") = ToolbarPrevious_Tooltip
        LanguageProperties.Items("ToolbarNext_Tooltip") = ToolbarNext_Tooltip
        LanguageProperties.Items("ToolbarZoomRight_Tooltip") = ToolbarZoomRight_Tooltip
        LanguageProperties.Items("ToolbarPrintRight_Tooltip") = ToolbarPrintRight_Tooltip
        LanguageProperties.Items("ToolbarLast_Tooltip") = ToolbarLast_Tooltip
        LanguageProperties.Items("ToolbarAutoPlayStart_Tooltip") = ToolbarAutoPlayStart_Tooltip
        LanguageProperties.Items("ToolbarAutoPlayStop_Tooltip") = ToolbarAutoPlayStop_Tooltip
        LanguageProperties.Items("ToolbarPDF_Tooltip") = ToolbarPDF_Tooltip
        LanguageProperties.Items("ToolbarIndex_Tooltip") = ToolbarIndex_Tooltip
        LanguageProperties.Items("ToolbarPageText") = ToolbarPageText
        LanguageProperties.Items("AlternativeText") = AlternativeText
        ' Writes all items to the file passed in, under the "LanguageSettings" name.
        LanguageProperties.SaveLang(Bestandnaam, "LanguageSettings")
    End Sub

    Private Sub OpenTooltipLanguage(ByVal Bestandnaam As String)
        ' Unlike the save path, this replaces the form-level LanguageProperties, so other code
        ' that reads it afterwards sees the file just opened.
        LanguageProperties = New Settings(Bestandnaam)

        ' Each value comes back as Object and is turned into a String with CStr before it goes
        ' into its field.
        TOC_Title = CStr(LanguageProperties.Items("TocTitle"))
        ToolbarToc_Tooltip = CStr(LanguageProperties.Items("ToolbarToc_Tooltip"))
        ToolbarFullScreen_Tooltip = CStr(LanguageProperties.Items("ToolbarFullScreen_Tooltip"))
        ToolbarSound_Tooltip = CStr(LanguageProperties.Items("ToolbarSound_Tooltip"))
        ToolbarFirst_Tooltip = CStr(LanguageProperties.Items("ToolbarFirst_Tooltip"))
        ToolbarPrintLeft_Tooltip = CStr(LanguageProperties.Items("ToolbarPrintLeft_Tooltip"))
        ToolbarZoomLeft_Tooltip = CStr(LanguageProperties.Items("ToolbarZoomLeft_Tooltip"))
        ToolbarPrevious_Tooltip = CStr(LanguageProperties.Items("ToolbarPrevious_Tooltip"))
        ToolbarNext_Tooltip = CStr(LanguageProperties.Items("ToolbarNext_Tooltip"))
        ToolbarZoomRight_Tooltip = CStr(LanguageProperties.Items("ToolbarZoomRight_Tooltip"))
        ToolbarPrintRight_Tooltip = CStr(LanguageProperties.Items("ToolbarPrintRight_Tooltip"))
        ToolbarLast_Tooltip = CStr(LanguageProperties.Items("ToolbarLast_Tooltip"))
        ToolbarAutoPlayStart_Tooltip = CStr(LanguageProperties.Items("ToolbarAutoPlayStart_Tooltip"))
        ToolbarAutoPlayStop_Tooltip = CStr(LanguageProperties.Items("ToolbarAutoPlayStop_Tooltip"))
        ToolbarPDF_Tooltip = CStr(LanguageProperties.Items("ToolbarPDF_Tooltip"))
        ToolbarIndex_Tooltip = CStr(LanguageProperties.Items("ToolbarIndex_Tooltip"))
        ToolbarPageText = CStr(LanguageProperties.Items("ToolbarPageText"))
        AlternativeText = CStr(LanguageProperties.Items("AlternativeText"))

        ' The text boxes are filled from the fields rather than straight from Items, so fields and
        ' editors hold the same text once loading finishes.
        TxtTableOfContentsCaption.Text = TOC_Title
        TxtToolbarToc_Tooltip.Text = ToolbarToc_Tooltip
        TxtToolbarFullScreen_Tooltip.Text = ToolbarFullScreen_Tooltip
        TxtToolbarSound_Tooltip.Text = ToolbarSound_Tooltip
        TxtToolbarFirst_Tooltip.Text = ToolbarFirst_Tooltip
        TxtToolbarPrintLeft_Tooltip.Text = ToolbarPrintLeft_Tooltip
        TxtToolbarZoomLeft_Tooltip.Text = ToolbarZoomLeft_Tooltip
        TxtToolbarPrevious_Tooltip.Text = ToolbarPrevious_Tooltip
        TxtToolbarNext_Tooltip.Text = ToolbarNext_Tooltip
        TxtToolbarZoomRight_Tooltip.Text = ToolbarZoomRight_Tooltip
        TxtToolbarPrintRight_Tooltip.Text = ToolbarPrintRight_Tooltip
        TxtToolbarLast_Tooltip.Text = ToolbarLast_Tooltip
        TxtToolbarAutoPlayStart_Tooltip.Text = ToolbarAutoPlayStart_Tooltip
        TxtToolbarAutoPlayStop_Tooltip.Text = ToolbarAutoPlayStop_Tooltip
        TxtToolbarPDF_Tooltip.Text = ToolbarPDF_Tooltip
        TxtToolbarIndex_Tooltip.Text = ToolbarIndex_Tooltip
        TxtToolbarPageText.Text = ToolbarPageText
        txtAlternativeText.Text = AlternativeText

        ' TooltipLanguage is not set in this method, so the label and button show whatever
        ' language name the form held before this call.
        LblCurrentTooltipLanguage.Text = TooltipLanguage
        ' The button caption joins a fixed prefix with the language name; with TooltipLanguage
        ' "Dutch" it reads "Update Dutch".
        BtnUpdateLanguage.Text = "Update " & TooltipLanguage
    End Sub


#End Region

End Class
