' Saves a book's settings file, keeps the book's logo copied into the book folder, regenerates the
' book's output and reloads its Flash preview, and writes the index.html page that embeds the
' published book. The methods share the form's fields rather than passing values. BookFilePath is
' the book folder with a trailing backslash, and every writer appends file names straight onto it.
' The save-as branch of SaveBook rewrites BookRootPath, BookName and BookFilePath, so any later
' logo copy, code generation or preview load works in the new folder. Generate_Code sets
' Bookhaschanges and SaveBook clears it after writing.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon.Gallery
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit.Fields

Imports System.Drawing.Imaging
Imports System.Resources
Imports System.IO
Imports Ionic.Zip

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Gathers the form's controls and fields into a Settings object keyed by name and writes it to
    ''' Bestandnaam. With Template True, page data, BookName and BookFilePath are left out and both
    ''' page counters are stored as 0, so the file carries only appearance and behaviour options.
    ''' SaveAsFrom is used only when ISsaveas is True and must be a file inside the old book folder,
    ''' since its directory is what gets copied.
    ''' </summary>
    Private Sub SaveBook(ByVal Bestandnaam As String, ByVal Template As Boolean, ByVal ISsaveas As Boolean, Optional ByVal SaveAsFrom As String = "")
        '///////// Create Book File with Settings
        '//////////////////////////////////////////////////
        '//////////////////////////////////////////
        '///////////////////////////////////////////////////
        '////////////////////////////////////////////////////

        '///////////////// savae as
        If ISsaveas = True Then
            Try
                ' Copies the old book folder to a folder beside the new file, named after it,
                ' overwriting files there. A failed copy is reported and nothing is saved; the
                ' book stays in its own folder under its own name.
                My.Computer.FileSystem.CopyDirectory(Path.GetDirectoryName(SaveAsFrom), Path.GetDirectoryName(Bestandnaam) & "\" & Path.GetFileNameWithoutExtension(Bestandnaam), True)
            Catch ex As Exception
                ' BookFilePath ends with a backslash, so GetDirectoryName drops only that slash
                ' and GetFileName returns the folder's own name. For example, "C:\Books\Atlas\"
                ' becomes "Atlas".
                BookName = Path.GetFileName(Path.GetDirectoryName(BookFilePath))
                MsgBox("Error while copying the book to: " & Path.GetDirectoryName(Bestandnaam) & "\" & Path.GetFileNameWithoutExtension(Bestandnaam) & vbCrLf & ex.Message)
                Exit Sub
            End Try
            ' The book paths are switched only after the copy has worked. For example,
            ' "D:\Out\Atlas2.wbb" gives BookRootPath "D:\Out", BookName "Atlas2" and BookFilePath
            ' "D:\Out\Atlas2\", which keeps the trailing backslash the rest of the code relies on.
            BookRootPath = Path.GetDirectoryName(Bestandnaam)
            BookName = Path.GetFileNameWithoutExtension(Bestandnaam)
            BookFilePath = BookRootPath & "\" & BookName & "\"
            TxtStatusCurrentOpenBook.Caption = BookName

        End If
        '/////////////////////////////////////
        Dim settings As New Settings(Bestandnaam)

        ' The settings are filled in memory and nothing reaches disk until SaveDOM runs at the end
        ' of the method.
        settings.Items("PDF_File") = PDF_File
        settings.Items("Logo_File") = Logo_File
        settings.Items("HideLogo") = ChkHideLogo.Checked

        settings.Items("UrlLogo") = TxtUrlLogo.EditValue
        settings.Items("UrlLogoTarget") = TxtLogoUrlTarget.EditValue
        '////////////////////////////////////////////////
        If Template = False Then
            '// bv:  Page export 2
            settings.Items("LastUsedPageNumber") = LastUsedPageNumber ' Hoeveel pages gebruikt echt

            ' Pages are stored 1-based under numbered keys, so with LastPage = 3 the keys run
            ' PageData1 to PageData3. Only columns 1, 3, 4 and 5 of Pagina are saved. The same key
            ' pattern must be used when the pages are read back.
            settings.Items("NumberOfPages") = LastPage
            For x = 1 To LastPage
                settings.Items("PageData" & CStr(x)) = Pagina(x, 1)
                settings.Items("PageIndex" & CStr(x)) = Pagina(x, 3) ' index tab level
                settings.Items("PageTearOff" & CStr(x)) = Pagina(x, 4) ' tear off url
                settings.Items("PageZoomType" & CStr(x)) = Pagina(x, 5) 'individuele zoom per pagina        topicpage/individual page    
            Next
        Else
            ' A template keeps no pages, so a book started from it begins with zero pages.
            settings.Items("NumberOfPages") = 0
            settings.Items("LastUsedPageNumber") = 0
        End If
        ' Records the running application's version with every saved book or template.
        settings.Items("Webbookbinder_Version") = My.Application.Info.Version.ToString()

        '-----------------------------
        ' ftp
        settings.Items("TileImage") = TileImage

        settings.Items("FTPServer") = frmUpload.TxtFtpServer.Text
        settings.Items("FTPPath") = frmUpload.TxtFtpPath.Text
        settings.Items("FTPLogin") = frmUpload.TxtFtpLogin.Text
        ' The FTP password is passed through Crypt before it is stored. The server, path and login
        ' are stored as typed in the upload form.
        settings.Items("FTPPassword") = Crypt(frmUpload.TxtFtpPassword.Text)
        '-----------------------------
        ' weergaveopties
        settings.Items("ShowArrows") = ChKArrows.Checked
        ' Toolbar options are read from the Down state of bar check items, while the other options
        ' come from editors' Checked or EditValue.
        settings.Items("ShowPageNumbers") = ChkToolbarNumbers.Down
        '-----------------------------
        settings.Items("BuildHelp") = ChkBuildHelp.Checked

        settings.Items("BackColor") = TxtBackColor.EditValue
        settings.Items("ToolbarBackColor") = TxtToolbarBackColor.EditValue
        settings.Items("ForeColor") = Voorgrondkleur
        settings.Items("ButtonColor") = ButtonColor
        settings.Items("TooltipColor") = ToolTipColor
        settings.Items("TooltipAlpha") = ToolTipAlpha
        '/////////////////////////////////////
        If ChkOversized.Checked = True Then
            ' LargeCover, CenterSinglePage and GlossyPages are stored as the strings "true" and
            ' "false". Most other flags are stored as the Boolean itself, so a reader has to
            ' accept both forms.
            settings.Items("LargeCover") = "true"
        Else
            settings.Items("LargeCover") = "false"
        End If

        ' ToString throws if either oversize editor has a null EditValue, and the save then stops
        ' before SaveDOM.
        settings.Items("LargeCoverTopOversize") = TxtOversizedTop.EditValue.ToString
        settings.Items("LargeCoverSideOversize") = TxtOversizedSide.EditValue.ToString
        settings.Items("GradientFill") = GradientFill
        settings.Items("GradientFillType") = GradientFillType
        settings.Items("GradientColor1") = GradientColor1
        settings.Items("GradientColor2") = GradientColor2
        settings.Items("GradientAngle") = GradientAngle
        settings.Items("GradientAlpha1") = GradientAlpha1
        settings.Items("GradientAlpha2") = GradientAlpha2

        settings.Items("zoomMax") = TxtMaxZoomLevel.EditValue.ToString

        settings.Items("usePanButtons") = ChkZoomPanButtons.EditValue
        settings.Items("controlBoxSpace") = TxtControlBoxMargin.EditValue

        settings.Items("ZoomBoxPosition") = ZoomBoxPosition
        settings.Items("zoomInitial") = TxtInitZoomPercentage.EditValue
        ' Only a real book records its own name and folder, so a template does not point at the
        ' book it was saved from.
        If Template = False Then
            settings.Items("BookName") = BookName
            settings.Items("BookFilePath") = BookFilePath 'Location from book
        End If

        settings.Items("Tiled") = Tiled
        settings.Items("IndexBackColor") = IndexBackColor

        settings.Items("LogoXOffset") = TxtLogoXOffset.EditValue
        settings.Items("LogoYOffset") = TxtLogoYOffset.EditValue
        settings.Items("LogoPosition") = LogoPosition

        settings.Items("MonitorWidth") = MonitorWidth
        settings.Items("MonitorHeight") = MonitorHeight
        settings.Items("JpgPageHeight") = JpgPageHeight
        settings.Items("JpgPageWidth") = JpgPageWidth
        settings.Items("IntroText") = XMLIntroText


        settings.Items("Skin") = SkinName
        If ChkCenterSinglePage.Checked = True Then
            settings.Items("CenterSinglePage") = "true"
        Else
            settings.Items("CenterSinglePage") = "false"
        End If

        ' The toolbar position is stored as "Above" when checked and as "Below" otherwise.
        If ChkToolbarAbove.Checked = True Then
            settings.Items("ButtonBarPosition") = "Above"
        Else
            settings.Items("ButtonBarPosition") = "Below"
        End If
        If ChkGlossyPages.Checked = True Then
            settings.Items("GlossyPages") = "true"
        Else
            settings.Items("GlossyPages") = "false"
        End If
        settings.Items("startAutoFlip") = ChkStartAutoFlip.Checked

        settings.Items("AutoFlipDefaultInterval") = BarAutoFlipInterval.EditValue
        settings.Items("AutoFlipLooping") = ChkRepeatAutoflip.EditValue

        settings.Items("Hardcover") = ChkHardCover.Checked
        settings.Items("ZoomOnPageClick") = ChkZoomOnPageClick.Checked
        settings.Items("RightToLeft") = ChkRightToLeft.Checked


        settings.Items("AutoScale") = ChkScalable.Checked


        settings.Items("Emboss") = ChkEmboss.Checked
        settings.Items("AddPageBorder") = ChkPageBorder.Checked
        settings.Items("WireBinding") = ChkWireBinding.Checked

        settings.Items("OriginalFileWidth") = OriginalFileWidth
        settings.Items("OriginalFileHeight") = OriginalFileHeight

        settings.Items("Font") = Lettertype
        settings.Items("FontSize") = TxtFontSize.EditValue
        settings.Items("FontColor") = TxtForeColor.EditValue
        settings.Items("SoundEnabled") = SoundEnabled
        settings.Items("IsPrepared") = IsPrepared
        settings.Items("ToolBarHeight") = ToolBarHeight
        settings.Items("ToolbarTips") = ChkToolbarTooltips.EditValue

        settings.Items("ToolbarAutoflip") = ChkToolbarAutoflip.Down
        settings.Items("ToolBarFirstLast") = Me.ChkToolbarFirstLast.Down
        settings.Items("ToolbarZoom") = Me.ChkToolbarZoom.Down
        settings.Items("ToolbarHelp") = ChkToolbarToc.Down
        settings.Items("ToolbarIndex") = ChkToolbarIndex.Down
        settings.Items("ToolbarPDF") = ChkToolbarPDF.Down
        settings.Items("ToolbarPrint") = ChkToolbarPrint.Down
        settings.Items("ToolbarFullScreen") = ChkToolbarFullScreen.Down
        settings.Items("ToolbarNextPrevious") = ChkToolbarNextPrevious.Down
        settings.Items("ToolbarSound") = ChkToolbarSound.Down

        settings.Items("ToolbarAlpha") = ToolBarAlpha
        settings.Items("ToolbarPageText") = ToolbarPageText


        ' Writes everything under the root name "BookSettings". The Template flag is passed on,
        ' and the target path is given twice.
        settings.SaveDOM(Bestandnaam, "BookSettings", Template, Bestandnaam)

        ' The last saved path is stored in the user settings whether it is a book or a template.
        ' Bookhaschanges is cleared only after the write has returned.
        My.Settings.Recent1 = Bestandnaam
        My.Settings.Save()
        Bookhaschanges = False
        ' Only paths ending in ".wbb", compared case-sensitively, enter the most-recent list,
        ' which is saved straight away.
        If Path.GetExtension(Bestandnaam) = ".wbb" Then
            AddToMostRecentFiles(Bestandnaam, arMRUList) ' add current file to recent files
            SaveMostRecentFiles(arMRUList)
        End If
    End Sub

    ''' <summary>
    ''' Shows the logo when the file exists and then makes sure a copy sits in the book's logo
    ''' folder. When the copy is made in this call, Logo_File is repointed at the copy, so the saved
    ''' settings refer to a file inside the book.
    ''' </summary>
    Public Sub LoadLogo(ByVal Bestand As String)
        ' An empty or missing path hides the logo but leaves Logo_File as it was. The folder
        ' handling below then works with the previous logo path.
        If Bestand <> "" And File.Exists(Bestand) = True Then
            Logo_File = Bestand
            PictLogo.Load(Bestand)
            pic = PictLogo.Image
            ' Positioneer_Logo runs after pic has been set to the newly loaded image.
            Positioneer_Logo()
            PictLogo.Visible = True
            PictLogo.Enabled = True
        Else
            PictLogo.Visible = False
            PictLogo.Enabled = False
        End If


        ' The logo folder lies under BookFilePath, so after a save-as it is the folder inside the
        ' new book.
        Dim dirpath As String
        dirpath = BookFilePath & LogoDir
        'als logo dir bestaat controleren op bestand 
        If Directory.Exists(dirpath) = True Then
            ' An existing copy is deleted and copied again so a changed original replaces it.
            ' Logo_File keeps pointing at the original in this branch. A Logo_File that is the
            ' copy itself is left as it is.
            If File.Exists(dirpath & "\" & Path.GetFileName(Logo_File)) = True Then
                ' bestand is aanwezig doe niets tenzij het is bijgewerkt
                ' verwijderen kopie en kopieren vaan origineel 
                Try
                    ' Both paths are made absolute with forward slashes first, so differently
                    ' written forms of one location compare equal. The comparison itself is a
                    ' case-sensitive string compare. A logo that already is the copy is skipped,
                    ' since deleting it would remove the only source.
                    If Path.GetFullPath(Logo_File.Replace("\", "/")) <> Path.GetFullPath((dirpath & "\" & Path.GetFileName(Logo_File)).Replace("\", "/")) Then
                        My.Computer.FileSystem.DeleteFile(dirpath & "\" & Path.GetFileName(Logo_File))
                        FileCopy(Logo_File, dirpath & "\" & Path.GetFileName(Logo_File))
                    End If
                Catch ex As Exception
                End Try
            Else
                'kopieren
                Try
                    ' Logo_File is repointed only when FileCopy succeeds. On an exception it keeps
                    ' the original path and nothing is reported.
                    FileCopy(Logo_File, dirpath & "\" & Path.GetFileName(Logo_File))
                    Logo_File = dirpath & "\" & Path.GetFileName(Logo_File)
                Catch ex As Exception
                End Try
            End If
        Else
            'directory maken
            Try
                ' If the folder cannot be created, a message is shown and the method ends with
                ' Logo_File still on the original.
                Directory.CreateDirectory(dirpath)
            Catch
                MsgBox("Error creating directory: " & dirpath)
                Exit Sub
            End Try
            'kopieren
            Try
                FileCopy(Logo_File, dirpath & "\" & Path.GetFileName(Logo_File))
                Logo_File = dirpath & "\" & Path.GetFileName(Logo_File)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Wat selects the output: "HTML" writes index.html only, "XML" calls the XML writer only, and
    ''' "ALL" runs both in that order. Any other value writes nothing but still reloads the preview.
    ''' </summary>
    Private Sub Generate_Code(ByVal Wat As String)
        ' code maken
        Bookhaschanges = True
        ' For a VB String, comparing with "" and with Nothing both match an empty or null name. A
        ' book with no name is never generated.
        If BookName = "" Or BookName = Nothing Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        If Wat = "HTML" Then Maak_WebbookBinder_HTML()
        If Wat = "XML" Then Maak_WebbookBinder_XML(False)
        If Wat = "ALL" Then
            Maak_WebbookBinder_XML(False)
            Maak_WebbookBinder_HTML()
        End If
        '////////////////////////////////////////////////////
        'laden flashbook in tab
        '///////////////////////////////////////////////////
        If XtraTabLanguage.Name = XtraTabControl.SelectedTabPage.Name Then
        Else

            ' The preview is rebuilt only when the language tab is not the one selected.
            ' WaitForFlash is raised and the Flash tab is selected before the control is created.
            WaitForFlash = True
            XtraTabControl.SelectedTabPage = XtraTabFlash
            ' flashsequence picks which of the two Flash fields is rebuilt. It is not changed
            ' here, so repeated calls keep replacing the same control.
            If flashsequence = True Then
                If Not IsNothing(Flashbook2) = True Then
                    Flashbook2.Hide()
                    Flashbook2.Visible = False
                    Flashbook2.Dispose()
                    Flashbook2 = Nothing
                End If
                ' A new control is created for each load instead of reusing one. It is added to
                ' the tab and docked to fill it before the movie is loaded.
                Flashbook2 = New AxShockwaveFlashObjects.AxShockwaveFlash
                XtraTabFlash.Controls.Add(Flashbook2)
                Flashbook2.Dock = DockStyle.Fill
                Flashbook2.Enabled = True
                Flashbook2.Name = "Flashbook2"
                Flashbook2.AllowFullScreen = True
                Flashbook2.CtlScale = "ShowAll"
                Try
                    ' Loads background.swf from the book folder at level 0. A missing file or a
                    ' load failure is ignored and leaves the control empty.
                    Flashbook2.LoadMovie(0, BookFilePath & "background.swf")
                    Flashbook2.Play()
                Catch
                End Try


                ' Show sets Visible back to True, so the control ends up visible.
                Flashbook2.Visible = False
                Flashbook2.Show()
            Else

                ' The old control is hidden and disposed, and the field is cleared before its
                ' replacement is made.
                If Not IsNothing(Flashbook1) = True Then
                    Flashbook1.Hide()
                    Flashbook1.Visible = False
                    Flashbook1.Dispose()
                    Flashbook1 = Nothing
                End If
                Flashbook1 = New AxShockwaveFlashObjects.AxShockwaveFlash
                XtraTabFlash.Controls.Add(Flashbook1)
                Flashbook1.Dock = DockStyle.Fill
                Flashbook1.Enabled = True
                Flashbook1.Name = "Flashbook1"
                ' Full screen and scaling are set only if the Flash tab was already visible before
                ' this call. The tab is made visible just after, so on the first load these
                ' properties keep their defaults.
                If Me.XtraTabFlash.PageVisible = True Then
                    Flashbook1.AllowFullScreen = True
                    Flashbook1.CtlScale = "ShowAll"
                End If
                Me.XtraTabFlash.PageVisible = True
                XtraTabFlash.Focus()
                Try
                    Flashbook1.LoadMovie(0, BookFilePath & "background.swf")
                    Flashbook1.Play()
                Catch
                End Try


                Flashbook1.Visible = False
                Flashbook1.Show()
            End If
            ' Resets the preview refresh counter after each new load.
            RefreshCount = 0

        End If
        Cursor = Cursors.Arrow
        ' With a String, an empty SkinName also equals Nothing, so the remove-toolbar button is
        ' enabled only when a skin name is set.
        If SkinName = Nothing Then
            btnRemoveToolbar.Enabled = False
        Else
            btnRemoveToolbar.Enabled = True
        End If


    End Sub


    ''' <summary>
    ''' Overwrites index.html in the book folder, since append is False. The page's head embeds
    ''' resources/background.swf through swfobject, and its body holds text and links shown when
    ''' Flash cannot run.
    ''' </summary>
    Private Sub Maak_WebbookBinder_HTML()
        'maakt Index.HTML met openingspagina--------------------------------------------
        ' dit moet ervoor zorgen dat search engines alles vinden
        Dim a As New System.IO.StreamWriter(BookFilePath & "index.html", False)
        a.Write("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf)
        a.Write("<html xmlns=""http://www.w3.org/1999/xhtml3"">" & vbCrLf)
        a.Write("<head>" & vbCrLf)
        a.Write("<meta http-equiv=""Content-Type"" content=""text/html; charset=iso-8859-1""/>" & vbCrLf)
        a.Write("<meta name=""Keywords"" content=""flippingbook, flipping book, pageflip, page, flip, turn, pdf, convert, pageturn, turning, brochure, book, page flip, publish, pdf publisher, flash, WebbookBinder"" />" & vbCrLf)
        a.Write("<meta name=""Description"" content=""This flipping book was created with flipbook-publisher.example"" />" & vbCrLf)
        a.Write("<meta name=""Generator"" content=""WebbookBinder Version " & My.Application.Info.Version.ToString & """/>" & vbCrLf)
        a.Write("<meta name=""Author"" content=""" & My.Settings.UserName & """ />" & vbCrLf)
        a.Write("<title>" & BookName & "</title>" & vbCrLf)
        a.Write("<style type=""text/css"" media=""screen"">  html, body, #containerA, #containerB { height:100%; }  body { margin:0; padding:0; overflow:hidden; }</style>" & vbCrLf)
        a.Write("<style type=""text/css"">" & vbCrLf)
        a.Write("#Content_Flash {" & vbCrLf)
        a.Write("  position: absolute;" & vbCrLf)
        ' Sets the top-left corner to the page centre and pulls it back by half the box, which
        ' centres an 800 by 600 box: 600 / 2 = 300 and 800 / 2 = 400.
        a.Write("  left: 50%;" & vbCrLf)
        a.Write("  top: 50%;" & vbCrLf)
        a.Write("  width: 800px;  height: 600px;" & vbCrLf)
        a.Write("  z-index:5;" & vbCrLf)
        a.Write("  margin-top: -300px;  /* half of height */  " & vbCrLf)
        a.Write("  margin-left: -400px; /* half of width */" & vbCrLf)
        a.Write("  overflow:visible;" & vbCrLf)
        a.Write("}" & vbCrLf)
        a.Write("body {" & vbCrLf)
        ' The colour fields are written after "#", so they must hold bare hex digits.
        a.Write("  background-color: #" & Achtergrondkleur & ";" & vbCrLf)
        a.Write("  margin: 0px;" & vbCrLf)
        a.Write("  padding: 0px;" & vbCrLf)
        a.Write("  border: 0px;" & vbCrLf)
        a.Write("}" & vbCrLf)
        a.Write(" .Alternative {color: #")
        ' When the foreground colour equals the background colour, ButtonColor is used so the
        ' fallback text stays visible. For example, with both set to "FFFFFF" the text takes
        ' ButtonColor.
        If Voorgrondkleur <> Achtergrondkleur Then
            a.Write(Voorgrondkleur)
        Else
            a.Write(ButtonColor)
        End If
        ' Lettertype and FontSize are inserted into the CSS as they are, with "px" added to the
        ' size.
        a.Write(";" & vbTab & "font-family: " & Lettertype & ";" & vbTab & "font-size: " & FontSize & "px;}" & vbCrLf)
        a.Write(" .WBB {font-family: Arial, Helvetica, sans-serif;" & vbTab & "font-size: 10px;}" & vbCrLf)
        a.Write(" a:link {" & vbTab & "color: #999999;}" & vbCrLf)
        a.Write("</style>" & vbCrLf)
        a.Write("<script type=""text/javascript"" src=""resources/swfobject.js""></script>" & vbCrLf)
        a.Write("<script type=""text/javascript"">" & vbCrLf)
        a.Write("  var flashvars = {};" & vbCrLf)
        a.Write("  var params = {};" & vbCrLf)
        a.Write(vbTab & "params.allowfullscreen = ""true"";" & vbCrLf)
        a.Write(vbTab & "var attributes = {};" & vbCrLf)
        ' swfobject replaces the "Back" div with background.swf at full window size when Flash
        ' 8.0.0 or newer is present, and offers expressInstall.swf otherwise. The div content
        ' below remains only when embedding fails.
        a.Write(vbTab & "swfobject.embedSWF(""resources/background.swf"", ""Back"", ""100%"", ""100%"", ""8.0.0"", ""expressInstall.swf"", flashvars, params, attributes);" & vbCrLf)
        a.Write("</script>" & vbCrLf)
        a.Write("</head>" & vbCrLf)
        a.Write("<body>" & vbCrLf)
        a.Write("<!--" & vbCrLf)
        a.Write("Txt from PDF for Robots here in v2.0" & vbCrLf)
        a.Write("-->" & vbCrLf)
        ' AlternativeText is written into the markup as it is, so any HTML in it takes effect.
        a.Write("<div id=""Back"">" & vbCrLf)
        a.Write("<div align=""center""><span class=""Alternative""><br>" & AlternativeText & "<br><br></span>" & vbCrLf)
        a.Write("<a href=""http://www.adobe.com/go/getflashplayer"">" & vbCrLf)
        a.Write("<img src=""http://www.adobe.com/images/shared/download_buttons/get_flash_player.gif"" alt=""Get Adobe Flash player"" border=""0"" />" & vbCrLf)
        a.Write("</a><br><br><span class=""WBB""><a href=""http://www.flipbook-publisher.example"">www.flipbook-publisher.example</a></span>" & vbCrLf)
        a.Write("</div>" & vbCrLf)
        ' Content_Flash is the centred box that the CSS above positions, and it is left empty
        ' here.
        a.Write("<div id=""Content_Flash"" align=""center"">" & vbCrLf)
        a.Write("</div></body></html>" & vbCrLf)
        ' The writer is closed only on this path, and closing it flushes the page to disk.
        a.Close()
        a = Nothing
    End Sub

End Class
