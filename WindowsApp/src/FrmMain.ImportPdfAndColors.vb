' Handles the main form's work of importing a PDF, running the external page converter and
' tracking its progress, and editing the book's colors, fonts, logo position and thumbnail size.
' An import copies the PDF into PrintPath, reads its page count and size through ImageViewer,
' extends LastPage and calls GeneratePages with the save buttons disabled. WbbConverter starts
' wbbpageconverter.exe and sets Converting. OnChanged then loads each new page image into Pagina
' and Gallery1 and advances ConverterCounter. ProcessExited clears Converting, and
' Converter_Timer_Tick polls that flag to restore the buttons. The color handlers keep six-digit
' hex strings in step between the picker buttons and the text boxes through the Old* fields, and
' pass them on with an "&h" prefix.
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Security
Imports System.Security.Policy

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Uppercases the text and pads it on the right with zeros to six characters, so "ff" becomes
    ''' "FF0000". The picker handlers below pad on the left instead. The result is applied as
    ''' "&amp;hFF0000".
    ''' </summary>
    Private Sub TxtBackColor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        TxtBackColor.EditValue = UCase(TxtBackColor.EditValue)
        Do Until Len(TxtBackColor.EditValue) >= 6
            TxtBackColor.EditValue = TxtBackColor.EditValue + "0"
        Loop
        WijzigAchtergrondKLeur("&h" & TxtBackColor.EditValue)
    End Sub



    Private Sub Help_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Help_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Help_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub


    Private Sub Prepare()
    End Sub


    Private Sub LblHelptext_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Fires only after the counter has passed 5. It blanks and hides the browser, then resets
        ' the counter to 0 and restarts ScreenSaverTimer, so the sequence can repeat.
        If ScreensaverTeller > 5 Then
            WebBrowser.Navigate("")
            WebBrowser.Visible = False
            ScreensaverTeller = 0
            ScreenSaverTimer.Start()
        End If
    End Sub

    Private Sub CmbButtonBar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Skips repositioning while StillLoading is True, so selection changes made during loading
        ' do not move the pages.
        If StillLoading = False Then
            Positioneer_Paginas()
        End If
    End Sub

    Private Sub BtnImportPDF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnImportPDF.ItemClick
        Dim PDFpath As String
        ' The dialog opens in the folder of the last successfully imported PDF.
        PDFpath = My.Settings.SelectedPathPDF
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.Filter = "(*.pdf)|*.pdf"
        OpenFileDialog1.InitialDirectory = PDFpath
        ' The dialog result is not checked. A cancel leaves FileName empty, which is caught on the
        ' next lines.
        OpenFileDialog1.ShowDialog()
        PDF_File = OpenFileDialog1.FileName
        If PDF_File = "" Then Exit Sub
        PDFpath = Path.GetDirectoryName(OpenFileDialog1.FileName)

        BtnSaveBook.Enabled = False
        BtnSaveBookAs.Enabled = False
        BtnSave.Enabled = False
        BtnPreview.Enabled = False

        If Not System.IO.File.Exists(PDF_File) Then
            MsgBox("Can't open " & OpenFileDialog1.FileName & " !")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        ' Copies the PDF into PrintPath under its own file name. On failure it restores the cursor
        ' and the buttons disabled above, then stops before any page counts change.
        Try : FileCopy(PDF_File, PrintPath & "\" & Path.GetFileName(PDF_File))
        Catch
            MsgBox("Error trying to copy PDF file to : " & PrintPath)
            Cursor = Cursors.Arrow
            BtnSaveBook.Enabled = True
            BtnSaveBookAs.Enabled = True
            BtnSave.Enabled = True
            BtnPreview.Enabled = True
            Exit Sub
        End Try
        TxtPDFFile.Text = Path.GetFileName(OpenFileDialog1.FileName)

        BtnSave.Enabled = False
        BtnSaveBook.Enabled = False
        BtnSaveBookAs.Enabled = False
        BtnImportPDF.Enabled = False
        BtnImportImage.Enabled = False
        XtraTabFlash.PageVisible = True
        PnlAchtergrondKleur.BackColor = Color.Black
        ShowBookonMonitor(False)
        System.Windows.Forms.Application.DoEvents()
        ImageViewer.HighQuality = True
        ' Loads the PDF from page 1. GetTotalPage then gives its page count, which extends the
        ' book.
        ImageViewer.LoadMultiPage(PDF_File, 1)
        ' New pages are numbered after the existing ones. With 10 pages already in the book and a
        ' 4-page PDF, OldLastpage becomes 11, LastPage becomes 14 and LastUsedPageNumber also
        ' grows by 4.
        OldLastpage = LastPage + 1
        LastPage = LastPage + ImageViewer.GetTotalPage
        LastUsedPageNumber = LastUsedPageNumber + ImageViewer.GetTotalPage
        RepositoryItemProgressBar1.Maximum = LastPage
        If OldLastpage = 1 Then ConverterProgressBar.EditValue = 0

        ' A reported size of 0 leaves the earlier OriginalFileWidth/Height in place.
        If ImageViewer.FileWidth <> 0 Then OriginalFileWidth = ImageViewer.FileWidth
        If ImageViewer.FileHeight <> 0 Then OriginalFileHeight = ImageViewer.FileHeight

        ' Sizes are set only when the book was empty, so later imports keep the first PDF's page
        ' dimensions. A 1000×500 landscape page with MaxDestinationWidth 800 gives JpgPageHeight
        ' 500*(800/1000) = 400. Square or portrait pages take the height-bound branch.
        If OldLastpage = 1 Then
            Dim NewWidth As Integer
            Dim NewHeight As Integer
            If OriginalFileWidth > OriginalFileHeight Then
                NewWidth = MaximumThumbNailWidth
                NewHeight = OriginalFileHeight * (NewWidth / OriginalFileWidth)
            Else
                NewHeight = MaximumThumbNailHeight
                NewWidth = OriginalFileWidth * (NewHeight / OriginalFileHeight)
            End If
            If OriginalFileWidth > OriginalFileHeight Then
                JpgPageWidth = MaxDestinationWidth
                JpgPageHeight = OriginalFileHeight * (JpgPageWidth / OriginalFileWidth)
            Else
                JpgPageHeight = MaxDestinationHeight
                JpgPageWidth = OriginalFileWidth * (JpgPageHeight / OriginalFileHeight)
            End If
        End If

        BarButtonItem11.Enabled = False
        BtnSave.Enabled = False
        BtnSaveBook.Enabled = False
        BtnSaveBookAs.Enabled = False
        ' The folder is remembered only after the copy and load have succeeded.
        My.Settings.SelectedPathPDF = PDFpath
        My.Settings.Save()
        ' The save buttons stay disabled from here. Converter_Timer_Tick re-enables them once
        ' Converting is False.
        GeneratePages()
        Gallery1.Cursor = Cursors.Arrow
        RibbonControl.Cursor = Cursors.Arrow

    End Sub

    Private Sub WbbConverter(ByVal Lastpage As Integer, ByVal Oldlastpage As Integer)
        Dim argument As String
        ' Converting stays True until ProcessExited clears it, and the timer and BtnNewBook read
        ' it.
        Converting = True
        Dim myProcess As New Process()
        ' Without EnableRaisingEvents the Exited event never fires, so ProcessExited would not run
        ' and Converting would stay True.
        myProcess.EnableRaisingEvents = True
        myProcess.StartInfo.FileName = (Application.StartupPath & "\wbbpageconverter.exe").Replace("\", "/")
        myProcess.StartInfo.Verb = "Open"
        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        myProcess.StartInfo.WorkingDirectory = DataPath
        AddHandler myProcess.Exited, AddressOf ProcessExited
        argument = ""
        ' Arguments are positional and space-separated, so changing their order changes their
        ' meaning. They run: last page, quoted PDF path, quoted PagePath, quoted ZoomPath,
        ' original width and height, JPG width and height, trial, border and wire-binding flags,
        ' first new page, and swf flag. Example: 14 "x.pdf" "p" "z" 1000 500 800 400 false true
        ' false 11 true.
        argument = argument & Lastpage & " "
        argument = argument & Chr(34) & PDF_File & Chr(34) & " " 'Hiermee komt er nog een spatie tussen
        argument = argument & Chr(34) & PagePath & Chr(34) & " "
        argument = argument & Chr(34) & ZoomPath & Chr(34) & " "
        argument = argument & OriginalFileWidth & " "
        argument = argument & OriginalFileHeight & " "
        argument = argument & JpgPageWidth & " "
        argument = argument & JpgPageHeight & " "
        If TrialVersion = True Then
            argument = argument & "true "
        Else
            argument = argument & "false "
        End If
        If ChkPageBorder.Checked = True Then
            argument = argument & "true "
        Else
            argument = argument & "false "
        End If
        If ChkWireBinding.Checked Then
            argument = argument & "true "
        Else
            argument = argument & "false "
        End If
        argument = argument & Oldlastpage & " "
        ' Only the exact string "swf" yields true. Any other ZoompageType passes false.
        If ZoompageType = "swf" Then
            argument = argument & "true"
        Else
            argument = argument & "false"
        End If
        ' start program
        myProcess.StartInfo.Arguments = argument
        myProcess.Start()
        RibbonControl.Cursor = Cursors.Arrow

    End Sub

    Friend Sub ProcessExited(sender As Object, e As System.EventArgs)
        Dim myProcess = DirectCast(sender, Process)
        myProcess.Close()
        Dim FileEntry As String
        ' Removes leftover files ending in "tmp.jpg" from the pages folder before Converting is
        ' cleared, so they are gone by the time the timer reacts.
        For Each FileEntry In (Directory.GetFiles(BookFilePath & "\pages"))
            If FileEntry.Substring(FileEntry.Length - 7, 7) = "tmp.jpg" Then
                System.IO.File.Delete(FileEntry)
            End If
        Next
        Converting = False
        ' Stops OnChanged from receiving further file events once the converter has exited.
        watcher.EnableRaisingEvents = False
    End Sub
    Private Sub Converter_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Converter_Timer.Tick
        ' Shows the latest page number reported by OnChanged on every tick, even while conversion
        ' continues.
        ConverterProgressBar.EditValue = ConverterCounter
        If Converting = True Then Exit Sub
        ' The converter has ended: saving and importing come back.
        Converter_Timer.Enabled = False
        BtnSave.Enabled = True
        BtnSaveBook.Enabled = True
        BtnSaveBookAs.Enabled = True
        btnSaveasTemplate.Enabled = True
        BarButtonItem11.Enabled = True
        BtnImportPDF.Enabled = True
        BtnImportImage.Enabled = True
        BtnPreview.Enabled = True
        ConverterProgressBar.EditValue = RepositoryItemProgressBar1.Maximum
        ' The watcher has put the real pages in place of the wait pages: the XML lists them now.
        Generate_Code("XML")
    End Sub
    Private Sub ConverterProgressBar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConverterProgressBar.EditValueChanged
        ' The watcher sets the page images off the UI thread; repaint them here.
        Gallery1.Refresh()
    End Sub
    Private Sub OnChanged(ByVal source As Object, ByVal e As FileSystemEventArgs)
        Dim ConverterCounterCopy As Integer
        Dim fileD As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(e.FullPath)
        Dim filepath As String = fileD.DirectoryName
        ' Handles only file creations directly inside BookFilePath & PageDir. Both paths are
        ' compared with backslashes turned into slashes so separator style does not matter.
        If e.ChangeType = IO.WatcherChangeTypes.Created And filepath.Replace("\", "/") = (BookFilePath & PageDir).Replace("\", "/") Then
            ' Reads the three characters before the four-character extension, so "...0012tmp.jpg"
            ' yields "tmp" and is skipped.
            If Mid(fileD.FullName, Len(fileD.FullName) - 6, 3) <> "tmp" Then
                ' Takes the four digits before the extension as the page number, minus
                ' NumberOfDeletedPages. For "...0012.jpg" with 2 deleted pages this gives 10,
                ' stored in Pagina(10, 1) and shown in gallery item 9.
                ConverterCounterCopy = CInt(Mid(fileD.FullName, Len(fileD.FullName) - 7, 4)) - NumberOfDeletedPages
                ConverterCounter = ConverterCounterCopy
                Pagina(ConverterCounterCopy, 1) = fileD.FullName
                Dim IsOk As Boolean = False
                ' Retries until the image loads. FromFile can fail while the converter is still
                ' writing, so each failure waits 10 and tries again. The loop does not end until
                ' the file exists and loads.
                Do Until IsOk = True
                    Try
                        If My.Computer.FileSystem.FileExists(Pagina(ConverterCounterCopy, 1)) Then
                            Application.DoEvents()
                            Gallery1.Items(ConverterCounterCopy - 1).image = System.Drawing.Image.FromFile(Pagina(ConverterCounterCopy, 1).Replace("\", "/"))
                            IsOk = True
                        End If
                    Catch
                        Wait(10)
                    End Try
                    Application.DoEvents()
                Loop
            End If
        End If
    End Sub
    Private Sub LogoPositions_GalleryItemClick(sender As Object, e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles LogoPositions.GalleryItemClick

        ' The clicked item's Tag becomes the position and its image becomes the button glyph.
        ' Picking a position also un-hides the logo before the XML is regenerated.
        LogoPosition = CStr(e.Item.Tag)
        BtnLogoPosition.LargeGlyph = e.Item.Image
        ChkHideLogo.Down = False
        Generate_Code("XML")
        Positioneer_Logo()
    End Sub

    Private Sub ChkPageBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChkPageBorder.CheckedChanged
        If ChkPageBorder.Checked Then
            Dim PaginaNummer As Integer
            For PaginaNummer = 1 To LastPage
            Next
        End If
    End Sub

    Private Sub ChkWireBinding_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChkWireBinding.CheckedChanged
        ' Clears IsPrepared. The checkbox state itself is read again by WbbConverter.
        IsPrepared = False
    End Sub

    Private Sub ZoomTrackBarControl1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomTrackBarControl1.EditValueChanged
        SchaalThumbnails(ZoomTrackBarControl1.Value)
    End Sub
    Private Sub SchaalThumbnails(ByVal Percent As Integer)
        ThumbNailPercent = Percent
        ' Size is taken from the trackbar value rather than Percent. A 200×300 base at 50 gives
        ' 100×150.
        Gallery1.ItemHeight = OverzichtThumbnailHeight * ZoomTrackBarControl1.Value / 100
        Gallery1.ItemWidth = OverzichtThumbnailWidth * ZoomTrackBarControl1.Value / 100
    End Sub

    Private Sub BtnNewBook_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnNewBook.ItemClick, BtnNewFromTemplate.ItemClick
        ' A new book is refused while the converter is running.
        If Converting = False Then
            BtnSaveBook.Enabled = False
            BtnSave.Enabled = False
            BtnSaveBookAs.Enabled = False
            If Bookhaschanges = True Then
                ' With unsaved changes but no real book name, nothing is saved or reset here, and
                ' execution falls through to the checks below.
                If BookName = Nothing Or BookName = "No webbook" Then
                Else


                    Dim response As DialogResult
                    response = MessageBox.Show("Save changes to " & BookName & " first?", "WebbookBinder", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

                    If response = DialogResult.Yes Then
                        SaveBook(BookRootPath & "\" & BookName & ".wbb", False, False, "")
                        frmSaveMessage.ShowDialog()
                        NewBook()
                        Bookhaschanges = False
                    ElseIf response = DialogResult.No Then
                        NewBook()
                        Bookhaschanges = False
                    Else
                        BtnSaveBook.Enabled = True
                        BtnSave.Enabled = True
                        BtnSaveBookAs.Enabled = True
                        Exit Sub
                    End If
                End If
            Else
                NewBook()
                Bookhaschanges = False
            End If
        Else
            MessageBox.Show("Cannot load a new book until conversion has finished.", "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' ClickedCancel is not set in this method.
        If ClickedCancel = True Then Exit Sub

        Dim locked As Boolean = True
        ' Retries every 500 until the .wbb can be opened exclusively. A missing file also throws
        ' and keeps the loop waiting. It then saves to BookFilePath minus its trailing character
        ' plus ".wbb", so "C:\Books\Name\" becomes "C:\Books\Name.wbb".
        While locked = True
            Try
                'Gooit een error als bestand nog niet afgesloten is
                Dim s As New FileStream(BookRootPath & "\" & BookName & ".wbb", FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                s.Close()
                SaveBook((BookFilePath.Substring(0, BookFilePath.Length - 1)) + ".wbb", False, False, "")

                locked = False
            Catch ex As Exception
                Wait(500)
            End Try
        End While
        XtraTabControl.SelectedTabPage = XtraTabWebbrowser

    End Sub

    Private Sub BtnSelectForecolor_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectForecolor.EditValueChanged
        Try
            ' Mid from the third character drops an alpha pair, so an 8-digit value compares
            ' against the stored six-digit form.
            If OldVoorgrondKleur <> Mid(Hex(BtnSelectForecolor.EditValue), 3) Then
                ' Strips alpha from ARGB values, so &HFF336699 gives "336699". Shorter values are
                ' left-padded, so &HFF gives "0000FF".
                If Len(Hex(BtnSelectForecolor.EditValue)) = 8 Then
                    Voorgrondkleur = Mid(Hex(BtnSelectForecolor.EditValue), 3, 6)
                Else
                    Voorgrondkleur = Hex(BtnSelectForecolor.EditValue)
                End If
                Do Until Len(Voorgrondkleur) >= 6
                    Voorgrondkleur = "0" & Voorgrondkleur
                Loop
                OldVoorgrondKleur = Voorgrondkleur
                TxtForeColor.EditValue = Voorgrondkleur
            End If
            WijzigVoorgrondKLeur("&h" & Voorgrondkleur)
            ' Slot 11 of the custom colors and ColorArray(3) hold the foreground color. Any
            ' exception in this handler is silently ignored.
            RepositoryItemBackcolor.CustomColors(11) = ColorTranslator.FromHtml(BtnSelectForecolor.EditValue.ToString)
            ColorArray(3) = Voorgrondkleur

        Catch ex As Exception

        End Try
    End Sub

    Private Sub RepositoryTxtforeColor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemTxtForeColor.Leave
        ' The text box is the source here. The Old field is updated before the picker is set, so
        ' both hold the same hex.
        If OldVoorgrondKleur <> TxtForeColor.EditValue.ToString Then
            Voorgrondkleur = TxtForeColor.EditValue.ToString
            OldVoorgrondKleur = Voorgrondkleur
            BtnSelectForecolor.EditValue = "&h" & Voorgrondkleur
        End If
        WijzigVoorgrondKLeur("&h" & Voorgrondkleur)
    End Sub

    Private Sub WijzigVoorgrondKLeur(ByVal Kleur As String)
        Generate_Code("XML")
    End Sub

    Private Sub BtnSelectBackcolor_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectBackcolor.EditValueChanged
        Try
            ' Same conversion as the foreground handler, but here a failure is reported as a
            ' corrupt book and the buttons are hidden. Slot 8 and ColorArray(0) hold the
            ' background color.
            If OldAchtergrondKleur <> Mid(Hex(BtnSelectBackcolor.EditValue), 3, 6) Then
                If Len(Hex(BtnSelectBackcolor.EditValue)) = 8 Then
                    Achtergrondkleur = Mid(Hex(BtnSelectBackcolor.EditValue), 3, 6)
                Else
                    Achtergrondkleur = Hex(BtnSelectBackcolor.EditValue)
                End If
                Do Until Len(Achtergrondkleur) >= 6
                    Achtergrondkleur = "0" & Achtergrondkleur
                Loop
                OldAchtergrondKleur = Achtergrondkleur
                TxtBackColor.EditValue = Achtergrondkleur
            End If
            WijzigAchtergrondKLeur("&h" & Achtergrondkleur)
            RepositoryItemBackcolor.CustomColors(8) = ColorTranslator.FromHtml(BtnSelectBackcolor.EditValue.ToString)
            ColorArray(0) = Achtergrondkleur
        Catch ex As Exception
            MessageBox.Show("This Webbook is be corrupt. Cannot load Webbook.", "", MessageBoxButtons.OK)
            HideButtons()
        End Try
    End Sub

    Private Sub BeperkHEXtxt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RepositoryTxtBackColor.KeyPress, RepositoryItemTxtButtonColor.KeyPress, RepositoryItemTxtForeColor.KeyPress, RepositoryItemTxtTooltipColor.KeyPress, RepositoryItemTxtToolbarBackColor.KeyPress
        ' Backspace, tab, enter and delete pass, along with 0–9 (48–57) and A–F (65–70) in either
        ' case, since the key is uppercased first. "f" (70) passes and "g" (71) is swallowed.
        ' BinarySearch needs this array to stay sorted ascending.
        Dim AllowedKeys() As Integer = {8, 9, 13, 127}
        If Array.BinarySearch(AllowedKeys, Asc(UCase(e.KeyChar))) >= 0 Or (Asc(UCase(e.KeyChar)) > 47 And Asc(UCase(e.KeyChar)) < 58) Or (Asc(UCase(e.KeyChar)) > 64 And Asc(UCase(e.KeyChar)) < 71) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub RepositoryTxtBackColor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryTxtBackColor.Leave
        If OldAchtergrondKleur <> TxtBackColor.EditValue.ToString Then
            Achtergrondkleur = TxtBackColor.EditValue.ToString
            OldAchtergrondKleur = Achtergrondkleur
            BtnSelectBackcolor.EditValue = "&h" & Achtergrondkleur
        End If
        WijzigAchtergrondKLeur("&h" & Achtergrondkleur)
    End Sub

    Private Sub RepositoryItemTxtButtonColor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemTxtButtonColor.Leave
        ' Same sync pattern as the other color boxes, but only the XML is regenerated.
        If OldButtonColor <> TxtButtonColor.EditValue.ToString Then
            ButtonColor = TxtButtonColor.EditValue.ToString
            OldButtonColor = ButtonColor
            BtnSelectButtonColor.EditValue = "&h" & ButtonColor
        End If
        Generate_Code("XML")
    End Sub

    Private Sub WijzigAchtergrondKLeur(ByVal Kleur As String)
        PnlAchtergrondKleur.BackColor = ColorTranslator.FromHtml(Kleur)
        ' CInt reads the "&h" prefix as hexadecimal, so "&h336699" gives 3368601.
        FlashButtonBar.BackgroundColor = CInt(Kleur)
        ' Both branches regenerate all code. When the Flash tab was hidden beforehand, it is
        ' hidden again afterwards.
        If XtraTabFlash.PageVisible = False Then
            Generate_Code("ALL") 'Omdat het object geKleurd is
            XtraTabFlash.PageVisible = False
        Else
            Generate_Code("ALL")
        End If
    End Sub

    Private Sub BtnPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPreview.ItemClick
        ' CurrentPageControle is True only for the duration of this XML build.
        CurrentPageControle = True
        Maak_WebbookBinder_XML(False)
        CurrentPageControle = False
        Dim newProcess As New Process()
        ' BookFilePath is expected to end with a separator, as BtnNewBook also assumes when it
        ' strips the last character.
        newProcess.StartInfo.FileName = BookFilePath & "index.html"
        ' Mono hands no document to the desktop's opener (mono/mono#19836); xdg-open is started instead.
        If Environment.OSVersion.Platform = PlatformID.Unix Then newProcess.StartInfo.Arguments = """" & newProcess.StartInfo.FileName.Replace("\", "/") & """" : newProcess.StartInfo.FileName = "xdg-open"
        newProcess.StartInfo.Verb = "Open"
        newProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        newProcess.Start()
    End Sub

    Private Sub ChkToolbarAbove_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChkToolbarAbove.CheckedChanged
        Generate_Code("XML")
    End Sub

    Private Sub ChkToolbarBellow_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChkToolbarBellow.CheckedChanged
        Generate_Code("XML")
    End Sub

    Private Sub BtnPickBackground_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        ' PickerControl is set before ColorPicker.Show so it is in place when the picker appears.
        ' BarButtonItem8 opens the background picker.
        PickerControl = BtnSelectBackcolor
        ColorPicker.Show()
    End Sub

    Private Sub BtnPickForeColor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPickForeColor.ItemClick
        PickerControl = BtnSelectForecolor
        ColorPicker.Show()
    End Sub


    Private Function GetFontImage(ByVal width As Integer, ByVal height As Integer, ByVal fontName As String, ByVal fontSize As Integer) As Image

        ' Draws "Aa" centered and antialiased on a white width×height tile. Any exception is
        ' swallowed and the bitmap drawn so far is returned, so callers always get an image of the
        ' requested size.
        Dim rect As New Rectangle(0, 0, width, height)
        Dim image As Image = New Bitmap(width, height)
        Try
            Using font As New Font(fontName, fontSize)
                Dim g As Graphics = Graphics.FromImage(image)
                g.FillRectangle(Brushes.White, rect)
                Using sf As New StringFormat()
                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center

                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                    g.DrawString("Aa", font, Brushes.Black, rect, sf)
                    g.Dispose()
                End Using
            End Using
        Catch
        End Try
        Return image
    End Function

    Private Sub InitFont(ByVal groupDropDown As DevExpress.XtraBars.Ribbon.GalleryItemGroup, ByVal galleryGroup As DevExpress.XtraBars.Ribbon.GalleryItemGroup)
        ' The array has 21 slots, but only indexes 0–14 are filled, and the loop stops after 14,
        ' so 15 items are built.
        Dim Fonts(20) As String
        Fonts(0) = "Arial"
        Fonts(1) = "Arial Black"
        Fonts(2) = "Comic Sans MS"
        Fonts(3) = "Courier New"
        Fonts(4) = "Georgia"
        Fonts(5) = "Impact"
        Fonts(6) = "Lucida Console"
        Fonts(7) = "Lucida Sans Unicode"
        Fonts(8) = "Palatino Linotype"
        Fonts(9) = "Tahoma"
        Fonts(10) = "Times New Roman"
        Fonts(11) = "Trebuchet MS"
        Fonts(12) = "Verdana"
        Fonts(13) = "MS Sans Serif"
        Fonts(14) = "MS Serif"

        Dim index As Integer = 0
        Do
            Dim styleName As String = Fonts(index)

            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem()

            item.Caption = styleName
            item.Image = GetFontImage(32, 32, styleName, 14)
            item.HoverImage = item.Image

            item.Description = styleName
            item.Hint = styleName
            ' The Tag holds a 9-point Font, or stays Nothing if creating it throws.
            Try : item.Tag = New Font(styleName, 9) : Catch : End Try
            ' The same item instance is added to both the drop-down group and the ribbon gallery
            ' group.
            groupDropDown.Items.Add(item)
            galleryGroup.Items.Add(item)
            index += 1
        Loop While index <= 14
    End Sub

    Private Sub SetFont(ByVal fontName As String, ByVal item As DevExpress.XtraBars.Ribbon.GalleryItem)
        ' Uses the item's Hint, which InitFont sets to the font name, and ignores fontName. Both
        ' gallery click handlers route here.
        Lettertype = item.Hint
    End Sub

    Private Sub gddFont_Gallery_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles gddFont.ItemClick
        SetFont(e.Item.Caption, e.Item)
    End Sub

    Private Sub rgbiFont_Gallery_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles RGBiFont.ItemClick
        SetFont(e.Item.Caption, e.Item)
    End Sub


End Class
