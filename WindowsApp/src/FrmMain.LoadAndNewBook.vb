' Sets up the main window and starts or resets a web book project. The load handler clears
' everything through ClearAllSettings, restores skin, recent files, tooltip language and the book
' root folder, then opens a book passed on the command line. NewBook runs the new-book dialog,
' stops running page converters, builds the book folders with PrepareDirectories and regenerates
' code. Saving as a template asks for an unused name, captures an image, then reuses
' PrepareDirectories in template mode before SaveBook and a gallery rebuild.
Imports System.IO

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


   Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' Starts from a blank book state, so anything set below overrides the reset defaults, and
      ' the editor tabs stay hidden until a book is opened or created.
      ClearAllSettings()
      HideButtons()
      XtraTabFlash.PageVisible = False
      XtraTabPageMonitor.PageVisible = False
      XtraTabSettings.PageVisible = False

      Bookhaschanges = False

      'Make webbooks directory in My documents folder
      Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Webbooks")

      Dim oArray As Array
      ' Element 0 of this array is the program path, so a book file given on the command line
      ' would be element 1.
      oArray = Environment.GetCommandLineArgs
      ' The flag is raised before controls and settings are filled in and cleared only at the end
      ' of this method, so the whole load runs with it set.
      StillLoading = True

      'Restore settings
      If My.Settings.Skinname = Nothing Then
         My.Settings.Skinname = "Blue"
         My.Settings.Save()
      End If

      BarAndDockingController1.LookAndFeel.SetSkinStyle(My.Settings.Skinname)

      ' The thumbnail scale follows the zoom slider's starting value.
      ThumbNailPercent = ZoomTrackBarControl1.Value
      SchaalThumbnails(ThumbNailPercent)

      ' The recent-files list draws into the application menu labels with two icons from the
      ' button image list, and its click event is routed to OnLabelClicked before the list is
      ' filled.
      arMRUList = New MRUArrayList(pcAppMenuFileLabels, Various_Button_Icons.Images(0), Various_Button_Icons.Images(1))
      AddHandler arMRUList.LabelClicked, AddressOf OnLabelClicked
      InitMostRecentFiles(arMRUList)

      ' set to home tab
      Ribbon.SelectedPage = RibbonPageBegin
      XtraTabControl.SelectedTabPage = XtraTabWebbrowser
      LblPageTitle.UseOwnFont = True
      LblPageTitle.OwnFont = New Font("verdana", 20, FontStyle.Regular, GraphicsUnit.Pixel, CType(1, Byte))

      ' Full mode is enabled only when the stored license equals the key built from the stored
      ' user name and email; otherwise TrialVersion keeps whatever value it already had.
      If My.Settings.UserLicense = CreateKey("YOUR_LICENSE_SECRET", My.Settings.UserName & My.Settings.UserEmail, "&&&&-&&&&-&&&&-&&&&", "0123456789") Then
         TrialVersion = False
      End If

      'get name of file (xmlfile) that contains tooltips
      LanguagePath = DataPath & "\Lang"

      'List all language, in root of datapath
      Dim i As Integer
      Dim LanguageFile As String
      Dim allLanguage As String()

      allLanguage = System.IO.Directory.GetFiles(LanguagePath, "*.xml")

      ' Each XML file in the Lang folder becomes a check item in group 100, so the items act as
      ' one exclusive choice. The file whose name matches TooltipLanguageFile, ignoring case, is
      ' checked and loaded immediately, for example Lang\english.xml matching English.xml.
      For i = 0 To allLanguage.Length - 1
         LanguageFile = allLanguage(i)
         Dim Taal As New DevExpress.XtraBars.BarCheckItem
         If UCase(System.IO.Path.GetFileNameWithoutExtension(TooltipLanguageFile)) = UCase(System.IO.Path.GetFileNameWithoutExtension(LanguageFile)) Then
            Taal.Checked = True
            OpenTooltipLanguage(LanguageFile)
         Else
            Taal.Checked = False
         End If
         Taal.GroupIndex = 100
         Taal.Caption = System.IO.Path.GetFileNameWithoutExtension(LanguageFile)
         Taal.Tag = System.IO.Path.GetFileNameWithoutExtension(LanguageFile)
         ' The item is added to the menu before its Name is set and its handler attached, so
         ' setting Checked above does not fire BtnLanguage_CheckedChanged during load.
         MenuLanguage.ItemLinks.Add(Taal)
         Taal.Name = "btn" & System.IO.Path.GetFileNameWithoutExtension(LanguageFile)
         AddHandler Taal.CheckedChanged, AddressOf BtnLanguage_CheckedChanged
      Next
      ShowBookonMonitor(False)

      ResourceSourcePath = Application.StartupPath & "\resources"

      'Restore settings
      If My.Settings.BookRootPath <> "" Then
         ' Drops one trailing backslash, so a stored "C:\Books\" becomes "C:\Books".
         If Mid(My.Settings.BookRootPath, Len(My.Settings.BookRootPath), 1) = "\" Then
            BookRootPath = Mid(My.Settings.BookRootPath, 1, Len(My.Settings.BookRootPath) - 1)
         Else
            BookRootPath = My.Settings.BookRootPath
         End If
      End If

      ' With no stored root, the Webbooks folder in My Documents is used, and My Documents itself
      ' if that folder cannot be created.
      If BookRootPath = Nothing Then

         BookRootPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Webbooks"
         Try
            Directory.CreateDirectory(BookRootPath)
         Catch ex As Exception
            BookRootPath = FileIO.SpecialDirectories.MyDocuments
         End Try
      End If

      ' Ratios of the preview panel to the monitor size; a 300 pixel high panel with MonitorHeight
      ' 600 gives 0.5.
      VSchermVerhouding = PnlAchtergrondKleur.Height / MonitorHeight
      HSchermverhouding = PnlAchtergrondKleur.Width / MonitorWidth

      Achtergrondkleur = DefaultAchtergrondkleur
      Voorgrondkleur = DefaultVoorgrondkleur
      ButtonColor = DefaultButtonColor
      ToolBarColor = DefaultToolBarColor
      ToolTipColor = DefaultTooltipColor

      ' The Old copies start out equal to the current colors.
      OldButtonColor = ButtonColor
      OldAchtergrondKleur = Achtergrondkleur
      OldVoorgrondKleur = Voorgrondkleur
      OldToolbarColor = ToolBarColor
      OldTooltipColor = ToolTipColor

      TxtBackColor.EditValue = Achtergrondkleur
      TxtForeColor.EditValue = Voorgrondkleur
      TxtButtonColor.EditValue = ButtonColor
      TxtToolbarBackColor.EditValue = ToolBarColor
      TxtTooltipColor.EditValue = ToolTipColor

      TileImage = "none"
      Tiled = False

      ' A missing intro page is ignored so loading continues.
      Try
         WebBrowser1.Navigate(System.Windows.Forms.Application.StartupPath & "\intropage\index.html")
      Catch ex As Exception

      End Try

      HideButtons()
      ' A book is opened only when a first argument exists, is not empty and names an existing
      ' file; otherwise the buttons stay hidden.
      If oArray.Length <> 1 Then

         If oArray(1) <> "" Then
            If System.IO.File.Exists(oArray(1)) Then
               Me.OpenBook(oArray(1).ToString, False)
               ShowButtons()
            End If
         End If
      End If
      StillLoading = False
   End Sub


   Private Sub UpdateBookInfo()
      ' Shows the highest page number in the status bar.
      TxtStatusAantalPaginas.Caption = LastPage
   End Sub

   Private Sub TurnPage(ByVal Stap As String)

   End Sub


   ''' <summary>
   ''' Builds a six-digit RRGGBB string by padding each channel to two hex digits; R=10, G=255, B=0
   ''' gives "0AFF00" rather than "AFF0".
   ''' </summary>
   Private Function ColorHex(ByVal fcolor As Color) As String
      Dim r, g, b As String

      'veroveren r waarde in hex, bv FF
      r = Hex(fcolor.R)
      g = Hex(fcolor.G)
      b = Hex(fcolor.B)

      If r.Length = 1 Then r = "0" & r
      If g.Length = 1 Then g = "0" & g
      If b.Length = 1 Then b = "0" & b

      Return r & g & b
   End Function

   ''' <summary>
   ''' Resets every book option and its control to the defaults for an empty book. It is called at
   ''' startup and leaves BookName, BookFilePath and the page table empty.
   ''' </summary>
   Public Sub ClearAllSettings()

      RibbonControl.SelectedPage = RibbonPageBegin

      ShowBookonMonitor(False)

      IsPrepared = False
      EmptyBook = True
      BookName = ""

      TxtLogoXOffset.EditValue = 0
      TxtLogoYOffset.EditValue = 0
      LogoPosition = "TC"
      BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_TC

      PDF_File = ""
      TxtPDFFile.Text = ""

      Pagina = Nothing
      ' Holds 5001 rows of 7 strings (indices 0 to 5000 and 0 to 6), so any previous book's page
      ' data is dropped.
      Pagina = New String(5000, 6) {}

      BookFilePath = ""
      Logo_File = ""
      TxtLogo.Text = ""
      UrlLogo = ""
      TxtUrlLogo.EditValue = UrlLogo

      ChkHideLogo.Checked = False
      ChKArrows.Checked = True

      ChkBuildHelp.Checked = False
      ChkCenterSinglePage.Checked = True
      ChkEmboss.Checked = True
      ChkGlossyPages.Checked = False
      ChkOversized.Checked = False
      ChkRepeatAutoflip.EditValue = False

      ChkRightToLeft.Checked = False
      ChkScalable.Checked = True
      ChkHardCover.Checked = False

      TxtOversizedSide.EditValue = 0
      TxtOversizedTop.EditValue = 0

      ' Sound is switched on and the button shows the "On" caption with images 35 and 38.
      BtnSoundEnable.Caption = "On"
      BtnSoundEnable.ImageIndex = 35
      BtnSoundEnable.LargeImageIndex = 38
      SoundEnabled = True

      BarAutoFlipInterval.EditValue = 3
      TxtControlBoxMargin.EditValue = 10
      TxtMaxZoomLevel.EditValue = 400
      TxtInitZoomPercentage.EditValue = 100
      ChkToolbarTooltips.EditValue = True

      ChkToolbarAutoflip.Down = False
      ChkToolbarFirstLast.Down = False
      ChkToolbarZoom.Down = True
      ChkToolbarToc.Down = False
      ChkToolbarIndex.Down = True
      ChkToolbarPDF.Down = True
      ChkToolbarPrint.Down = False
      ChkToolbarFullScreen.Down = False
      ChkToolbarNextPrevious.Down = True
      ChkToolbarSound.Down = True

      ' Only gallery items whose Tag is 1 get the check mark image, so the default zoom box
      ' position is marked and every other item is cleared.
      For Each myGroup As DevExpress.XtraBars.Ribbon.GalleryItemGroup In GalleryZoomBoxPosition.Gallery.Groups

         For Each myItem As DevExpress.XtraBars.Ribbon.GalleryItem In myGroup.Items
            'vinkje zetten
            If myItem.Tag = 1 Then
               myItem.Image = My.Resources.ok
            Else
               myItem.Image = Nothing
            End If
         Next

      Next

      ToolBarAlpha = 100
      SliderToolbarAlpha.EditValue = ToolBarAlpha

      GradientFill = False
      Achtergrondkleur = DefaultAchtergrondkleur
      Voorgrondkleur = DefaultVoorgrondkleur
      ButtonColor = DefaultButtonColor
      ToolBarColor = DefaultToolBarColor

      ' Only four Old colors are reset here; the tooltip color and its Old copy are set in the
      ' load handler.
      OldButtonColor = ButtonColor
      OldAchtergrondKleur = Achtergrondkleur
      OldVoorgrondKleur = Voorgrondkleur
      OldToolbarColor = ToolBarColor

      TxtBackColor.EditValue = Achtergrondkleur
      TxtForeColor.EditValue = Voorgrondkleur
      TxtButtonColor.EditValue = ButtonColor
      TxtToolbarBackColor.EditValue = ToolBarColor

      BtnSelectBackcolor.EditValue = "&h" & Achtergrondkleur
      BtnSelectForecolor.EditValue = "&h" & Voorgrondkleur
      BtnSelectButtonColor.EditValue = "&h" & ButtonColor
      BtnSelectToolbarBackColor.EditValue = "&h" & ToolBarColor

      TileImage = "none"
      Tiled = False
      LastPage = 0

      ' Clears the FTP fields on the upload form so no connection details carry over to the next
      ' book.
      frmUpload.TxtFtpServer.Text = ""
      frmUpload.TxtFtpPath.Text = ""
      frmUpload.TxtFtpLogin.Text = ""
      frmUpload.TxtFtpPassword.Text = ""

      ' Page navigation is disabled because LastPage is now 0.
      BtnEerstePagina.Enabled = False
      BtnVorigePagina.Enabled = False
      BtnVolgendePagina.Enabled = False
      BtnLaatstePagina.Enabled = False

      Gallery1.Items.Clear()
      Gallery1.Refresh()

   End Sub

   ''' <summary>
   ''' Runs the modal new-book dialog and reads ClickedCancel afterwards. On cancel, the save
   ''' buttons are re-enabled only when a book tab is already showing, and nothing else changes.
   ''' </summary>
   Private Sub NewBook()
      FrmNewBook.ShowDialog()

      If ClickedCancel Then
         If XtraTabFlash.PageVisible Then
            XtraTabFlash.Focus()
            BtnSave.Enabled = True
            BtnSaveBook.Enabled = True
            BtnSaveBookAs.Enabled = True
         Else
            XtraTabFlash.PageVisible = False
         End If
         Exit Sub
      Else
         XtraTabFlash.PageVisible = True
      End If


      ' Import stays disabled while converters are stopped and folders are built, and is enabled
      ' again once PrepareDirectories has finished.
      BtnImportPDF.Enabled = False
      BtnImportImage.Enabled = False
      ClickedCancel = False
      btnRemoveToolbar.Enabled = False

      'Zorgen dat ALLE wbbpageconverter afgesloten zijn
      Dim MijnProcess As System.Diagnostics.Process
      ' Every process with this name is killed, including ones started for other books.
      For Each MijnProcess In System.Diagnostics.Process.GetProcessesByName("wbbpageconverter")
         '    Al actief
         MijnProcess.Kill()
      Next
      Converting = False

      'folders aanmaken voor paden
      PrepareDirectories(False)

      'Show the insert pages on the ribbion bar
      RibbonGroupInsert.Visible = True
      BtnImportPDF.Enabled = True
      BtnImportImage.Enabled = True

      WebBrowser1.Navigate(Application.StartupPath & "\intropage\import_PDF.html")

      If XtraTabFlash.PageVisible Then
         Me.ShowButtons()
      Else
         XtraTabFlash.PageVisible = False
      End If
      Wait(100)

      LastPage = 0
      LastUsedPageNumber = 0
      NumberOfDeletedPages = 0

      ' Generates all code for an empty book, then marks it unchanged so a new book does not
      ' prompt for saving.
      Generate_Code("ALL")
      Bookhaschanges = False

      BtnSave.Enabled = True
      BtnSaveBook.Enabled = True
      btnSaveasTemplate.Enabled = True
   End Sub

   ''' <summary>
   ''' Sets MainPath and the page, zoom, logo, print and resource paths, then creates the folders
   ''' and copies the runtime files. In template mode MainPath is the user template folder and only
   ''' the resource folder is made and filled from the current book; in book mode the gallery is
   ''' cleared, pages, zoom and print folders are made, and the shared resources plus the player
   ''' files are copied in.
   ''' </summary>
   Private Sub PrepareDirectories(ByVal SaveAsTemplate As Boolean)

      If SaveAsTemplate = False Then Gallery1.Items.Clear()

      'folders aanmaken voor paden
      If SaveAsTemplate Then
         MainPath = DataPath & "\Templates\User Templates" & "\" & TemplateName & "\"
      Else
         MainPath = BookFilePath
      End If

      Cursor = Cursors.WaitCursor

      PagePath = MainPath & PageDir
      ZoomPath = MainPath & ZoompageDir
      LogoPath = MainPath & LogoDir
      PrintPath = MainPath & PrintDir
      ' Each path is MainPath plus a folder name joined without a separator, so MainPath must end
      ' with a backslash.
      ResourcePath = MainPath & ResourceDir

      If SaveAsTemplate = False Then
         Maakdirectory(PagePath, True)
         Maakdirectory(ZoomPath, True)
         Maakdirectory(PrintPath, True)
      End If

      Maakdirectory(ResourcePath, True)

      If SaveAsTemplate Then
         ' Joins "resources" to BookFilePath directly, so BookFilePath must end with a separator.
         My.Computer.FileSystem.CopyDirectory(BookFilePath & "resources", ResourcePath, True)
      Else
         My.Computer.FileSystem.CopyDirectory(ResourceSourcePath, ResourcePath, True)
         'kopieeren intro engine
         My.Computer.FileSystem.CopyFile(ResourceSourcePath & "\webbookbinder.swf", MainPath & "\webbookbinder.swf", True)
         My.Computer.FileSystem.CopyFile(ResourceSourcePath & "\webbookbinder.exe", MainPath & "\webbookbinder.exe", True)
         My.Computer.FileSystem.CopyFile(ResourceSourcePath & "\background.swf", MainPath & "\background.swf", True)
      End If

      SaveAsTemplate = False
      Cursor = Cursors.Arrow

   End Sub

   Private Sub btnSaveasTemplate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSaveasTemplate.ItemClick
BEGIN:
      ' An empty answer, which is also what InputBox returns on Cancel, ends the command.
      TemplateName = InputBox("Insert template name", "Save as template")

      If TemplateName = "" Then
         Exit Sub
      Else
         ' Asks again until the name has no .wbt file in User Templates.
         If System.IO.File.Exists(DataPath & "\Templates\User Templates\" & TemplateName & ".wbt") Then
            'Ask for new name
            MessageBox.Show("Template " & TemplateName & " already exists, please enter a different name.", "WebbookBinder", MessageBoxButtons.OK)
            GoTo BEGIN
         End If
      End If

      Wait(200)
      Me.Focus()
      ' The capture runs before the template is saved and is given the template's base path
      ' without an extension.
      PerformCapture(DataPath & "\Templates\User Templates\" & TemplateName)
      SaveTemplate(DataPath & "\Templates\User Templates\" & TemplateName & ".wbt")

   End Sub

   ''' <summary>
   ''' Template folders must be prepared before SaveBook writes the file. If preparing fails, a
   ''' message is shown and nothing is saved.
   ''' </summary>
   Private Sub SaveTemplate(ByVal Bestandnaam As String)
      'Save as template
      Try
         PrepareDirectories(True)
      Catch ex As Exception
         MessageBox.Show("Cannot save template.")
         Exit Sub
      End Try

      'save as template
      SaveBook(System.IO.Path.GetFileName(Bestandnaam), True, False, "")

      'Re-add galleryitemgroup
      For Each myGroup As DevExpress.XtraBars.Ribbon.GalleryItemGroup In GalleryTemplates.Gallery.Groups
         ' The items of every template group are cleared before InitGalleryTemplates fills the
         ' gallery again.
         myGroup.Items.Clear()
      Next

      InitGalleryTemplates()

      'groep Save as template verwijderen:
      GalleryTemplates.Gallery.Groups.RemoveAt(GalleryTemplates.Gallery.Groups.Count - 1)
   End Sub

End Class
