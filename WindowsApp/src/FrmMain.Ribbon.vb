' Holds the ribbon-side handlers of the main form: adding image pages to a book, showing or hiding
' ribbon pages, saving and uploading books, rebuilding the language menu, capturing a thumbnail of
' the preview tab, and a long run of setting handlers. Most setting handlers follow one path: copy
' the new value into a shared form field or bar item, then call Generate_Code("XML") so the book's
' output is rebuilt from those fields. Save paths share BookRootPath, BookName and
' CurrentPageControle, and every save or upload in this file sets CurrentPageControle to True
' before calling SaveBook or Maak_WebbookBinder_XML. Page data goes into the shared Pagina array
' at row LastPage, and the first pages fix the page size used by all later ones.
Imports System.IO
Imports System.Xml
Imports Microsoft.VisualBasic
Imports ChilkatDotNet2
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraBars.Ribbon
Imports Elegant.Ui
Imports DevExpress.XtraEditors

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Ribbonbar"
#Region "Mail Menu"

#Region "Game2Flash functions"
    ''' <summary>
    ''' Loads Imagefile into ImageViewer, scales it to the book's page size, stamps it in trial
    ''' mode, and saves the result into the book's page folder. It then records the page in row
    ''' LastPage of Pagina and adds the saved file to Gallery1 as a thumbnail.
    ''' </summary>
    Private Sub AddImagePage(ByVal Imagefile As String)
        ' Black; it is used only as the colour argument of the trial stamp draw, after
        ' Color2Uint32 converts it.
        Dim PageColor As Color = Color.FromArgb(0, 0, 0)

        ImageViewer.HighQuality = True

        ' Use this property to set the filename of the image that is to be drawn and manipulated by the control
        ImageViewer.FileName = Imagefile

        ' The saved page keeps the source file's base name; SaveBySize receives the extension
        ' separately.
        Dim ImageName As String = Path.GetFileNameWithoutExtension(Imagefile)
        ' Captured at entry and used as the Pagina row for every write below, so the row does not
        ' depend on what UpdateBookInfo does later.
        Dim InsertLastPage As Integer = LastPage

        ' Page size is computed only while LastPage is below 2; later pages reuse JpgPageWidth and
        ' JpgPageHeight, so every page is saved at the first page's size.
        If LastPage < 2 Then
            ' The longer side is bound to its maximum and the other side is scaled by the same
            ' ratio; "/" gives a Double, so the ratio is not truncated. Example: a 1600x1200 file
            ' with MaxDestinationWidth 800 gives 800 by 1200*(800/1600) = 600. A square file takes
            ' the Else branch.
            If Me.ImageViewer.FileWidth > Me.ImageViewer.FileHeight Then
                JpgPageWidth = MaxDestinationWidth
                JpgPageHeight = Me.ImageViewer.FileHeight * (JpgPageWidth / Me.ImageViewer.FileWidth)
            Else
                JpgPageHeight = MaxDestinationHeight
                ' Example: a 1000x2000 file with MaxDestinationHeight 1000 gives height 1000 and
                ' width 1000*(1000/2000) = 500.
                JpgPageWidth = Me.ImageViewer.FileWidth * (JpgPageHeight / Me.ImageViewer.FileHeight)
            End If
            ' Records the first page's position and size for code elsewhere in the form.
            OldLastpage = LastPage + 1
            OriginalFileHeight = JpgPageHeight
            OriginalFileWidth = JpgPageWidth
        End If

        ImageViewer.ShowImage = True

        'Use this sub to Draw an image from a Gif file in case it has transparency in it 
        If TrialVersion Then
            Dim pic As System.Drawing.Image
            pic = My.Resources.TrialStamp
            ' The stamp file on disk must have exactly the expected byte length; otherwise the
            ' user is warned and End stops the whole application at once.
            If FileLen(Application.StartupPath + "\Attributes\" + "Trialstamp.png") <> 4013 Then
                MsgBox("The WebbookBinder Trialstamp is missing, please run setup program.", , "Warning")
                End
            End If

            ' Drawn onto the loaded image before SaveBySize, so the stamp is part of the saved
            ' page file. It sits 10 pixels from the top, 210 pixels left of the page's right edge,
            ' and is read from the Attributes folder rather than from the resource loaded above.
            ImageViewer.DrawImage(JpgPageWidth - 210, 10, Application.StartupPath + "\Attributes\" + "Trialstamp.png", Color2Uint32(PageColor), 255)
        End If

        'Use this sub to save the image to a file
        ImageViewer.SaveBySize(BookFilePath + PageDir + "\" + ImageName, Mid(Path.GetExtension(Imagefile), 2), JpgPageWidth, JpgPageHeight)
        'Direct save must be used when using animated Gif 
        ImageViewer.FileName = ""

        ' Rebuilds the same path the page was saved to above, keeping the source file's original
        ' extension.
        Pagina(InsertLastPage, 1) = BookFilePath + PageDir + "\" + Path.GetFileNameWithoutExtension(Imagefile) + Path.GetExtension(Imagefile)

        ' Remaining columns: 2 holds the page's own row number, 3 an empty string, 4 False and 5
        ' the type text "jpg".
        Pagina(InsertLastPage, 2) = InsertLastPage
        Pagina(InsertLastPage, 3) = ""
        Pagina(InsertLastPage, 4) = False
        Pagina(InsertLastPage, 5) = "jpg"

        Dim gi As New Elegant.Ui.GalleryItem
        ' The thumbnail comes from the saved file, so it shows the scaled and stamped page;
        ' Image.FromFile keeps that file open while the Image is alive.
        gi.Image = Image.FromFile(Pagina(InsertLastPage, 1).Replace("\", "/"))

        Gallery1.Items.Add(gi)

        UpdateBookInfo()
        ' Lets the form process pending messages, such as repainting the gallery, before
        ' returning.
        Application.DoEvents()
    End Sub

#End Region

#Region "Routines"
    ''' <summary>
    ''' When any tab other than XtraTabLanguage is selected, the tab at position 4 is hidden; the
    ''' index is positional, so reordering tabs changes which tab this hides.
    ''' </summary>
    Private Sub XtraTabControl_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl.SelectedPageChanged
        If XtraTabControl.SelectedTabPage.Name = "XtraTabLanguage" Then
        Else
            XtraTabControl.TabPages(4).PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Hides the buttons in the Ribbon group
    ''' </summary>
    Private Sub HideButtons()
        ' Disables the same save and template buttons that ShowButtons enables.
        RibbonPageBackGround.Visible = False
        RibbonPageExtra.Visible = False
        RibbonPageToolbar.Visible = False
        RibbonPageLogo.Visible = False
        RibbonPagePageSettings.Visible = False
        RibbonPageColors.Visible = False
        RibbonPageZoom.Visible = False
        RibbonPageTooltips.Visible = False
        RibbonGroupInsert.Visible = False
        RibbonGroupPreview.Visible = False
        BtnSave.Enabled = False
        BtnSaveBook.Enabled = False
        BtnSaveBookAs.Enabled = False
        RibbonPageGroup13.Visible = False
        RibbongroupUpload.Visible = False
        btnSaveasTemplate.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows the buttons in the Ribbon group
    ''' </summary>
    Private Sub ShowButtons()
        RibbonPageBackGround.Visible = True
        RibbonPageExtra.Visible = True
        RibbonPageToolbar.Visible = True
        RibbonPageLogo.Visible = True
        RibbonPagePageSettings.Visible = True
        RibbonPageColors.Visible = True
        RibbonPageTooltips.Visible = True
        RibbonPageZoom.Visible = True
        RibbonGroupInsert.Visible = True
        RibbonGroupPreview.Visible = True
        BtnSave.Enabled = True
        BtnSaveBook.Enabled = True
        BtnSaveBookAs.Enabled = True
        ' ShowButtons also shows RibbonPageGroup2, which HideButtons leaves alone, so it stays
        ' visible after a later hide.
        RibbonPageGroup2.Visible = True
        RibbongroupUpload.Visible = True
        RibbonPageGroup13.Visible = True
        btnSaveasTemplate.Enabled = True
        ' ShowButtons also checks ChkToolbarBellow; HideButtons does not clear it.
        ChkToolbarBellow.Checked = True
    End Sub

    ''' <summary>
    ''' When an unsaved book is opend to save the new or open book as another wbb file for saving purposes
    ''' </summary>
    Private Sub OpslaanAls()
        ' A BookRootPath of "Book1" marks a book that has not been saved yet, so the user must
        ' pick a .wbb file first; otherwise the book is saved to the current BookRootPath.
        Dim result As System.Windows.Forms.DialogResult
        If BookRootPath = "Book1" Then

            SaveFileDialog.FileName = BookName
            SaveFileDialog.InitialDirectory = My.Settings.SelectedPathBook
            SaveFileDialog.Filter = "(*.wbb)|*.wbb|Alle bestanden (*.*)|*.*"
            result = SaveFileDialog.ShowDialog()
            If result = System.Windows.Forms.DialogResult.OK Then
                ' In this branch BookRootPath takes the full path of the chosen file, and BookName
                ' its base name.
                BookRootPath = SaveFileDialog.FileName
                BookName = Path.GetFileNameWithoutExtension(BookRootPath)
                CurrentPageControle = True

                ' A cancelled dialog saves nothing and leaves BookRootPath at "Book1".
                SaveBook(BookRootPath, False, True, "")
            End If
        Else
            If BookRootPath = "" Then
                MsgBox("Please insert a name for this book.")
            Else
                CurrentPageControle = True
                SaveBook(BookRootPath, False, True, "")
            End If
            ' Runs after either inner branch and stores BookRootPath for later use as the dialog's
            ' InitialDirectory; the dialog branch above does not update this setting.
            My.Settings.SelectedPathBook = BookRootPath
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Saves in place only when BookRootPath\BookName.wbb already exists, then shows the saved
    ''' message; otherwise it falls back to OpslaanAls. BtnSave_ItemClick below follows the same
    ''' path.
    ''' </summary>
    Private Sub BtnSaveBook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSaveBook.ItemClick
        If File.Exists(BookRootPath + "\" + BookName + ".wbb") Then
            CurrentPageControle = True
            SaveBook(BookRootPath + "\" + BookName + ".wbb", False, False, "")
            frmSaveMessage.ShowDialog()
        Else
            CurrentPageControle = True
            OpslaanAls()
        End If
    End Sub

    Private Sub BtnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSave.ItemClick
        If File.Exists(BookRootPath + "\" + BookName + ".wbb") Then
            CurrentPageControle = True
            SaveBook(BookRootPath + "\" + BookName + ".wbb", False, False, "")
            frmSaveMessage.ShowDialog()
        Else
            CurrentPageControle = True
            OpslaanAls()
        End If
    End Sub

#Region "Ribbon code"

    ''' <summary>
    ''' Passes "ALL" where the setting handlers pass "XML".
    ''' </summary>
    Private Sub BtnNewBookFromTemplate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnNewBookFromTemplate.ItemClick
        'Make sure that the whole book (all templates)will be saved no matter the different Controle Mode
        Generate_Code("ALL")
    End Sub

#End Region
#End Region

#Region "Webbook Menu"

    ''' <summary>
    ''' Sets the Down state of the toolbar check items to match chkSelectAll. The unchecking branch
    ''' lists fewer items, so ChkToolbarIndex, ChkToolbarPDF, ChkToolbarZoom, ChkToolbarZoom_copy,
    ''' ChkToolbarNextPrevious, ChkToolbarNextPrevious_copy and ChkToolbarSound keep their state
    ''' when select-all is cleared.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles chkSelectAll.CheckedChanged
        Dim checkvar As Boolean
        If chkSelectAll.Checked = True Then
            checkvar = True
            'Checks or unchecks all Toolbar items depending on which has been given in the if statement
            ChkToolbarFirstLast.Down = checkvar
            ChkToolbarIndex.Down = checkvar
            ChkToolbarAutoflip.Down = checkvar
            ChkToolbarPDF.Down = checkvar
            ChkToolbarNumbers.Down = checkvar
            ChkToolbarZoom_copy.Down = checkvar
            ChkToolbarPrint_copy.Down = checkvar
            ChkToolbarFirstLast_copy.Down = checkvar
            ChkToolbarNextPrevious_copy.Down = checkvar
            ChkToolbarNextPrevious.Down = checkvar
            ChkToolbarZoom.Down = checkvar
            ChkToolbarPrint.Down = checkvar
            BarButtonItem14.Down = checkvar
            ChkToolbarSound.Down = checkvar
            ChkToolbarFullScreen.Down = checkvar
            ChkToolbarToc.Down = checkvar
        Else
            checkvar = False
            'Checks or unchecks all Toolbar items depending on which has been given in the if statement
            ChkToolbarFirstLast.Down = checkvar
            ChkToolbarAutoflip.Down = checkvar
            ChkToolbarNumbers.Down = checkvar
            ChkToolbarPrint_copy.Down = checkvar
            ChkToolbarFirstLast_copy.Down = checkvar
            ChkToolbarPrint.Down = checkvar
            BarButtonItem14.Down = checkvar
            ChkToolbarFullScreen.Down = checkvar
            ChkToolbarToc.Down = checkvar
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current tooltip language file, then rebuilds MenuLanguage from every XML file in
    ''' DataPath\Lang. Each file becomes one check item, and all items share GroupIndex 100, so only
    ''' one is checked at a time.
    ''' </summary>
    Private Sub btnDeleteLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteLang.Click
        Dim languageFile As String = LanguagePath + "\" + TooltipLanguageFile
        Dim count As Integer = 0
        If File.Exists(languageFile) Then
            File.Delete(languageFile)
        End If
        MenuLanguage.ItemLinks.Clear()
        ' LanguagePath is reset here, so the rebuilt menu always lists DataPath\Lang, whatever
        ' folder the deleted file was in.
        LanguagePath = DataPath + "\" + "Lang"

        For Each language As String In Directory.GetFiles(LanguagePath, "*.xml")
            Dim bi As New DevExpress.XtraBars.BarCheckItem
            ' Matches on base name, ignoring case; a match is loaded at once through
            ' OpenTooltipLanguage.
            If UCase(Path.GetFileNameWithoutExtension(TooltipLanguageFile)) = UCase(Path.GetFileNameWithoutExtension(language)) Then
                bi.Checked = True
                OpenTooltipLanguage(language)
            Else
                bi.Checked = False
            End If

            bi.GroupIndex = 100
            bi.Caption = Path.GetFileNameWithoutExtension(language)
            bi.Tag = Path.GetFileNameWithoutExtension(language)
            MenuLanguage.ItemLinks.Add(bi)
            bi.Name = "btn" + Path.GetFileNameWithoutExtension(language)

            ' The handler is attached after the first Checked assignment, so that assignment does
            ' not raise BtnLanguage_CheckedChanged.
            AddHandler bi.CheckedChanged, AddressOf BtnLanguage_CheckedChanged
            ' Only the first file in the list reaches this branch, because count becomes 1 after
            ' the first pass; checking it here, after the handler is attached, raises
            ' BtnLanguage_CheckedChanged when its state changes. An empty folder leaves the menu
            ' empty.
            If count < 1 Then
                bi.Checked = True
            End If
            count = 1
        Next
    End Sub

    ''' <summary>
    ''' Copies the screen area covered by XtraTabFlash, shrinks it to 192x144, saves it as
    ''' Bitmap2Save plus ".jpg" and returns the small bitmap, which the caller then owns.
    ''' </summary>
    Private Function PerformCapture(ByVal Bitmap2Save As String) As Bitmap

        ' Create a dc for the entire screen.
        Dim hDCScreen As IntPtr = CreateDC("DISPLAY", "", "", Nothing)

        ' Create a Graphics object from it.
        Dim GrfxDCScreen As Graphics = Graphics.FromHdc(hDCScreen)

        ' Set the height and width of the Screen-Capture

        ' === Make a variable for the width ===
        Dim ScreenResolutionWidth As Integer

        ' === Make a variable for the height ===
        Dim ScreenResolutionHeight As Integer

        ' The capture is 3 pixels narrower than the tab, and the start point below is shifted 3
        ' pixels right.
        ScreenResolutionWidth = XtraTabFlash.Width - 3
        ScreenResolutionHeight = XtraTabFlash.Height

        Dim UpperLeftY As Integer
        Dim UpperLeftX As Integer
        ' The screen position is the sum of the form, tab control and tab page offsets. Example:
        ' form Left 100, tab control Left 5 and tab page Left 2 give UpperLeftX 100 + 5 + 2 + 3 =
        ' 110.
        UpperLeftY = Me.Top + XtraTabControl.Top + XtraTabFlash.Top
        UpperLeftX = Me.Left + XtraTabControl.Left + XtraTabFlash.Left + 3

        ' Create the Bitmap that will hold the Screen-Capture
        Dim ScreenCaptureBitmap As New Bitmap(ScreenResolutionWidth, ScreenResolutionHeight, GrfxDCScreen)

        ' Create a Graphics object from the Bitmap.
        Dim GrfxDCBitmap As Graphics = Graphics.FromImage(ScreenCaptureBitmap)

        ' Get the Windows handle to each Graphics object. hDCScreen keeps the display DC for DeleteDC.
        Dim hDCGraphics As IntPtr = GrfxDCScreen.GetHdc
        ' Both device handles must be released with ReleaseHdc before their Graphics objects are
        ' disposed, which is the order used below.
        Dim hDCBitmap As IntPtr = GrfxDCBitmap.GetHdc

        ' Copy the Screen-Capture image from the desktop to the bitmap.
        BitBlt(hDCBitmap, 0, 0, ScreenResolutionWidth - 3, ScreenResolutionHeight, hDCGraphics, UpperLeftX, UpperLeftY, &HCC0020)

        ' Release the handle of each Graphics object.
        GrfxDCScreen.ReleaseHdc(hDCGraphics)
        GrfxDCBitmap.ReleaseHdc(hDCBitmap)
        GrfxDCScreen.Dispose()
        GrfxDCBitmap.Dispose()
        ' Frees the display DC made by CreateDC at the start; hDCScreen was kept for exactly this
        ' call.
        DeleteDC(hDCScreen)

        ' An existing JPEG of the same name is removed before the new one is written.
        If IO.File.Exists(Bitmap2Save + ".jpg") Then IO.File.Delete(Bitmap2Save + ".jpg")
        ' The full-size capture is disposed when the Using block ends, after the 192x144 copy is
        ' made; the copy is always 4:3, so a tab of another shape is stretched.
        Using FullCapture As Bitmap = ScreenCaptureBitmap
            ScreenCaptureBitmap = New Bitmap(FullCapture, 192, 144)
        End Using
        ' Backslashes are turned into forward slashes before saving, as AddImagePage does before
        ' loading.
        ScreenCaptureBitmap.Save((Bitmap2Save + ".jpg").Replace("\", "/"), System.Drawing.Imaging.ImageFormat.Jpeg)
        Return ScreenCaptureBitmap
    End Function

#End Region

    ''' <summary>
    ''' Upload is refused while the book has unsaved changes; otherwise the book XML is rebuilt
    ''' before the upload dialog opens.
    ''' </summary>
    Private Sub btnUploadBook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnUploadBook.ItemClick
        If Bookhaschanges Then
            MessageBox.Show("Please save active Webbook before uploading.", "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        CurrentPageControle = True
        Maak_WebbookBinder_XML(False)
        ' Set to True again after the XML build, so it is True when frmUpload opens whatever
        ' Maak_WebbookBinder_XML leaves it at.
        CurrentPageControle = True
        frmUpload.ShowDialog()
    End Sub

#Region "Help menu"

    Private Sub BtnHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnHelp.ItemClick
        ShowContents(1)
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so this declaration does not bind it to any button; it shows the
    ''' common application-data folder path.
    ''' </summary>
    Private Sub BarButtonItem26_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        MsgBox(Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData))
    End Sub


#End Region

#End Region

    ''' <summary>
    ''' Shared by nine check items; each change regenerates the XML. If the Flash tab was hidden
    ''' beforehand, it is hidden again afterwards, so regeneration leaves it hidden.
    ''' </summary>
    Private Sub ChkButton_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChkRightToLeft.CheckedChanged, ChkScalable.CheckedChanged, ChkZoomOnPageClick.CheckedChanged, ChkCenterSinglePage.CheckedChanged, ChkStartAutoFlip.CheckedChanged, ChkEmboss.CheckedChanged, ChkGlossyPages.CheckedChanged, ChkHardCover.CheckedChanged, ChkHideLogo.CheckedChanged
        If XtraTabFlash.PageVisible = False Then
            Generate_Code("XML")
            XtraTabFlash.PageVisible = False
        Else
            Generate_Code("XML")
        End If
    End Sub

    ''' <summary>
    ''' The clicked item's Tag picks one of 21 gradient presets. Preset 1 turns the fill off.
    ''' Presets 2-11 use white (FFFFFF) and presets 12-21 repeat the angles, fill types and alphas
    ''' of 2-11 in black (000000). A Tag with no matching Case leaves every gradient field
    ''' unchanged, but the XML is still regenerated.
    ''' </summary>
    Private Sub GalleryGradients_Gallery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GalleryGradients.ItemClick
        Dim Tag As Object = e.Item.Tag

        Select Case Tag
            Case 1
                ' Written as the lowercase strings "true" and "false" rather than as Booleans.
                GradientFill = "false"
                GradientFillType = "radial"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = 90
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 2
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = -90
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 3
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = 90
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 4
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = 180
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 5
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = 0
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 6
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = 45
                ' Alphas swapped to 75 then 0 reverse the direction of the fade compared with the
                ' 0 then 75 presets.
                GradientAlpha1 = 75
                GradientAlpha2 = 0
            Case 7
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = -45
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 8
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = -45
                GradientAlpha1 = 75
                GradientAlpha2 = 0
            Case 9
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = 45
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 10
                GradientFill = "true"
                GradientFillType = "radial"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = 90
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 11
                GradientFill = "true"
                GradientFillType = "radial"
                GradientColor1 = "FFFFFF"
                GradientColor2 = "FFFFFF"
                GradientAngle = 90
                GradientAlpha1 = 75
                GradientAlpha2 = 0
            Case 12
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = -90
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 13
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = 90
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 14
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = 180
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 15
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = 0
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 16
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = 45
                GradientAlpha1 = 75
                GradientAlpha2 = 0
            Case 17
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = -45
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 18
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = -45
                GradientAlpha1 = 75
                GradientAlpha2 = 0
            Case 19
                GradientFill = "true"
                GradientFillType = "linear"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = 45
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 20
                GradientFill = "true"
                GradientFillType = "radial"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = 90
                GradientAlpha1 = 0
                GradientAlpha2 = 75
            Case 21
                GradientFill = "true"
                GradientFillType = "radial"
                GradientColor1 = "000000"
                GradientColor2 = "000000"
                GradientAngle = 90
                GradientAlpha1 = 75
                GradientAlpha2 = 0
        End Select
        Generate_Code("XML")
    End Sub
    ''' <summary>
    ''' Copies the in-place editor's value straight onto the bar item ChkRepeatAutoflip, so
    ''' Generate_Code sees the new value.
    ''' </summary>
    Private Sub Rep_ChkRepeatAutoflip_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rep_ChkRepeatAutoflip.CheckedChanged
        ' Update global control from cap repository control.
        Dim checkedit As DevExpress.XtraEditors.CheckEdit = CType(sender, CheckEdit)
        ChkRepeatAutoflip.EditValue = checkedit.EditValue
        ' Update the page.
        Generate_Code("XML")
    End Sub

    Private Sub Rep_ChkToolbarTooltips_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rep_ChkToolbarTooltips.EditValueChanged
        ' Same pattern as the autoflip handler above, for ChkToolbarTooltips.
        ChkToolbarTooltips.EditValue = CType(sender, CheckEdit).EditValue
        Generate_Code("XML")
    End Sub

    Private Sub SliderToolbarAlpha_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SliderToolbarAlpha.EditValueChanged
        ' CInt turns an EditValue of Nothing into 0 and throws on text that is not numeric; the
        ' same holds for the font size handler below.
        ToolBarAlpha = CInt(SliderToolbarAlpha.EditValue)
        Generate_Code("XML")
    End Sub

    Private Sub TxtFontSize_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFontSize.EditValueChanged
        FontSize = CInt(TxtFontSize.EditValue)
        Generate_Code("XML")
    End Sub

    Private Sub BtnSoundEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSoundEnable.CheckedChanged
        ' The caption names what a click does next, as OpenBook sets it.
        SoundEnabled = Not SoundEnabled
        If SoundEnabled = False Then
            BtnSoundEnable.Caption = "On"
            ' Image indexes 36 and 39 go with sound off, and 35 and 38 with sound on.
            BtnSoundEnable.ImageIndex = 36
            BtnSoundEnable.LargeImageIndex = 39
        Else
            BtnSoundEnable.Caption = "Off"
            BtnSoundEnable.ImageIndex = 35
            BtnSoundEnable.LargeImageIndex = 38
        End If
        Generate_Code("XML")
    End Sub
    ''' <summary>
    ''' Bound to RepositoryItemTrackBar3 events; it copies the track bar's value onto
    ''' TxtMaxZoomLevel before regenerating.
    ''' </summary>
    Private Sub Rep_TxtMaxZoomLevel_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemTrackBar3.EditValueChanged
        Dim textedit As DevExpress.XtraEditors.BaseEdit = CType(sender, BaseEdit)
        TxtMaxZoomLevel.EditValue = textedit.EditValue
        Generate_Code("XML")
    End Sub

    Private Sub ChkZoomPanButtons_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkZoomPanButtons.EditValueChanged
        Generate_Code("XML")
    End Sub

#Region "Ribbon code"

    ''' <summary>
    ''' Clears the image of every item in every group, then marks only the clicked item with the ok
    ''' image, so exactly one position shows as selected. Its Tag becomes ZoomBoxPosition.
    ''' </summary>
    Private Sub GalleryZoomBoxPosition_GalleryItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GalleryZoomBoxPosition.GalleryItemClick
        For Each GalItGp As GalleryItemGroup In e.Gallery.Groups
            For Each GalIt As DevExpress.XtraBars.Ribbon.GalleryItem In GalItGp.Items
                GalIt.Image = Nothing
            Next
        Next
        e.Item.Image = My.Resources.ok
        ZoomBoxPosition = e.Item.Tag
        Generate_Code("XML")
    End Sub

    Private Sub Rep_TxtControlBoxMargin_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Rep_TxtControlBoxMargin.EditValueChanged
        ' DirectCast throws InvalidCastException if the sender is not a BaseEdit.
        Dim textedit As BaseEdit = DirectCast(sender, BaseEdit)
        TxtControlBoxMargin.EditValue = textedit.EditValue
        Generate_Code("XML")
    End Sub
    Private Sub Rep_TxtInitZoomPercentage_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Rep_TxtInitZoomPercentage.EditValueChanged
        Dim textedit As BaseEdit = DirectCast(sender, BaseEdit)
        TxtInitZoomPercentage.EditValue = textedit.EditValue
        Generate_Code("XML")
    End Sub

#End Region
#End Region

#Region "MRU Class"

    Partial Private Class MRUArrayList
        Inherits ArrayList
        ''' <summary>
        ''' The panel given to the constructor; it is stored, not created here.
        ''' </summary>
        Private container As PanelControl

        ''' <summary>
        ''' Fixed at 9; the constructor does not change it.
        ''' </summary>
        Private maxRecentFiles As Integer = 9

        ''' <summary>
        ''' Checked and unchecked images passed in by the constructor; only references are stored.
        ''' </summary>
        Private imgChecked As Image
        Private imgUncheked As Image
        Public Event LabelClicked As EventHandler
        ''' <summary>
        ''' Stores the panel and both images and does nothing else, so the list starts empty.
        ''' </summary>
        Public Sub New(ByVal cont As PanelControl, ByVal iChecked As Image, ByVal iUnchecked As Image)
            imgChecked = iChecked
            imgUncheked = iUnchecked
            container = cont
        End Sub

    End Class

#End Region
End Class
