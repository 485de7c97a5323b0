' Keeps the five book colours (background, toolbar, button, foreground, tooltip) in step across
' their ribbon selectors, hex text boxes, custom palette slots 8 to 12 of RepositoryItemBackcolor
' and the five-slot ColorArray, calling Generate_Code after changes. Colour schemes are
' comma-joined hex strings in that slot order. They are loaded from .wbdc files into ColorLabels
' and the GalleryColorScheme gallery, applied through ApplyColorScheme and SwapColors, and saved
' with SaveColorScheme. Tooltip language files are opened, saved and added as checkable menu
' items. Imported images become numbered page files under ZoomPath, with wider-than-tall images
' split in two, and GeneratePages fills placeholder pages, watches the pages folder and starts the
' converter.
#Region "Imports"
Imports WindowsApp.ImportTextFiles
Imports WindowsApp.GetImage
Imports WindowsApp.GetColorArray_Class
Imports WindowsApp.GetImageFromCDF_Class
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.XtraTab
Imports System.Xml
Imports WindowsApp.Language_Class
Imports WindowsApp.Save_color_scheme_Class
Imports System.Text.RegularExpressions

Imports Ionic.Zip
Imports System.Drawing.Imaging

Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports System.Data.Common

#End Region
Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rotates the five colours one slot up, with the tooltip colour wrapping round to background,
    ''' and pushes the result to the variables, the selectors and the palette. Example: {A,B,C,D,E}
    ''' becomes {E,A,B,C,D}, so E is the new background and D the new tooltip colour.
    ''' </summary>
    Private Sub SwapColors()

        ' The last slot is saved before the shifts below overwrite it.
        Dim Arraypart1 As String = Trim(ColorArray(4))

        ColorArray(4) = ColorArray(3)
        ColorArray(3) = ColorArray(2)
        ColorArray(2) = ColorArray(1)
        ColorArray(1) = ColorArray(0)
        ColorArray(0) = Arraypart1

        ' Trim drops spaces, for example those after the commas of a scheme string.
        Achtergrondkleur = Trim(ColorArray(0))
        ToolBarColor = Trim(ColorArray(1))
        ButtonColor = Trim(ColorArray(2))
        Voorgrondkleur = Trim(ColorArray(3))

        ToolTipColor = Trim(ColorArray(4))

        ' Selector values are "&h" hex strings, which the change handlers turn back into numbers
        ' with Hex(); for example "&h00FF00" gives "FF00", which they pad to "00FF00".
        BtnSelectBackcolor.EditValue = "&h" + Achtergrondkleur
        BtnSelectToolbarBackColor.EditValue = "&h" + ToolBarColor
        BtnSelectButtonColor.EditValue = "&h" + ButtonColor
        BtnSelectForecolor.EditValue = "&h" + Voorgrondkleur
        BtnSelectTooltipColor.EditValue = "&h" + ToolTipColor


        ' The slots 8 to 12 used here are the same slots that each selector's change handler
        ' refreshes, so the palette shows the current five colours.
        RepositoryItemBackcolor.CustomColors(8) = System.Drawing.ColorTranslator.FromHtml(BtnSelectBackcolor.EditValue.ToString)
        RepositoryItemBackcolor.CustomColors(9) = System.Drawing.ColorTranslator.FromHtml(BtnSelectToolbarBackColor.EditValue.ToString)
        RepositoryItemBackcolor.CustomColors(10) = System.Drawing.ColorTranslator.FromHtml(BtnSelectButtonColor.EditValue.ToString)
        RepositoryItemBackcolor.CustomColors(11) = System.Drawing.ColorTranslator.FromHtml(BtnSelectForecolor.EditValue.ToString)
        RepositoryItemBackcolor.CustomColors(12) = System.Drawing.ColorTranslator.FromHtml(BtnSelectTooltipColor.EditValue.ToString)

    End Sub
    ''' <summary>
    ''' The picker writes into whichever selector PickerControl names, so it is set before the
    ''' picker is shown.
    ''' </summary>
    Private Sub BtnPickButtonColor_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPickButtonColor.ItemClick
        PickerControl = BtnSelectButtonColor
        ColorPicker.Show()

    End Sub
    Private Sub BtnPickIndexBackColor_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPickIndexBackColor.ItemClick
        PickerControl = BtnSelectIndexBackcolor
        ColorPicker.Show()

    End Sub
    ''' <summary>
    ''' The value becomes six hex digits in IndexBackColor, mirrored to the text box, and the code
    ''' is regenerated.
    ''' </summary>
    Private Sub BtnSelectIndexBackcolor_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelectIndexBackcolor.EditValueChanged
        ' Same conversion as the button colour: eight hex digits lose the alpha byte.
        If Len(Hex(BtnSelectIndexBackcolor.EditValue)) = 8 Then IndexBackColor = Mid(Hex(BtnSelectIndexBackcolor.EditValue), 3, 6) Else IndexBackColor = Hex(BtnSelectIndexBackcolor.EditValue)
        ' Hex() drops leading zeros, so a blue of "&h0000FF" comes out as "FF" and is padded here
        ' to "0000FF".
        Do While Len(IndexBackColor) < 6
            IndexBackColor = "0" + IndexBackColor
        Loop
        OldIndexBackColor = IndexBackColor
        TxtIndexBackColor.EditValue = IndexBackColor
        Generate_Code("XML")
    End Sub
    ''' <summary>
    ''' The item's tag holds the scheme's comma-joined colours in slot order.
    ''' </summary>
    Private Sub GalleryColorScheme_GalleryItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GalleryColorScheme.GalleryItemClick
        ApplyColorScheme(Split(CStr(e.Item.Tag), ","))
    End Sub
    Private Sub BarButtonItem23_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem23.ItemClick
        ApplyColorScheme(New String() {DefaultAchtergrondkleur, DefaultToolBarColor, DefaultButtonColor, DefaultVoorgrondkleur, DefaultTooltipColor})
    End Sub
    ''' <summary>
    ''' Colors must hold at least five entries in the order background, toolbar, button, foreground,
    ''' tooltip; fewer makes the indexing fail. Example: {A,B,C,D,E} is stored as {B,C,D,E,A}, and
    ''' the rotation leaves A as background and E as tooltip colour.
    ''' </summary>
    Private Sub ApplyColorScheme(ByVal Colors() As String)
        ' SwapColors moves every slot one place up, so the scheme goes in one place down and
        ' SwapColors sets the five selectors from it.
        ColorArray = New String() {Colors(1), Colors(2), Colors(3), Colors(4), Colors(0)}
        SwapColors()
    End Sub
    ''' <summary>
    ''' Normalises the button colour to six hex digits, mirrors it to its text box, palette slot 10
    ''' and ColorArray slot 2, and regenerates the code.
    ''' </summary>
    Private Sub BtnSelectButtonColor_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelectButtonColor.EditValueChanged

        ' The bare prefix "&h" has no digits, so Hex() below could not turn it into a number;
        ' white is put in its place.
        If BtnSelectButtonColor.EditValue.ToString = "&h" Then
            BtnSelectButtonColor.EditValue = "&hffffff"
        End If

        ' The stored colour is compared with the Hex() text from its third character on; only when
        ' they differ are ButtonColor and the text box recomputed.
        If OldButtonColor <> Mid(Hex(BtnSelectButtonColor.EditValue), 3) Then
            ' A value from OpenColorDialog is a ToArgb integer, whose Hex() has eight digits with
            ' the alpha byte first: opaque RGB 11,22,33 gives "FF112233", and Mid(...,3,6) keeps
            ' "112233". Shorter results are "&h" strings and are used whole, then padded.
            If Len(Hex(BtnSelectButtonColor.EditValue)) = 8 Then ButtonColor = Mid(Hex(BtnSelectButtonColor.EditValue), 3, 6) Else ButtonColor = Hex(BtnSelectButtonColor.EditValue)
            Do While Len(ButtonColor) < 6
                ButtonColor = "0" + ButtonColor
            Loop
            OldButtonColor = ButtonColor
            TxtButtonColor.EditValue = ButtonColor
        End If

        Generate_Code("XML")

        ' Refreshes the same palette slot that SwapColors fills for the button colour.
        RepositoryItemBackcolor.CustomColors(10) = System.Drawing.ColorTranslator.FromHtml(BtnSelectButtonColor.EditValue.ToString)
        ' Keeps ColorArray in step, so a later swap or saved scheme uses the edited colour.
        ColorArray(2) = ButtonColor

    End Sub
    Private Sub BtnPickToolbarBackColor_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPickToolbarBackColor.ItemClick
        PickerControl = BtnSelectToolbarBackColor
        ColorPicker.Show()
    End Sub
    Private Sub BtnSelectToolbarBackColor_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelectToolbarBackColor.EditValueChanged

        ' Any error while converting the toolbar value is ignored, and the previous colour stays
        ' in use. As for the button colour, a bare "&h" prefix (an emptied text box) becomes white.
        If BtnSelectToolbarBackColor.EditValue.ToString = "&h" Then
            BtnSelectToolbarBackColor.EditValue = "&hffffff"
        End If
        Try
            ' The comparison strips the "&h" prefix from the selector text. When the Leave handler
            ' has just written "&h" plus the typed text, this equals OldToolbarColor and nothing
            ' is recomputed.
            If OldToolbarColor <> Mid(BtnSelectToolbarBackColor.EditValue.ToString, 3) Then
                If Len(Hex(BtnSelectToolbarBackColor.EditValue)) = 8 Then ToolBarColor = Mid(Hex(BtnSelectToolbarBackColor.EditValue), 3, 6) Else ToolBarColor = Hex(BtnSelectToolbarBackColor.EditValue)
                Do While Len(ToolBarColor) < 6
                    ToolBarColor = "0" + ToolBarColor
                Loop
                OldToolbarColor = ToolBarColor
                TxtToolbarBackColor.EditValue = ToolBarColor
            End If


            Generate_Code("XML")

            RepositoryItemBackcolor.CustomColors(9) = System.Drawing.ColorTranslator.FromHtml(BtnSelectToolbarBackColor.EditValue.ToString)
            ' Slot 1 holds the toolbar colour in ColorArray's order.
            ColorArray(1) = ToolBarColor

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Commits a typed toolbar colour when the text box loses focus. The text is used as typed and
    ''' written back to the selector as "&amp;h" plus the text, which runs the selector's change
    ''' handler.
    ''' </summary>
    Private Sub RepositoryItemTxtToolbarBackColor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemTxtToolbarBackColor.Leave


        ' OldToolbarColor is set before the selector changes, so the change handler finds no
        ' difference and keeps the typed text.
        If OldToolbarColor <> TxtToolbarBackColor.EditValue.ToString Then
            ToolBarColor = TxtToolbarBackColor.EditValue.ToString
            OldToolbarColor = ToolBarColor
            BtnSelectToolbarBackColor.EditValue = "&h" + ToolBarColor
        End If

        Generate_Code("XML")
    End Sub

    ''' <summary>
    ''' Each click rotates the colours one place; five clicks bring back the starting arrangement.
    ''' </summary>
    Private Sub BtnSwapColors_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSwapColors.ItemClick
        SwapColors()

    End Sub
    Private Sub RibbonPageSolidBackColor_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageSolidBackColor.CaptionButtonClick, RibbonPageGroup14.CaptionButtonClick
        OpenColorDialog(BtnSelectBackcolor)
    End Sub
    ''' <summary>
    ''' Shared by the ribbon groups' caption buttons to edit one selector through the standard
    ''' colour dialog.
    ''' </summary>
    Private Sub OpenColorDialog(ByVal SelectButton As DevExpress.XtraBars.BarEditItem)
        'use Colordialog box for colorpicker
        ColorDialog1.AllowFullOpen = True
        ColorDialog1.AnyColor = True
        ColorDialog1.SolidColorOnly = False
        ColorDialog1.ShowHelp = False

        ' The dialog opens on the selector's current colour, converted from its "&h" string by
        ' ColorTranslator.FromHtml.
        ColorDialog1.Color = System.Drawing.ColorTranslator.FromHtml(SelectButton.EditValue.ToString)

        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            ' The value is stored as a ToArgb integer, whose eight-digit Hex() form the change
            ' handlers cut down to six digits.
            SelectButton.EditValue = ColorDialog1.Color.ToArgb

        End If

    End Sub
    Private Sub RibbonPageButtonColor_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageButtonColor.CaptionButtonClick, RibbonPageGroup33.CaptionButtonClick
        OpenColorDialog(BtnSelectButtonColor)
    End Sub

    Private Sub RibbonPageGroupForeColor_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroupForeColor.CaptionButtonClick, RibbonPageGroup36.CaptionButtonClick
        OpenColorDialog(BtnSelectForecolor)
    End Sub
    Private Sub RibbonPageToolBarBackColor_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageToolBarBackColor.CaptionButtonClick, RibbonPageGroup35.CaptionButtonClick
        OpenColorDialog(BtnSelectToolbarBackColor)
    End Sub
    Private Sub RibbonPGTooltipcolor_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPGTooltipcolor.CaptionButtonClick, RibbonPageGroup6.CaptionButtonClick
        OpenColorDialog(BtnSelectTooltipColor)
    End Sub
    Private Sub BtnPickTooltipColor_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPickTooltipColor.ItemClick

        PickerControl = BtnSelectTooltipColor
        ColorPicker.Show()
    End Sub


    ''' <summary>
    ''' Same steps as the button colour, for the tooltip colour, palette slot 12 and ColorArray slot
    ''' 4; here the palette and array are updated before the code is regenerated.
    ''' </summary>
    Private Sub BtnSelectTooltipColor_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelectTooltipColor.EditValueChanged

        ' As for the button colour, a bare "&h" prefix (an emptied text box) becomes white.
        If BtnSelectTooltipColor.EditValue.ToString = "&h" Then
            BtnSelectTooltipColor.EditValue = "&hffffff"
        End If
        ' As for the button colour, the comparison uses the Hex() text from its third character
        ' on.
        If OldTooltipColor <> Mid(Hex(BtnSelectTooltipColor.EditValue), 3) Then
            If Len(Hex(BtnSelectTooltipColor.EditValue)) = 8 Then ToolTipColor = Mid(Hex(BtnSelectTooltipColor.EditValue), 3, 6) Else ToolTipColor = Hex(BtnSelectTooltipColor.EditValue)

            Do While Len(ToolTipColor) < 6
                ToolTipColor = "0" + ToolTipColor
            Loop
            OldTooltipColor = ToolTipColor
            TxtTooltipColor.EditValue = ToolTipColor
        End If
        RepositoryItemBackcolor.CustomColors(12) = System.Drawing.ColorTranslator.FromHtml(BtnSelectTooltipColor.EditValue.ToString)
        ColorArray(4) = ToolTipColor
        Generate_Code("XML")

    End Sub

    ''' <summary>
    ''' Commits a typed tooltip colour on leaving the text box; OldTooltipColor is updated first and
    ''' the selector then receives "&amp;h" plus the text.
    ''' </summary>
    Private Sub RepositoryItemTxtTooltipColor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemTxtTooltipColor.Leave

        If OldTooltipColor <> TxtTooltipColor.EditValue.ToString Then
            ToolTipColor = TxtTooltipColor.EditValue.ToString
            OldTooltipColor = ToolTipColor
            BtnSelectTooltipColor.EditValue = "&h" + ToolTipColor
        End If
        Generate_Code("XML")

    End Sub

    ''' <summary>
    ''' ToolTipAlpha takes the slider value as an integer; the caption shows it as a percentage of
    ''' opacity.
    ''' </summary>
    Private Sub SliderTooltipAlpha_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SliderTooltipAlpha.EditValueChanged

        ToolTipAlpha = CInt(SliderTooltipAlpha.EditValue)
        BtnTooltipAlpha.Caption = "Opacity " + SliderTooltipAlpha.EditValue.ToString + "%"
        Generate_Code("XML")
    End Sub

    Private Sub BtnLanguage_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnLanguage.CheckedChanged

        ' The tag holds the language name. The file is that name plus ".xml" in LanguagePath.
        ' Items with an empty tag do nothing, nor does the item the radio group unchecks.
        If sender.tag <> "" And sender.Checked Then
            TooltipLanguage = sender.tag
            TooltipLanguageFile = sender.tag & ".xml"

            OpenTooltipLanguage(LanguagePath + "\" + TooltipLanguageFile)
            Generate_Code("ALL")
        End If
    End Sub

    ''' <summary>
    ''' Writes the current tooltip texts back to the file of the language now selected.
    ''' </summary>
    Private Sub BtnUpdateLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUpdateLanguage.Click
        SaveTooltipLanguage(LanguagePath + "\" + TooltipLanguageFile)


    End Sub

    ''' <summary>
    ''' Saves the current tooltip texts as a new language, makes it the current one, and adds a
    ''' checked menu item for it.
    ''' </summary>
    Private Sub BtnSaveLanguageAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSaveLanguageAs.Click
        ' InputBox returns an empty string both on Cancel and on an empty entry, and either case
        ' stops here.
        Dim Language As String = InputBox("Insert language name", "Input")
        If Language = "" Then Exit Sub

        ' The file is written before it is opened again, so the language loaded is the one just
        ' saved.
        SaveTooltipLanguage(LanguagePath + "\" + Language + ".xml")
        TooltipLanguage = Language
        TooltipLanguageFile = Language + ".xml"

        OpenTooltipLanguage(LanguagePath + "\" + TooltipLanguageFile)
        Generate_Code("ALL")

        Dim barCheck As New BarCheckItem
        barCheck.GroupIndex = 100 'create 1 group for the checked items.
        barCheck.Caption = TooltipLanguage
        barCheck.Tag = TooltipLanguage
        barCheck.Name = "btn" + TooltipLanguage
        MenuLanguage.ItemLinks.Add(barCheck)
        ' Checked is set before the handler is attached, so the handler does not run for this
        ' item; its work has already been done above.
        barCheck.Checked = True
        AddHandler barCheck.CheckedChanged, AddressOf Me.BtnLanguage_CheckedChanged


    End Sub

    ''' <summary>
    ''' Makes the tab page at index 4 visible and brings the language tab to the front.
    ''' </summary>
    Private Sub BtnEditLanguage_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnEditLanguage.ItemClick

        XtraTabControl.TabPages(4).PageVisible = True
        XtraTabControl.SelectedTabPage = XtraTabLanguage


    End Sub

    ''' <summary>
    ''' Saves the current five colours as a named scheme and adds it to the gallery's first group,
    ''' asking before replacing a scheme of the same name.
    ''' </summary>
    Private Sub BtnSaveColorScheme_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSaveColorScheme.ItemClick

        ' ColorArray is joined in slot order, the same form that the gallery tags and
        ' ApplyColorScheme read.
        Dim ColorSchemeString As String = Join(ColorArray, ",")
        Dim ColorScheme As String = InputBox("Insert a name for your custom color scheme", "Save Color Scheme")
        If ColorScheme = "" Then Exit Sub
        Dim ColorSchemeItem As DevExpress.XtraBars.Ribbon.GalleryItem

        Try
            ' Spaces in the name become underscores in the key: "My Blue" is stored as "My_Blue".
            ' Add fails on a key that is already present, and any exception in this block leads to
            ' the overwrite question.
            ColorLabels.Add(Replace(ColorScheme, " ", "_"), ColorSchemeString)
            SaveColorScheme(System.IO.Path.GetFileNameWithoutExtension(ColorSchemeXMLFile_User), ColorSchemeString, Replace(ColorScheme, " ", "_"))

        Catch ex As Exception
            Dim msgresult As DialogResult
            msgresult = MessageBox.Show("Color scheme " + ColorScheme + " already exists!" + Chr(13) + Chr(10) + "Do you want to overwrite it?", "WebbookBinder", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If msgresult = DialogResult.Yes Then
                SaveColorScheme(System.IO.Path.GetFileNameWithoutExtension(ColorSchemeXMLFile_User), ColorSchemeString, Replace(ColorScheme, " ", "_"))
                ' The scheme's old gallery item gives way to the one added below.
                For Each Group As DevExpress.XtraBars.Ribbon.GalleryItemGroup In GalleryColorScheme.Gallery.Groups
                    For Each OldItem As DevExpress.XtraBars.Ribbon.GalleryItem In Group.Items
                        ' Captions are compared with spaces turned into underscores, matching the
                        ' keys. Exit For leaves the inner loop right after the removal, so that
                        ' group's items are not enumerated after the change; other groups are
                        ' still searched.
                        If Replace(OldItem.Caption, " ", "_") = Replace(ColorScheme, " ", "_") Then Group.Items.Remove(OldItem) : Exit For
                    Next
                Next
            Else
                Exit Sub
            End If
        End Try


        ColorSchemeItem = New DevExpress.XtraBars.Ribbon.GalleryItem
        ColorSchemeItem.Caption = ColorScheme
        ' The 79 by 16 thumbnail matches the size used for schemes loaded at start-up.
        ColorSchemeItem.Image = GetColorschemeImage(79, 16, ColorSchemeString)
        ColorSchemeItem.HoverImage = ColorSchemeItem.Image
        ColorSchemeItem.Hint = ColorScheme
        ColorSchemeItem.Tag = ColorSchemeString

        ' New schemes go into group 0, which is shown here even if it had been hidden while empty.
        GalleryColorScheme.Gallery.Groups(0).Items.Add(ColorSchemeItem)
        GalleryColorScheme.Gallery.Groups(0).Visible = True

    End Sub

    ''' <summary>
    ''' Fills ColorArray with the five current colours in SwapColors' slot order (the defaults
    ''' while no colour is set yet) and loads the schemes of ColorScheme.wbdc and User
    ''' Defined.wbdc under DataPath into ColorLabels and GalleryColorScheme. Group 0 holds the
    ''' user's schemes, as BtnSaveColorScheme_ItemClick expects, and is hidden while empty; the
    ''' supplied schemes get a group after it. A .wbdc file is XML whose root's children are
    ''' named after the schemes and hold their colours comma-joined; a missing file adds nothing.
    ''' </summary>
    Private Sub InitColorScheme()

        ' If() replaces only Nothing with the default; an empty string is kept as it is.
        ColorArray = New String() {If(Achtergrondkleur, DefaultAchtergrondkleur), If(ToolBarColor, DefaultToolBarColor), _
            If(ButtonColor, DefaultButtonColor), If(Voorgrondkleur, DefaultVoorgrondkleur), If(ToolTipColor, DefaultTooltipColor)}

        ' The supplied schemes get their own group, added after the designer's group 0.
        Dim SchemeGroup As New DevExpress.XtraBars.Ribbon.GalleryItemGroup
        SchemeGroup.Caption = "Color Schemes"
        GalleryColorScheme.Gallery.Groups(0).Caption = "User Defined"
        GalleryColorScheme.Gallery.Groups.Add(SchemeGroup)

        ' The user's file is read first, so a scheme saved over a supplied one keeps the user's colours.
        LoadColorSchemes(DataPath & "\" & ColorSchemeXMLFile_User, GalleryColorScheme.Gallery.Groups(0))
        LoadColorSchemes(DataPath & ColorSchemeXMLFile, SchemeGroup)
        GalleryColorScheme.Gallery.Groups(0).Visible = GalleryColorScheme.Gallery.Groups(0).Items.Count > 0

    End Sub

    ''' <summary>
    ''' Adds each scheme of the file, sorted by name, to ColorLabels and to the group. A name
    ''' already in ColorLabels is skipped. Underscores in the name are shown as spaces.
    ''' </summary>
    Private Sub LoadColorSchemes(ByVal FileName As String, ByVal Group As DevExpress.XtraBars.Ribbon.GalleryItemGroup)

        ' Copying the file's items into a SortedList orders them by key, so gallery items appear
        ' sorted by scheme name.
        Dim Schemes As New SortedList(New Settings(FileName).Items)

        For Each Scheme As DictionaryEntry In Schemes
            ' Because the user file is loaded first, a name found in both files keeps the user's
            ' entry.
            If Not ColorLabels.ContainsKey(Scheme.Key) Then
                ColorLabels.Add(Scheme.Key, Scheme.Value)

                Dim ColorSchemeItem As New DevExpress.XtraBars.Ribbon.GalleryItem
                ' Example: the key "Ocean_Blue" is shown as "Ocean Blue", while ColorLabels keeps
                ' the key with underscores.
                ColorSchemeItem.Caption = Replace(CStr(Scheme.Key), "_", " ")
                ColorSchemeItem.Image = GetColorschemeImage(79, 16, CStr(Scheme.Value))
                ColorSchemeItem.HoverImage = ColorSchemeItem.Image
                ColorSchemeItem.Hint = ColorSchemeItem.Caption
                ' The tag carries the colours, which GalleryColorScheme_GalleryItemClick splits
                ' and applies.
                ColorSchemeItem.Tag = CStr(Scheme.Value)
                Group.Items.Add(ColorSchemeItem)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stores the scheme under SchemeName in DataPath\FileName.wbdc, replacing a scheme of that
    ''' name, and keeps ColorLabels in step. The file keeps only the schemes saved into it.
    ''' </summary>
    Private Sub SaveColorScheme(ByVal FileName As String, ByVal ColorSchemeString As String, ByVal SchemeName As String)

        Dim SchemeFile As String = DataPath & "\" & FileName & ".wbdc"
        Dim Schemes As New Settings(SchemeFile)

        ' The indexer adds a new scheme or replaces one of the same name.
        Schemes.Items(SchemeName) = ColorSchemeString
        Schemes.SaveLang(SchemeFile, "ColorSchemes")
        ' ColorLabels is updated only after the file has been written.
        ColorLabels(SchemeName) = ColorSchemeString

    End Sub

    ''' <summary>
    ''' Draws the scheme's colours (six hex digits each, comma-joined) side by side as equal
    ''' stripes with a black border. A colour that cannot be read leaves its stripe white.
    ''' </summary>
    Private Function GetColorschemeImage(ByVal width As Integer, ByVal height As Integer, ByVal ColorSchemeString As String) As Image

        Dim image As Image = New Bitmap(width, height)
        Dim Colors() As String = Split(ColorSchemeString, ",")
        ' Stripes are rounded up so they cover the full width. Example: width 79 with five colours
        ' gives Ceiling(15.8) = 16 pixels each, and the fifth stripe, starting at 64, is cut off
        ' at the image's edge.
        Dim StripeWidth As Integer = CInt(Math.Ceiling(width / Colors.Length))

        Using g As Graphics = Graphics.FromImage(image)
            ' The white background stays visible wherever a stripe is not drawn.
            g.Clear(Color.White)
            For i As Integer = 0 To Colors.Length - 1
                Try
                    ' Each colour is given a "#" prefix so FromHtml reads it as hex; an entry it
                    ' cannot parse throws, and the empty Catch skips that stripe.
                    Using br As New SolidBrush(ColorTranslator.FromHtml("#" & Trim(Colors(i))))
                        g.FillRectangle(br, i * StripeWidth, 0, StripeWidth, height)
                    End Using
                Catch
                End Try
            Next
            ' The border is drawn last so it lies over the stripes; width - 1 and height - 1 are
            ' used because DrawRectangle covers one pixel past its size.
            g.DrawRectangle(Pens.Black, 0, 0, width - 1, height - 1)
        End Using

        Return image

    End Function
    ''' <summary>
    ''' Lets the user pick several images and turns each into one page, or two for a wide image,
    ''' followed by a blank page entry, then regenerates the code and remembers the folder.
    ''' </summary>
    Private Sub BtnImportImage_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnImportImage.ItemClick

        Dim ImportPath As String = My.Settings.SelectedPathImages
        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.Filter = "Image Files(*.jpg;*.gif;*;*.png;*.bmp;*.tiff)|*.JPG;*.GIF;*.PNG;*.BMP;*.TIFF;*.jpg;*.gif;*.png;*.bmp;*.tiff"
        openFileDialog1.Multiselect = True
        openFileDialog1.InitialDirectory = ImportPath
        ' The wait cursor is set before the dialog opens, and each exit path below resets the
        ' three cursors.
        Cursor = Cursors.WaitCursor

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' The folder of the first selected file is remembered; it is saved to the settings
            ' only on the OK path, since Cancel leaves before that.
            ImportPath = Path.GetDirectoryName(openFileDialog1.FileName)

            For Each NewFile In openFileDialog1.FileNames

                ' While the gallery has items, both counters advance by one; otherwise numbering
                ' starts again at 1.
                If Gallery1.Items.Count > 0 Then
                    LastPage = LastPage + 1
                    LastUsedPageNumber = LastUsedPageNumber + 1
                Else
                    LastPage = 1
                    LastUsedPageNumber = 1
                End If
                ' For a wide image, InsertBitmap adds a second page and advances both counters
                ' once more itself.
                InsertBitmap(NewFile)

                ' True when LastPage is even. Example: LastPage 5 gives 5 / 2 = 2.5, which CInt
                ' rounds to 2, and 4 is not 5, so False; LastPage 6 gives 3, and 6 equals 6, so
                ' True.
                EvenAantalPaginas = CInt(LastPage / 2) * 2 = LastPage

                ' Called after every file, so the blank page entry always sits just past the
                ' current last page.
                AddBlancPage()
            Next NewFile

            BtnPreview.Enabled = True

            Generate_Code("ALL")

        Else

            ' On Cancel, a book that can already be saved keeps its buttons enabled; otherwise the
            ' save and preview buttons are turned off.
            If BtnSave.Enabled = True Then
                BtnSave.Enabled = True
                BtnSaveBookAs.Enabled = True
                BtnSaveBook.Enabled = True
                BtnPreview.Enabled = True

                Cursor = Cursors.Arrow
                Gallery1.Cursor = Cursors.Arrow
                RibbonControl.Cursor = Cursors.Arrow
                Exit Sub
            End If

            BtnSave.Enabled = False
            BtnSaveBookAs.Enabled = False
            BtnSaveBook.Enabled = False
            BtnPreview.Enabled = False

            Cursor = Cursors.Arrow
            Gallery1.Cursor = Cursors.Arrow
            RibbonControl.Cursor = Cursors.Arrow
            Exit Sub

        End If

        openFileDialog1 = Nothing
        Cursor = Cursors.Arrow
        Gallery1.Cursor = Cursors.Arrow
        RibbonControl.Cursor = Cursors.Arrow

        My.Settings.SelectedPathImages = ImportPath
        My.Settings.Save()

        ' Waits briefly, then regenerates the XML; any error from either call is ignored.
        Try
            wait(100)
            Generate_Code("XML")
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Fills pages OldLastpage to LastPage (both included) with a waiting image, reloads the pages,
    ''' watches the pages folder for JPEG changes, and starts the converter, whose progress
    ''' Converter_Timer follows.
    ''' </summary>
    Private Sub GeneratePages()
        BtnPreview.Enabled = False
        ImageViewer.HighQuality = True

        Dim c As Integer

        Dim image As Drawing.Image = My.Resources.waitpage


        ' The waiting image is written from the resources only when the file is missing, so an
        ' existing copy is kept.
        If Not My.Computer.FileSystem.FileExists(BookFilePath + PageDir + "\waitpage.jpg") Then image.Save((BookFilePath + PageDir + "\waitpage.jpg").Replace("\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)

        If Not My.Computer.FileSystem.FileExists(BookFilePath + PageDir + "\waitpage.swf") Then FileSystem.FileCopy(Application.StartupPath + "\attributes\waitpage.swf", BookFilePath + PageDir + "\waitpage.swf")

        For c = OldLastpage To LastPage

            ' The page table's columns here are: 1 image file, 2 page number, 3 empty text, 4
            ' False, 5 ZoompageType.
            Pagina(c, 1) = BookFilePath + PageDir + "\waitpage.jpg"
            Pagina(c, 2) = c
            Pagina(c, 3) = ""
            Pagina(c, 4) = False 'pagenumbers
            Pagina(c, 5) = ZoompageType


            ToonPreviewImages(c)
            ' DoEvents lets the form repaint between previews while the loop runs.
            Application.DoEvents()
        Next

        EvenAantalPaginas = CInt(LastPage / 2) * 2 = LastPage

        ' After the parity is updated, a blank page entry is placed after the last page.
        AddBlancPage()

        Laadpaginas()

        Generate_Code("ALL")

        WijzigAchtergrondKLeur("&h" + Achtergrondkleur)

        ' Add event handlers.
        watcher.Path = (BookFilePath + "\pages").Replace("\", "/")
        ' The watcher reports changes to names, directories and last access or write times,
        ' limited to "*.jpg" files by the filter below.
        watcher.NotifyFilter = (IO.NotifyFilters.LastAccess Or IO.NotifyFilters.LastWrite Or IO.NotifyFilters.FileName Or IO.NotifyFilters.DirectoryName)
        ' Only watch jpg files.
        watcher.Filter = "*.jpg"

        ' Both file creation and deletion in the pages folder are routed to OnChanged.
        AddHandler watcher.Created, AddressOf OnChanged
        AddHandler watcher.Deleted, AddressOf OnChanged

        ' Begin watching.
        watcher.EnableRaisingEvents = True

        Me.Cursor = Cursors.Arrow
        BtnSave.Enabled = False
        btnSaveasTemplate.Enabled = False
        BtnSaveBook.Enabled = False


        ' The converter receives LastUsedPageNumber and the sum OldLastpage +
        ' NumberOfDeletedPages; the timer is enabled only after that call returns.
        WbbConverter(LastUsedPageNumber, OldLastpage + NumberOfDeletedPages)
        Converter_Timer.Enabled = True
    End Sub
    ''' <summary>
    ''' Makes sure the blank page files exist and records a blank page entry just past LastPage.
    ''' </summary>
    Private Sub AddBlancPage()
        If Not My.Computer.FileSystem.FileExists(BookFilePath + PageDir + "\Blancpage.swf") Then FileSystem.FileCopy(Application.StartupPath + "\attributes\Blancpage.swf", BookFilePath + PageDir + "\Blancpage.swf")


        ' The blank JPEG is white, JpgPageWidth by JpgPageHeight, and is written again on every
        ' call.
        Dim Bitmap As New System.Drawing.Bitmap(JpgPageWidth, JpgPageHeight)
        Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(Bitmap)
        g.Clear(Drawing.Color.White)
        Bitmap.Save((BookFilePath + PageDir + "\blancpage.jpg").Replace("\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)
        g.Dispose()
        Bitmap.Dispose()

        ' LastPage itself is not advanced, so the entry sits one place past the last real page.
        Dim Index As Integer = LastPage + 1

        Pagina(Index, 1) = BookFilePath + PageDir + "\blancpage.jpg"
        Pagina(Index, 2) = Index
        Pagina(Index, 3) = ""
        Pagina(Index, 4) = False 'pagenumbers

    End Sub
    ''' <summary>
    ''' Writes the image as one or two JPEG pages numbered from LastUsedPageNumber, which the caller
    ''' has already set, and adds each through AddImagePage. Empty names, missing files and
    ''' unreadable images add nothing.
    ''' </summary>
    Private Sub InsertBitmap(ByVal ImageFile As String)
        If ImageFile = "" Then Return

        If Not System.IO.File.Exists(ImageFile) Then
            MsgBox("Can't open " + ImageFile + " !")
            Return
        End If

        Dim Bitmap As System.Drawing.Bitmap = Nothing
        Try
            Bitmap = New System.Drawing.Bitmap(ImageFile)
        Catch ex As Exception
            MessageBox.Show("The image could not be loaded.", _
                "WebbookBinder", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        Dim Paginafile As String
        ' The page number is zero-padded to four digits: LastUsedPageNumber 7 gives
        ' "page0007.jpg".
        Paginafile = ZoomPath & "\page" & Format(LastUsedPageNumber, "0000") & ".jpg"

        ' A wider-than-tall image is treated as a spread and split in two: 1600 by 1000 gives two
        ' pages of 800 by 1000.
        If Bitmap.Width > Bitmap.Height Then
            Dim LeftHalf As New Rectangle(0, 0, CInt(Bitmap.Width / 2), Bitmap.Height)
            Dim RightHalf As New Rectangle(CInt(Bitmap.Width / 2), 0, CInt(Bitmap.Width / 2), Bitmap.Height)
            Dim HalfPage As New Rectangle(0, 0, CInt(Bitmap.Width / 2), Bitmap.Height)

            Dim FirstHalf As New System.Drawing.Bitmap(LeftHalf.Width, LeftHalf.Height)

            Using g As Graphics = Graphics.FromImage(FirstHalf)
                ' With right-to-left reading, the right half becomes the first page and the left
                ' half the second.
                If ChkRightToLeft.Checked = True Then
                    g.DrawImage(Bitmap, HalfPage, RightHalf, GraphicsUnit.Pixel)
                Else
                    g.DrawImage(Bitmap, HalfPage, LeftHalf, GraphicsUnit.Pixel)
                End If
            End Using
            FirstHalf.Save(Paginafile.Replace("\", "/"), ImageFormat.Jpeg)
            FirstHalf.Dispose()
            FirstHalf = Nothing

            AddImagePage(Paginafile)

            ' Both counters advance so the second half gets the next number, for example
            ' page0007.jpg then page0008.jpg.
            LastPage = LastPage + 1
            LastUsedPageNumber = LastUsedPageNumber + 1

            Dim SecondHalf As New System.Drawing.Bitmap(LeftHalf.Width, LeftHalf.Height)


            Using g As Graphics = Graphics.FromImage(SecondHalf)
                If ChkRightToLeft.Checked = True Then
                    g.DrawImage(Bitmap, HalfPage, LeftHalf, GraphicsUnit.Pixel)
                Else
                    g.DrawImage(Bitmap, HalfPage, RightHalf, GraphicsUnit.Pixel)
                End If
            End Using
            Paginafile = ZoomPath & "\page" & Format(LastUsedPageNumber, "0000") & ".jpg"
            SecondHalf.Save(Paginafile.Replace("\", "/"), ImageFormat.Jpeg)
            SecondHalf.Dispose()
            SecondHalf = Nothing

            AddImagePage(Paginafile)

        Else

            ' A portrait image is saved whole through ImageViewer, under the same page file name.
            Paginafile = ZoomPath & "\page" & Format(LastUsedPageNumber, "0000") & ".jpg"


            ImageViewer.FileName = ImageFile
            ImageViewer.HighQuality = True
            ImageViewer.Save(ZoomPath & "\page" & Format(LastUsedPageNumber, "0000"), "jpg")

            AddImagePage(Paginafile)

        End If

        ' Disposing the loaded bitmap releases its hold on the source file.
        Bitmap.Dispose()
        Bitmap = Nothing

    End Sub

End Class
