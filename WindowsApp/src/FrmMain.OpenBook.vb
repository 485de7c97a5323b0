' OpenBook reads a saved book settings file through a Settings object and copies its values into
' the form's shared fields, ribbon controls and the upload form's FTP boxes. When istemplate is
' False the file also supplies the book's identity, folders, page count and per-page data.
' Laadpaginas then rebuilds the book view in a fixed order. When istemplate is True only
' look-and-feel settings are applied, and the identity, paths and pages of the book already loaded
' stay as they were. The GotFocus handler closes three other forms and brings the start-up wizard
' forward while it is visible.
Option Explicit On
Option Strict Off

Imports System.IO
Imports System.Runtime.InteropServices
Imports Elegant.Ui

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Bestandnaam is the path of the book settings file. When the file is missing a warning is
    ''' shown, unless the name is the "No Recent Books" placeholder. When istemplate is True,
    ''' BookFilePath, BookName, LastPage, the Jpg and original file sizes and the page array are not
    ''' read, so everything derived from them still refers to the book already open.
    ''' </summary>
    Public Sub OpenBook(ByVal Bestandnaam As String, ByVal istemplate As Boolean)
        If File.Exists(Bestandnaam) = True Then
            ' Every later read goes through BookProperties.Items by key, so this object must be
            ' created before any setting is applied.
            BookProperties = New Settings(Bestandnaam)
            PDF_File = CStr(BookProperties.Items("PDF_File"))
            ' Only the file name and extension are shown, without the folder, so
            ' "folder\report.pdf" is displayed as "report.pdf".
            Me.TxtPDFFile.Text = Path.GetFileNameWithoutExtension(PDF_File) & Path.GetExtension(PDF_File)

            TileImage = CStr(BookProperties.Items("TileImage"))

            ' BookRootPath comes from the folder of the settings file itself, while BookFilePath
            ' is whatever path was stored inside it, so the two can differ.
            If istemplate = False Then
                'Clear the gallery items
                Gallery1.Items.Clear()

                BookFilePath = CStr(BookProperties.Items("BookFilePath"))
                BookName = CStr(BookProperties.Items("BookName"))
                BookRootPath = Path.GetDirectoryName(Bestandnaam)
                TxtStatusCurrentOpenBook.Caption = BookName
            End If

            ' The five working folders are built by joining BookFilePath and a folder-name field
            ' with a backslash. In template mode BookFilePath has not been reloaded, so these
            ' point into the current book.
            PagePath = BookFilePath & "\" & PageDir
            ZoomPath = BookFilePath & "\" & ZoompageDir
            LogoPath = BookFilePath & "\" & LogoDir
            PrintPath = BookFilePath & "\" & PrintDir
            ResourcePath = BookFilePath & "\" & ResourceDir

            'Asign most recent file to recent file array
            If istemplate = False Then
                ' Only real books are added to the recent list, so opening a template never shows
                ' up there.
                AddToMostRecentFiles(Bestandnaam, arMRUList)
                'Write the most recent files to the registry
                SaveMostRecentFiles(arMRUList)
            End If
            'Show the action buttons
            ShowButtons()
            'Set the logo properties 
            Logo_File = CStr(BookProperties.Items("Logo_File"))

            ChkHideLogo.Checked = CBool(BookProperties.Items("HideLogo"))
            Me.TxtLogo.Text = Path.GetFileNameWithoutExtension(Logo_File) & Path.GetExtension(Logo_File)
            TxtLogoXOffset.EditValue = BookProperties.Items("LogoXOffset")
            TxtLogoYOffset.EditValue = BookProperties.Items("LogoYOffset")

            LogoPosition = CStr(BookProperties.Items("LogoPosition"))

            ' Nine two-letter codes select the glyph: the first letter is the row (T, M, B) and
            ' the second is the column (L, C, R). Any other value leaves the button's current
            ' glyph unchanged.
            Select Case LogoPosition
                Case "TC"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_TC
                Case "TR"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_TR
                Case "ML"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_ML
                Case "MC"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_MC
                Case "MR"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_MR
                Case "BL"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_BL
                Case "BC"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_BC
                Case "BR"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_BR
                Case "TL"
                    BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_TL
            End Select

            UrlLogo = CStr(BookProperties.Items("UrlLogo"))

            TxtUrlLogo.EditValue = UrlLogo

            TxtLogoUrlTarget.EditValue = BookProperties.Items("UrlLogoTarget")
            SkinName = CStr(BookProperties.Items("Skin"))
            ' An empty Skin value means the book has no toolbar. The gallery loop below then finds
            ' no match unless an item's Tag is also empty.
            If SkinName = vbNullString Then RemoveToolbarFromBook()
            ' Each item in the first gallery group whose Tag equals the skin name is scrolled into
            ' view. With Option Strict Off the Object Tag is compared late-bound.
            For Each gi As DevExpress.XtraBars.Ribbon.GalleryItem In GalleryCurrentToolbar.Gallery.Groups(0).Items
                If gi.Tag = SkinName Then
                    GalleryCurrentToolbar.Gallery.MakeVisible(gi)
                End If
            Next

            ChkGlossyPages.Checked = CBool(BookProperties.Items("GlossyPages"))
            ChKArrows.Checked = CBool(BookProperties.Items("ShowArrows"))
            ChkToolbarNumbers.Down = CBool(BookProperties.Items("ShowPageNumbers"))
            ChkBuildHelp.Checked = CBool(BookProperties.Items("BuildHelp"))
            Tiled = CBool(BookProperties.Items("Tiled"))
            IndexBackColor = CStr(BookProperties.Items("IndexBackColor"))

            If istemplate = False Then
                ' LastPage drives both the even-page test and the page-loading loop below. In
                ' template mode the count of the book already open is kept.
                LastPage = CType(BookProperties.Items("NumberOfPages"), Integer)
                LastUsedPageNumber = CType(BookProperties.Items("LastUsedPageNumber"), Integer)
            End If
            'Upload settings
            FrmUpload.TxtFtpServer.Text = BookProperties.Items("FTPServer")
            FrmUpload.TxtFtpPath.Text = BookProperties.Items("FTPPath")
            FrmUpload.TxtFtpLogin.Text = BookProperties.Items("FTPLogin")
            FrmUpload.TxtFtpPassword.Text = Crypt(CStr(BookProperties.Items("FTPPassword")))
            'Monitor resolution of creator
            If BookProperties.Items("MonitorWidth") <> 0 Then
                MonitorWidth = CInt(BookProperties.Items("MonitorWidth"))
                MonitorHeight = CInt(BookProperties.Items("MonitorHeight"))
            End If

            If istemplate = False Then
                'Template dimensions of the bookcover are calculated at creation
                JpgPageHeight = CInt(BookProperties.Items("JpgPageHeight"))
                JpgPageWidth = CInt(BookProperties.Items("JpgPageWidth"))
            End If

            LblResolutie.Text = CStr(MonitorWidth) & " x " & CStr(MonitorHeight)
            XMLIntroText = CStr(BookProperties.Items("IntroText"))

            If BookProperties.Items("Skin") <> "" Then
                SetActiveToolbar()
            End If
            ' Any value other than exactly "Above", including an empty one, selects the below
            ' position. The two check boxes are always set opposite to each other.
            If BookProperties.Items("ButtonBarPosition") = "Above" Then
                ChkToolbarAbove.Checked = True
                ChkToolbarBellow.Checked = False
            Else
                ChkToolbarAbove.Checked = False
                ChkToolbarBellow.Checked = True
            End If
            ChkCenterSinglePage.Checked = CBool(BookProperties.Items("CenterSinglePage"))
            ChkHardCover.Checked = CBool(BookProperties.Items("Hardcover"))

            ' When a stored value cannot be converted to Boolean, a default is used instead: zoom
            ' on click off, right-to-left off, and auto-scale on.
            Try
                ChkZoomOnPageClick.Checked = CBool(BookProperties.Items("ZoomOnPageClick"))
            Catch
                ChkZoomOnPageClick.Checked = False
            End Try

            Try
                ChkRightToLeft.Checked = CBool(BookProperties.Items("RightToLeft"))
            Catch
                ChkRightToLeft.Checked = False
            End Try
            Try
                ChkScalable.Checked = CBool(BookProperties.Items("AutoScale"))
            Catch
                ChkScalable.Checked = True
            End Try

            ChkStartAutoFlip.Checked = CBool(BookProperties.Items("startAutoFlip"))
            BarAutoFlipInterval.EditValue = BookProperties.Items("AutoFlipDefaultInterval")
            ChkRepeatAutoflip.EditValue = BookProperties.Items("AutoFlipLooping")
            ChkEmboss.Checked = CBool(BookProperties.Items("Emboss"))
            ChkPageBorder.Checked = CBool(BookProperties.Items("AddPageBorder"))
            ChkWireBinding.Checked = CBool(BookProperties.Items("WireBinding"))
            If istemplate = False Then
                OriginalFileWidth = CInt(BookProperties.Items("OriginalFileWidth"))
                OriginalFileHeight = CInt(BookProperties.Items("OriginalFileHeight"))
            End If
            IsPrepared = CBool(BookProperties.Items("IsPrepared"))
            SoundEnabled = CBool(BookProperties.Items("SoundEnabled"))
            ' The caption shows the state the button would switch to, so a book with sound
            ' disabled shows "On". Each state uses its own pair of small and large image indexes.
            If SoundEnabled = False Then
                BtnSoundEnable.Caption = "On"
                BtnSoundEnable.ImageIndex = 36
                BtnSoundEnable.LargeImageIndex = 39
            Else
                BtnSoundEnable.Caption = "Off"
                BtnSoundEnable.ImageIndex = 35
                BtnSoundEnable.LargeImageIndex = 38
            End If
            ' The test checks whether LastPage is even. Math.Round rounds halves to the nearest
            ' even number, and the result still works: 7/2 = 3.5 rounds to 4, and 8 is not 7,
            ' giving False; 5/2 = 2.5 rounds to 2, and 4 is not 5, giving False; 6/2 = 3, and 6
            ' equals 6, giving True.
            EvenAantalPaginas = CInt(Math.Round(LastPage / 2, 0)) * 2 = LastPage
            Lettertype = CStr(BookProperties.Items("Font"))
            TxtFontSize.EditValue = BookProperties.Items("FontSize")
            TxtForeColor.EditValue = BookProperties.Items("FontColor")
            Achtergrondkleur = CStr(BookProperties.Items("BackColor"))

            TxtBackColor.EditValue = Achtergrondkleur
            ' The text box keeps the raw hex string, while the colour picker gets it with a VB hex
            ' prefix, so a stored "1A2B3C" becomes "&h1A2B3C". The same pattern repeats for the
            ' foreground, button, toolbar and tooltip colours.
            BtnSelectBackcolor.EditValue = "&h" & Achtergrondkleur

            Voorgrondkleur = CStr(BookProperties.Items("ForeColor"))

            TxtForeColor.EditValue = Voorgrondkleur
            BtnSelectForecolor.EditValue = "&h" & Voorgrondkleur

            ButtonColor = CStr(BookProperties.Items("ButtonColor"))
            TxtButtonColor.EditValue = ButtonColor
            BtnSelectButtonColor.EditValue = "&h" & ButtonColor


            ToolBarColor = CStr(BookProperties.Items("ToolbarBackColor"))
            TxtToolbarBackColor.EditValue = ToolBarColor
            BtnSelectToolbarBackColor.EditValue = "&h" & ToolBarColor

            ToolTipColor = CStr(BookProperties.Items("TooltipColor"))
            TxtTooltipColor.EditValue = ToolTipColor
            BtnSelectTooltipColor.EditValue = "&h" & ToolTipColor

            ToolTipAlpha = CInt(BookProperties.Items("TooltipAlpha"))
            SliderTooltipAlpha.EditValue = ToolTipAlpha

            ChkOversized.Checked = CBool(BookProperties.Items("LargeCover"))
            TxtOversizedTop.EditValue = BookProperties.Items("LargeCoverTopOversize")
            TxtOversizedSide.EditValue = BookProperties.Items("LargeCoverSideOversize")
            ' If any gradient value fails to convert, GradientFill becomes the string "False".
            ' Fields assigned earlier in the block before the failure keep their new values.
            Try
                GradientFill = CStr(BookProperties.Items("GradientFill"))
                GradientFillType = CStr(BookProperties.Items("GradientFillType"))
                GradientColor1 = CStr(BookProperties.Items("GradientColor1"))
                GradientColor2 = CStr(BookProperties.Items("GradientColor2"))
                GradientAngle = CInt(BookProperties.Items("GradientAngle"))
                GradientAlpha1 = CInt(BookProperties.Items("GradientAlpha1"))
                GradientAlpha2 = CInt(BookProperties.Items("GradientAlpha2"))
            Catch
                GradientFill = CStr(False)
            End Try


            ' Each optional key falls back to a fixed default when no value is stored: max zoom
            ' 400, zoom box position 1, control box margin 10, initial zoom 100, pan buttons on,
            ' toolbar height 90.
            If BookProperties.Items("zoomMax") <> Nothing Then
                TxtMaxZoomLevel.EditValue = BookProperties.Items("zoomMax")
            Else
                TxtMaxZoomLevel.EditValue = 400
            End If
            If BookProperties.Items("ZoomBoxPosition") <> Nothing Then
                ZoomBoxPosition = CInt(BookProperties.Items("ZoomBoxPosition"))
            Else
                ZoomBoxPosition = 1
            End If

            If BookProperties.Items("controlBoxSpace") <> Nothing Then
                TxtControlBoxMargin.EditValue = BookProperties.Items("controlBoxSpace")
            Else
                TxtControlBoxMargin.EditValue = 10
            End If
            If BookProperties.Items("zoomInitial") <> Nothing Then
                TxtInitZoomPercentage.EditValue = BookProperties.Items("zoomInitial")
            Else
                TxtInitZoomPercentage.EditValue = 100
            End If
            If BookProperties.Items("usePanButtons") <> Nothing Then
                ChkZoomPanButtons.EditValue = CBool(BookProperties.Items("usePanButtons"))
            Else
                ChkZoomPanButtons.EditValue = True
            End If

            If BookProperties.Items("ToolBarHeight") <> Nothing Then
                ToolBarHeight = CInt(BookProperties.Items("ToolBarHeight"))
            Else
                ToolBarHeight = 90
            End If
            ChkToolbarTooltips.EditValue = CBool(BookProperties.Items("ToolbarTips"))
            GalleryCurrentToolbar.Gallery.Groups(0).Tag = CBool(BookProperties.Items("toolbarTag"))

            ChkToolbarAutoflip.Down = CBool(BookProperties.Items("ToolbarAutoflip"))
            ChkToolbarFirstLast.Down = CBool(BookProperties.Items("ToolBarFirstLast"))
            ChkToolbarZoom.Down = CBool(BookProperties.Items("ToolbarZoom"))
            ChkToolbarToc.Down = CBool(BookProperties.Items("ToolbarHelp"))
            ChkToolbarIndex.Down = CBool(BookProperties.Items("ToolbarIndex"))
            ChkToolbarPDF.Down = CBool(BookProperties.Items("ToolbarPDF"))
            ChkToolbarPrint.Down = CBool(BookProperties.Items("ToolbarPrint"))
            ChkToolbarFullScreen.Down = CBool(BookProperties.Items("ToolbarFullScreen"))
            ChkToolbarNextPrevious.Down = CBool(BookProperties.Items("ToolbarNextPrevious"))
            ChkToolbarSound.Down = CBool(BookProperties.Items("ToolbarSound"))
            ToolBarAlpha = CInt(BookProperties.Items("ToolbarAlpha"))
            SliderToolbarAlpha.EditValue = ToolBarAlpha
            ToolbarPageText = CStr(BookProperties.Items("ToolbarPageText"))

            ' Row i of Pagina holds, in columns 1 to 5, the page data, the page number as text,
            ' the index entry, the tear-off setting and the zoom type. The preview for each page
            ' is shown as soon as its row is filled.
            If istemplate = False Then
                Dim i As Integer
                For i = 1 To LastPage
                    Pagina(i, 1) = CStr(BookProperties.Items("PageData" & CStr(i)))
                    Pagina(i, 2) = CStr(i)
                    Pagina(i, 3) = CStr(BookProperties.Items("PageIndex" & CStr(i)))
                    Pagina(i, 4) = CStr(BookProperties.Items("PageTearOff" & CStr(i)))
                    Pagina(i, 5) = CStr(BookProperties.Items("PageZoomType" & CStr(i)))
                    'Show the preview images on the first gallery item
                    ToonPreviewImages(i)
                Next

                ' After the For loop, i is one past LastPage. For 12 pages, 13 is passed. When
                ' LastPage is 0 the loop body never runs and 1 is passed.
                Cleanup_pagina_array(i)
                Laadpaginas()
                ' The book view is rebuilt and the code is generated only after the page array has
                ' been cleaned up. The changes flag is then cleared, so a freshly loaded book
                ' counts as unchanged.
                Generate_Code("ALL")

                Bookhaschanges = False
            End If

        ElseIf Not Bestandnaam = "No Recent Books" Then
            MessageBox.Show("Could not find " & Bestandnaam & "!", "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' This runs after either branch, including a missing file, and selects the first page
        ' thumbnail. DoNothing is raised only around this assignment and is lowered right after
        ' it.
        If LastPage > 0 Then
            DoNothing = True
            Gallery1.SelectedItem = Gallery1.Items(0)
            DoNothing = False
        End If
    End Sub

    Public Sub VisitAllControls(ByVal c As Control.ControlCollection)

    End Sub
    ''' <summary>
    ''' The book view is refreshed in this order: book info, page positions, the monitor preview,
    ''' then a turn to the first page. TurnPage comes last, after the pages are positioned and
    ''' shown.
    ''' </summary>
    Public Sub Laadpaginas()


        UpdateBookInfo()
        Positioneer_Paginas()
        ShowBookonMonitor(True)

        TurnPage("First")
    End Sub

    ''' <summary>
    ''' The three forms are closed each time the main form gains focus, whether or not they are
    ''' open. The wizard is only focused, never closed.
    ''' </summary>
    Private Sub FrmMain_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        FrmNewBook.Close() 'To avoid opening twice when pressing the save as icon
        FrmMonitorSettings.Close() 'To avoid opening twice when pressing the save as icon
        FrmRegister.Close() 'To avoid opening twice when pressing the save as icon
        If FrmStartUpWizard.Visible = True Then
            FrmStartUpWizard.Focus()
        End If
    End Sub

End Class
