Partial Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents RibbonPageGroup12 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup9 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents TxtUrlLogo As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RibbonPageSolidBackColor As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents TxtLogoUrlTarget As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TxtBackColor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryTxtBackColor As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnColor1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup15 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonGalleryBarItem1 As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents BtnSelectBackcolor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemColorEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnSelectForecolor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemForeColor As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents TxtForeColor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTxtForeColor As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BtnPickForeColor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup16 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RIChkToolbarFirstLast As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RibbonPageGroup18 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup17 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit8 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit10 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GalleryCurrentToolbar As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents RepositoryItemMRUEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents BtnNewBookFromTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnNewBook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MenuSave As DevExpress.XtraBars.PopupMenu
    Friend WithEvents PopupMenu3 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents PopupMenu4 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup2 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BtnSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnSaveBook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnSaveBookAs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnPreview As DevExpress.XtraBars.BarButtonItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.ApplicationMenu1 = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.Icons16 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Various_Button_Icons = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.BtnNewBook = New DevExpress.XtraBars.BarButtonItem
        Me.BtnNewFromTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.BtnOpen = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSave = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSaveBook = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSaveBookAs = New DevExpress.XtraBars.BarButtonItem
        Me.BtnImportPDF = New DevExpress.XtraBars.BarButtonItem
        Me.BtnImportImage = New DevExpress.XtraBars.BarButtonItem
        Me.BtnPreview = New DevExpress.XtraBars.BarButtonItem
        Me.BtnRefreshBook = New DevExpress.XtraBars.BarButtonItem
        Me.BtnImportBackground = New DevExpress.XtraBars.BarButtonItem
        Me.BtnBackStyle = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem23 = New DevExpress.XtraBars.BarButtonItem
        Me.btnUploadBook = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem
        Me.btnSaveasTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.BtnNewBookFromTemplate = New DevExpress.XtraBars.BarButtonItem
        Me.BtnRegister = New DevExpress.XtraBars.BarButtonItem
        Me.BtnAbout = New DevExpress.XtraBars.BarButtonItem
        Me.BtnHelp = New DevExpress.XtraBars.BarButtonItem
        Me.BtnExit = New DevExpress.XtraBars.BarButtonItem
        Me.BtnPageMoveForward = New DevExpress.XtraBars.BarButtonItem
        Me.BtnPageMoveBack = New DevExpress.XtraBars.BarButtonItem
        Me.BtnPageToFront = New DevExpress.XtraBars.BarButtonItem
        Me.BtnPageToBack = New DevExpress.XtraBars.BarButtonItem
        Me.BtnPageDelete = New DevExpress.XtraBars.BarButtonItem
        Me.LblPageTitle = New DevExpress.XtraBars.BarStaticItem
        Me.TxtPageTitle = New DevExpress.XtraBars.BarEditItem
        Me.BtnPageTearOff = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSelectBackcolor = New DevExpress.XtraBars.BarEditItem
        Me.TxtBackColor = New DevExpress.XtraBars.BarEditItem
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSelectForecolor = New DevExpress.XtraBars.BarEditItem
        Me.TxtForeColor = New DevExpress.XtraBars.BarEditItem
        Me.BtnPickForeColor = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSelectButtonColor = New DevExpress.XtraBars.BarEditItem
        Me.TxtButtonColor = New DevExpress.XtraBars.BarEditItem
        Me.BtnPickButtonColor = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSelectToolbarBackColor = New DevExpress.XtraBars.BarEditItem
        Me.TxtToolbarBackColor = New DevExpress.XtraBars.BarEditItem
        Me.BtnPickToolbarBackColor = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSelectTooltipColor = New DevExpress.XtraBars.BarEditItem
        Me.TxtTooltipColor = New DevExpress.XtraBars.BarEditItem
        Me.BtnPickTooltipColor = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSelectIndexBackcolor = New DevExpress.XtraBars.BarEditItem
        Me.TxtIndexBackColor = New DevExpress.XtraBars.BarEditItem
        Me.BtnPickIndexBackColor = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSwapColors = New DevExpress.XtraBars.BarButtonItem
        Me.BtnColorScheme = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSaveColorScheme = New DevExpress.XtraBars.BarButtonItem
        Me.BtnCheckTiledBack = New DevExpress.XtraBars.BarButtonItem
        Me.BtnCheckImageBack = New DevExpress.XtraBars.BarButtonItem
        Me.BtnCheckAnimatedBack = New DevExpress.XtraBars.BarButtonItem
        Me.BtnGradients = New DevExpress.XtraBars.BarButtonItem
        Me.BtnPickLogo = New DevExpress.XtraBars.BarButtonItem
        Me.ChkHideLogo = New DevExpress.XtraBars.BarCheckItem
        Me.BtnLogoPosition = New DevExpress.XtraBars.BarButtonItem
        Me.TxtLogoXOffset = New DevExpress.XtraBars.BarEditItem
        Me.TxtLogoYOffset = New DevExpress.XtraBars.BarEditItem
        Me.TxtUrlLogo = New DevExpress.XtraBars.BarEditItem
        Me.TxtLogoUrlTarget = New DevExpress.XtraBars.BarEditItem
        Me.GalleryCurrentToolbar = New DevExpress.XtraBars.RibbonGalleryBarItem
        Me.btnRemoveToolbar = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarAbove = New DevExpress.XtraBars.BarCheckItem
        Me.ChkToolbarBellow = New DevExpress.XtraBars.BarCheckItem
        Me.SliderToolbarAlpha = New DevExpress.XtraBars.BarEditItem
        Me.chkSelectAll = New DevExpress.XtraBars.BarCheckItem
        Me.ChkToolbarFirstLast = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarNextPrevious = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarNumbers = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarZoom = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarPrint = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarPDF = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarIndex = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarToc = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarAutoflip = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarFullScreen = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarSound = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarFirstLast_copy = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarNextPrevious_copy = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarZoom_copy = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarPrint_copy = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem
        Me.BtnSelectLanguage = New DevExpress.XtraBars.BarButtonItem
        Me.BtnEditLanguage = New DevExpress.XtraBars.BarButtonItem
        Me.ChkToolbarTooltips = New DevExpress.XtraBars.BarEditItem
        Me.BtnTooltipAlpha = New DevExpress.XtraBars.BarButtonItem
        Me.SliderTooltipAlpha = New DevExpress.XtraBars.BarEditItem
        Me.BtnLanguage = New DevExpress.XtraBars.BarCheckItem
        Me.TxtMaxZoomLevel = New DevExpress.XtraBars.BarEditItem
        Me.TxtInitZoomPercentage = New DevExpress.XtraBars.BarEditItem
        Me.ChkZoomOnPageClick = New DevExpress.XtraBars.BarCheckItem
        Me.ChkZoomPanButtons = New DevExpress.XtraBars.BarEditItem
        Me.TxtControlBoxMargin = New DevExpress.XtraBars.BarEditItem
        Me.GalleryZoomBoxPosition = New DevExpress.XtraBars.RibbonGalleryBarItem
        Me.ChkCenterSinglePage = New DevExpress.XtraBars.BarCheckItem
        Me.ChkHardCover = New DevExpress.XtraBars.BarCheckItem
        Me.ChkGlossyPages = New DevExpress.XtraBars.BarCheckItem
        Me.ChkEmboss = New DevExpress.XtraBars.BarCheckItem
        Me.ChkPageBorder = New DevExpress.XtraBars.BarCheckItem
        Me.ChkWireBinding = New DevExpress.XtraBars.BarCheckItem
        Me.ChkRightToLeft = New DevExpress.XtraBars.BarCheckItem
        Me.ChkScalable = New DevExpress.XtraBars.BarCheckItem
        Me.ChkStartAutoFlip = New DevExpress.XtraBars.BarCheckItem
        Me.BarAutoFlipInterval = New DevExpress.XtraBars.BarEditItem
        Me.ChkRepeatAutoflip = New DevExpress.XtraBars.BarEditItem
        Me.ChkOversized = New DevExpress.XtraBars.BarCheckItem
        Me.TxtOversizedTop = New DevExpress.XtraBars.BarEditItem
        Me.TxtOversizedSide = New DevExpress.XtraBars.BarEditItem
        Me.BtnSoundEnable = New DevExpress.XtraBars.BarCheckItem
        Me.BtnFontDropDown = New DevExpress.XtraBars.BarButtonItem
        Me.RGBiFont = New DevExpress.XtraBars.RibbonGalleryBarItem
        Me.TxtFontSize = New DevExpress.XtraBars.BarEditItem
        Me.BtnApplicationSkin = New DevExpress.XtraBars.BarButtonItem
        Me.BtnGetToolBarFromWebsite = New DevExpress.XtraBars.BarButtonItem
        Me.LblStatusAantalpaginas = New DevExpress.XtraBars.BarStaticItem
        Me.TxtStatusAantalPaginas = New DevExpress.XtraBars.BarStaticItem
        Me.TxtStatusCurrentOpenBook = New DevExpress.XtraBars.BarStaticItem
        Me.ConverterProgressBar = New DevExpress.XtraBars.BarEditItem
        Me.MenuNew = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.MenuSave = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.MenuLanguage = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.GalleryTemplates = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryColorScheme = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryTiles = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryImageBack = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryAnimated = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryGradients = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.LogoPositions = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.gddFont = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GallerySkins = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemBackcolor = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryTxtBackColor = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemForeColor = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryItemTxtForeColor = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemColorEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryItemTxtButtonColor = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemToolbarBackColor = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryItemTxtToolbarBackColor = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemColorEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryItemTxtTooltipColor = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemColorEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepositoryItemTextEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemLogoX = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.RepositoryItemLogoY = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemTrackBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
        Me.Rep_ChkToolbarTooltips = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemZoomTrackBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
        Me.RepositoryItemTrackBar3 = New DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
        Me.Rep_TxtInitZoomPercentage = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.Rep_ChkZoomPanButtons = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.Rep_TxtControlBoxMargin = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.Rep_BarAutoFlipInterval = New DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
        Me.Rep_ChkRepeatAutoflip = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.Rep_TxtOversizedTop = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.Rep_OversizedSide = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.RibbonPageBegin = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonGroupInsert = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonGroupPreview = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbongroupUpload = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup13 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPagePageSettings = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroupPositionPage = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroupDeletePage = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroupTOC = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroupPageEffects = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageColors = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageSolidBackColor = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroupForeColor = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageButtonColor = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageToolBarBackColor = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPGTooltipcolor = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup24 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup28 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageBackGround = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageTiledBack = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGradient = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup14 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageLogo = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup12 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup9 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageToolbar = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup7 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup35 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup33 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageTooltips = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup34 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.PageGroupShowTooltips = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageZoom = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup39 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup40 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup41 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageExtra = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup19 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup20 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup37 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup38 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup27 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup23 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup36 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageTools = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroupTools = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup22 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.MenuMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.pccAppMenu = New DevExpress.XtraBars.PopupControlContainer
        Me.pcAppMenuFileLabels = New DevExpress.XtraEditors.PanelControl
        Me.labelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPageThumbs = New DevExpress.XtraTab.XtraTabPage
        Me.Gallery1 = New Elegant.Ui.Gallery
        Me.ZoomTrackBarControl1 = New DevExpress.XtraEditors.ZoomTrackBarControl
        Me.XtraTabControl = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabWebbrowser = New DevExpress.XtraTab.XtraTabPage
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.XtraTabFlash = New DevExpress.XtraTab.XtraTabPage
        Me.XtraTabPageMonitor = New DevExpress.XtraTab.XtraTabPage
        Me.Monitor = New System.Windows.Forms.Panel
        Me.PnlAchtergrondKleur = New System.Windows.Forms.Panel
        Me.WebBrowser = New System.Windows.Forms.WebBrowser
        Me.PnlPageNumbers = New System.Windows.Forms.Panel
        Me.FlashButtonBar = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.PictLogo = New System.Windows.Forms.PictureBox
        Me.PnlKnoppen = New System.Windows.Forms.Panel
        Me.BtnEerstePagina = New System.Windows.Forms.Button
        Me.BtnVorigePagina = New System.Windows.Forms.Button
        Me.BtnVolgendePagina = New System.Windows.Forms.Button
        Me.BtnLaatstePagina = New System.Windows.Forms.Button
        Me.LblMonitorMerk = New System.Windows.Forms.Label
        Me.LblResolutie = New System.Windows.Forms.Label
        Me.XtraTabSettings = New DevExpress.XtraTab.XtraTabPage
        Me.TxtLogo = New System.Windows.Forms.TextBox
        Me.TxtPDFFile = New System.Windows.Forms.TextBox
        Me.ChkBuildHelp = New System.Windows.Forms.CheckBox
        Me.ChKArrows = New System.Windows.Forms.CheckBox
        Me.ImageViewer = New AxSCRIBBLELib.AxImageViewer
        Me.XtraTabLanguage = New DevExpress.XtraTab.XtraTabPage
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl
        Me.LblCurrentTooltipLanguage = New System.Windows.Forms.Label
        Me.BtnSelectLanguageToEdit = New DevExpress.XtraEditors.DropDownButton
        Me.BtnUpdateLanguage = New DevExpress.XtraEditors.SimpleButton
        Me.BtnSaveLanguageAs = New DevExpress.XtraEditors.SimpleButton
        Me.btnDeleteLang = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.TxtTableOfContentsCaption = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarPageText = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarToc_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarFullScreen_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarSound_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarFirst_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarLast_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarPrevious_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarNext_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarPrintLeft_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarPrintRight_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarZoomLeft_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarZoomRight_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarAutoPlayStart_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarAutoPlayStop_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarPDF_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl
        Me.TxtToolbarIndex_Tooltip = New DevExpress.XtraEditors.TextEdit
        Me.LblAlternativeHelp = New System.Windows.Forms.Label
        Me.txtAlternativeText = New System.Windows.Forms.TextBox
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.FontDialog = New System.Windows.Forms.FontDialog
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Me.ScreenSaverTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Converter_Timer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ApplicationMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryColorScheme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryTiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryImageBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryAnimated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryGradients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPositions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gddFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GallerySkins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pccAppMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcAppMenuFileLabels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlashButtonBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuMain.SuspendLayout()
        Me.pccAppMenu.SuspendLayout()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPageThumbs.SuspendLayout()
        Me.XtraTabControl.SuspendLayout()
        Me.XtraTabWebbrowser.SuspendLayout()
        Me.XtraTabPageMonitor.SuspendLayout()
        Me.Monitor.SuspendLayout()
        Me.PnlAchtergrondKleur.SuspendLayout()
        Me.PnlKnoppen.SuspendLayout()
        Me.XtraTabSettings.SuspendLayout()
        Me.XtraTabLanguage.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.ApplicationMenu1
        Me.RibbonControl.Images = Me.Icons16
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BtnNewBook, Me.BtnNewFromTemplate, Me.BtnOpen, Me.BtnSave, Me.BtnSaveBook, Me.BtnSaveBookAs, Me.BtnImportPDF, Me.BtnImportImage, Me.BtnPreview, Me.btnUploadBook, Me.BarButtonItem11, Me.btnSaveasTemplate, Me.BtnNewBookFromTemplate, Me.BtnRegister, Me.BtnAbout, Me.BtnHelp, Me.BtnExit, Me.BtnPageMoveForward, Me.BtnPageMoveBack, Me.BtnPageToFront, Me.BtnPageToBack, Me.BtnPageDelete, Me.LblPageTitle, Me.TxtPageTitle, Me.BtnPageTearOff, Me.BtnSelectBackcolor, Me.TxtBackColor, Me.BarButtonItem8, Me.BtnSelectForecolor, Me.TxtForeColor, Me.BtnPickForeColor, Me.BtnSelectButtonColor, Me.TxtButtonColor, Me.BtnPickButtonColor, Me.BtnSelectToolbarBackColor, Me.TxtToolbarBackColor, Me.BtnPickToolbarBackColor, Me.BtnSelectTooltipColor, Me.TxtTooltipColor, Me.BtnPickTooltipColor, Me.BtnSelectIndexBackcolor, Me.TxtIndexBackColor, Me.BtnPickIndexBackColor, Me.BtnSwapColors, Me.BtnColorScheme, Me.BtnSaveColorScheme, Me.BtnCheckTiledBack, Me.BtnCheckImageBack, Me.BtnCheckAnimatedBack, Me.BtnGradients, Me.BtnPickLogo, Me.ChkHideLogo, Me.BtnLogoPosition, Me.TxtLogoXOffset, Me.TxtLogoYOffset, Me.TxtUrlLogo, Me.TxtLogoUrlTarget, Me.GalleryCurrentToolbar, Me.btnRemoveToolbar, Me.ChkToolbarAbove, Me.ChkToolbarBellow, Me.SliderToolbarAlpha, Me.chkSelectAll, Me.ChkToolbarFirstLast, Me.ChkToolbarNextPrevious, Me.ChkToolbarNumbers, Me.ChkToolbarZoom, Me.ChkToolbarPrint, Me.ChkToolbarPDF, Me.ChkToolbarIndex, Me.ChkToolbarToc, Me.ChkToolbarAutoflip, Me.ChkToolbarFullScreen, Me.ChkToolbarSound, Me.ChkToolbarFirstLast_copy, Me.ChkToolbarNextPrevious_copy, Me.ChkToolbarZoom_copy, Me.ChkToolbarPrint_copy, Me.BarButtonItem14, Me.BtnSelectLanguage, Me.BtnEditLanguage, Me.ChkToolbarTooltips, Me.BtnTooltipAlpha, Me.SliderTooltipAlpha, Me.BtnLanguage, Me.TxtMaxZoomLevel, Me.TxtInitZoomPercentage, Me.ChkZoomOnPageClick, Me.ChkZoomPanButtons, Me.TxtControlBoxMargin, Me.GalleryZoomBoxPosition, Me.ChkCenterSinglePage, Me.ChkHardCover, Me.ChkGlossyPages, Me.ChkEmboss, Me.ChkPageBorder, Me.ChkWireBinding, Me.ChkRightToLeft, Me.ChkScalable, Me.ChkStartAutoFlip, Me.BarAutoFlipInterval, Me.ChkRepeatAutoflip, Me.ChkOversized, Me.TxtOversizedTop, Me.TxtOversizedSide, Me.BtnSoundEnable, Me.BtnFontDropDown, Me.RGBiFont, Me.TxtFontSize, Me.BtnApplicationSkin, Me.BtnGetToolBarFromWebsite, Me.LblStatusAantalpaginas, Me.TxtStatusAantalPaginas, Me.TxtStatusCurrentOpenBook, Me.ConverterProgressBar})
        Me.RibbonControl.LargeImages = Me.Icons16
        Me.RibbonControl.Location = New System.Drawing.Point(0, 24)
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageBegin, Me.RibbonPagePageSettings, Me.RibbonPageColors, Me.RibbonPageBackGround, Me.RibbonPageLogo, Me.RibbonPageToolbar, Me.RibbonPageTooltips, Me.RibbonPageZoom, Me.RibbonPageExtra, Me.RibbonPageTools})
        Me.RibbonControl.Size = New System.Drawing.Size(1200, 118)
        '
        'ApplicationMenu1
        '
        Me.ApplicationMenu1.ItemLinks.Add(Me.BtnNewBook)
        Me.ApplicationMenu1.ItemLinks.Add(Me.BtnOpen)
        Me.ApplicationMenu1.ItemLinks.Add(Me.BtnSave)
        Me.ApplicationMenu1.ItemLinks.Add(Me.BtnSaveBookAs)
        Me.ApplicationMenu1.ItemLinks.Add(Me.BtnExit, True)
        Me.ApplicationMenu1.Name = "ApplicationMenu1"
        Me.ApplicationMenu1.Ribbon = Me.RibbonControl
        Me.ApplicationMenu1.RightPaneControlContainer = Me.pccAppMenu
        Me.ApplicationMenu1.RightPaneWidth = 240
        Me.ApplicationMenu1.ShowRightPane = True
        '
        'Icons16
        '
        For i As Integer = 0 To 39
            Me.Icons16.Images.Add(DrawIcon(If(i = 35 Or i = 38, "On", If(i = 36 Or i = 39, "Off", ""))))
        Next
        '
        'Various_Button_Icons
        '
        Me.Various_Button_Icons.Images.Add(DrawIcon("Pin"))
        Me.Various_Button_Icons.Images.Add(DrawIcon(""))
        '
        'Ribbon items
        '
        Me.BtnNewBook.Caption = "New"
        Me.BtnNewBook.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnNewBook.DropDownControl = Me.MenuNew
        Me.BtnNewBook.Id = 0
        Me.BtnNewBook.Name = "BtnNewBook"
        Me.BtnNewFromTemplate.Caption = "New from template"
        Me.BtnNewFromTemplate.Id = 1
        Me.BtnNewFromTemplate.Name = "BtnNewFromTemplate"
        Me.BtnOpen.Caption = "Open"
        Me.BtnOpen.Id = 2
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnSave.Caption = "Save"
        Me.BtnSave.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnSave.DropDownControl = Me.MenuSave
        Me.BtnSave.Id = 3
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSaveBook.Caption = "Save book"
        Me.BtnSaveBook.Id = 4
        Me.BtnSaveBook.Name = "BtnSaveBook"
        Me.BtnSaveBookAs.Caption = "Save as"
        Me.BtnSaveBookAs.Id = 5
        Me.BtnSaveBookAs.Name = "BtnSaveBookAs"
        Me.BtnImportPDF.Caption = "PDF"
        Me.BtnImportPDF.Id = 6
        Me.BtnImportPDF.Name = "BtnImportPDF"
        Me.BtnImportImage.Caption = "Images"
        Me.BtnImportImage.Id = 7
        Me.BtnImportImage.Name = "BtnImportImage"
        Me.BtnPreview.Caption = "Preview"
        Me.BtnPreview.Id = 8
        Me.BtnPreview.Name = "BtnPreview"
        Me.btnUploadBook.Caption = "Upload"
        Me.btnUploadBook.Id = 9
        Me.btnUploadBook.Name = "btnUploadBook"
        Me.BarButtonItem11.Caption = "Templates"
        Me.BarButtonItem11.ActAsDropDown = True
        Me.BarButtonItem11.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItem11.DropDownControl = Me.GalleryTemplates
        Me.BarButtonItem11.Id = 10
        Me.BarButtonItem11.Name = "BarButtonItem11"
        Me.btnSaveasTemplate.Caption = "Save as template"
        Me.btnSaveasTemplate.Id = 11
        Me.btnSaveasTemplate.Name = "btnSaveasTemplate"
        Me.BtnNewBookFromTemplate.Caption = "Rebuild book"
        Me.BtnNewBookFromTemplate.Id = 12
        Me.BtnNewBookFromTemplate.Name = "BtnNewBookFromTemplate"
        Me.BtnRegister.Caption = "Register"
        Me.BtnRegister.Id = 13
        Me.BtnRegister.Name = "BtnRegister"
        Me.BtnAbout.Caption = "About"
        Me.BtnAbout.Id = 14
        Me.BtnAbout.Name = "BtnAbout"
        Me.BtnHelp.Caption = "Help"
        Me.BtnHelp.Id = 15
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnExit.Caption = "Exit"
        Me.BtnExit.Id = 16
        Me.BtnExit.Name = "BtnExit"
        Me.BtnPageMoveForward.Caption = "Move forward"
        Me.BtnPageMoveForward.Id = 17
        Me.BtnPageMoveForward.Name = "BtnPageMoveForward"
        Me.BtnPageMoveBack.Caption = "Move back"
        Me.BtnPageMoveBack.Id = 18
        Me.BtnPageMoveBack.Name = "BtnPageMoveBack"
        Me.BtnPageToFront.Caption = "To front"
        Me.BtnPageToFront.Id = 19
        Me.BtnPageToFront.Name = "BtnPageToFront"
        Me.BtnPageToBack.Caption = "To back"
        Me.BtnPageToBack.Id = 20
        Me.BtnPageToBack.Name = "BtnPageToBack"
        Me.BtnPageDelete.Caption = "Delete page"
        Me.BtnPageDelete.Id = 21
        Me.BtnPageDelete.Name = "BtnPageDelete"
        Me.LblPageTitle.Caption = "Page title"
        Me.LblPageTitle.Id = 22
        Me.LblPageTitle.Name = "LblPageTitle"
        Me.TxtPageTitle.Caption = ""
        Me.TxtPageTitle.Edit = Me.RepositoryItemTextEdit4
        Me.TxtPageTitle.Width = 200
        Me.TxtPageTitle.Id = 23
        Me.TxtPageTitle.Name = "TxtPageTitle"
        Me.BtnPageTearOff.Caption = "Tear off"
        Me.BtnPageTearOff.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BtnPageTearOff.Id = 24
        Me.BtnPageTearOff.Name = "BtnPageTearOff"
        Me.BtnSelectBackcolor.Caption = "Color"
        Me.BtnSelectBackcolor.Edit = Me.RepositoryItemBackcolor
        Me.BtnSelectBackcolor.Id = 25
        Me.BtnSelectBackcolor.Name = "BtnSelectBackcolor"
        Me.TxtBackColor.Caption = "Hex"
        Me.TxtBackColor.Edit = Me.RepositoryTxtBackColor
        Me.TxtBackColor.Id = 26
        Me.TxtBackColor.Name = "TxtBackColor"
        Me.BarButtonItem8.Caption = "Pick"
        Me.BarButtonItem8.Id = 27
        Me.BarButtonItem8.Name = "BarButtonItem8"
        Me.BtnSelectForecolor.Caption = "Color"
        Me.BtnSelectForecolor.Edit = Me.RepositoryItemForeColor
        Me.BtnSelectForecolor.Id = 28
        Me.BtnSelectForecolor.Name = "BtnSelectForecolor"
        Me.TxtForeColor.Caption = "Hex"
        Me.TxtForeColor.Edit = Me.RepositoryItemTxtForeColor
        Me.TxtForeColor.Id = 29
        Me.TxtForeColor.Name = "TxtForeColor"
        Me.BtnPickForeColor.Caption = "Pick"
        Me.BtnPickForeColor.Id = 30
        Me.BtnPickForeColor.Name = "BtnPickForeColor"
        Me.BtnSelectButtonColor.Caption = "Color"
        Me.BtnSelectButtonColor.Edit = Me.RepositoryItemColorEdit4
        Me.BtnSelectButtonColor.Id = 31
        Me.BtnSelectButtonColor.Name = "BtnSelectButtonColor"
        Me.TxtButtonColor.Caption = "Hex"
        Me.TxtButtonColor.Edit = Me.RepositoryItemTxtButtonColor
        Me.TxtButtonColor.Id = 32
        Me.TxtButtonColor.Name = "TxtButtonColor"
        Me.BtnPickButtonColor.Caption = "Pick"
        Me.BtnPickButtonColor.Id = 33
        Me.BtnPickButtonColor.Name = "BtnPickButtonColor"
        Me.BtnSelectToolbarBackColor.Caption = "Color"
        Me.BtnSelectToolbarBackColor.Edit = Me.RepositoryItemToolbarBackColor
        Me.BtnSelectToolbarBackColor.Id = 34
        Me.BtnSelectToolbarBackColor.Name = "BtnSelectToolbarBackColor"
        Me.TxtToolbarBackColor.Caption = "Hex"
        Me.TxtToolbarBackColor.Edit = Me.RepositoryItemTxtToolbarBackColor
        Me.TxtToolbarBackColor.Id = 35
        Me.TxtToolbarBackColor.Name = "TxtToolbarBackColor"
        Me.BtnPickToolbarBackColor.Caption = "Pick"
        Me.BtnPickToolbarBackColor.Id = 36
        Me.BtnPickToolbarBackColor.Name = "BtnPickToolbarBackColor"
        Me.BtnSelectTooltipColor.Caption = "Color"
        Me.BtnSelectTooltipColor.Edit = Me.RepositoryItemColorEdit5
        Me.BtnSelectTooltipColor.Id = 37
        Me.BtnSelectTooltipColor.Name = "BtnSelectTooltipColor"
        Me.TxtTooltipColor.Caption = "Hex"
        Me.TxtTooltipColor.Edit = Me.RepositoryItemTxtTooltipColor
        Me.TxtTooltipColor.Id = 38
        Me.TxtTooltipColor.Name = "TxtTooltipColor"
        Me.BtnPickTooltipColor.Caption = "Pick"
        Me.BtnPickTooltipColor.Id = 39
        Me.BtnPickTooltipColor.Name = "BtnPickTooltipColor"
        Me.BtnSelectIndexBackcolor.Caption = "Color"
        Me.BtnSelectIndexBackcolor.Edit = Me.RepositoryItemColorEdit6
        Me.BtnSelectIndexBackcolor.Id = 40
        Me.BtnSelectIndexBackcolor.Name = "BtnSelectIndexBackcolor"
        Me.TxtIndexBackColor.Caption = "Hex"
        Me.TxtIndexBackColor.Edit = Me.RepositoryItemTextEdit6
        Me.TxtIndexBackColor.Id = 41
        Me.TxtIndexBackColor.Name = "TxtIndexBackColor"
        Me.BtnPickIndexBackColor.Caption = "Pick"
        Me.BtnPickIndexBackColor.Id = 42
        Me.BtnPickIndexBackColor.Name = "BtnPickIndexBackColor"
        Me.BtnSwapColors.Caption = "Swap colors"
        Me.BtnSwapColors.Id = 43
        Me.BtnSwapColors.Name = "BtnSwapColors"
        Me.BtnColorScheme.Caption = "Color schemes"
        Me.BtnColorScheme.ActAsDropDown = True
        Me.BtnColorScheme.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnColorScheme.DropDownControl = Me.GalleryColorScheme
        Me.BtnColorScheme.Id = 44
        Me.BtnColorScheme.Name = "BtnColorScheme"
        Me.BtnSaveColorScheme.Caption = "Save scheme"
        Me.BtnSaveColorScheme.Id = 45
        Me.BtnSaveColorScheme.Name = "BtnSaveColorScheme"
        Me.BtnCheckTiledBack.Caption = "Tiles"
        Me.BtnCheckTiledBack.ActAsDropDown = True
        Me.BtnCheckTiledBack.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnCheckTiledBack.DropDownControl = Me.GalleryTiles
        Me.BtnCheckTiledBack.Id = 46
        Me.BtnCheckTiledBack.Name = "BtnCheckTiledBack"
        Me.BtnCheckImageBack.Caption = "Pictures"
        Me.BtnCheckImageBack.ActAsDropDown = True
        Me.BtnCheckImageBack.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnCheckImageBack.DropDownControl = Me.GalleryImageBack
        Me.BtnCheckImageBack.Id = 47
        Me.BtnCheckImageBack.Name = "BtnCheckImageBack"
        Me.BtnCheckAnimatedBack.Caption = "Animated"
        Me.BtnCheckAnimatedBack.ActAsDropDown = True
        Me.BtnCheckAnimatedBack.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnCheckAnimatedBack.DropDownControl = Me.GalleryAnimated
        Me.BtnCheckAnimatedBack.Id = 48
        Me.BtnCheckAnimatedBack.Name = "BtnCheckAnimatedBack"
        Me.BtnGradients.Caption = "Gradients"
        Me.BtnGradients.ActAsDropDown = True
        Me.BtnGradients.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnGradients.DropDownControl = Me.GalleryGradients
        Me.BtnGradients.Id = 49
        Me.BtnGradients.Name = "BtnGradients"
        Me.BtnPickLogo.Caption = "Pick logo"
        Me.BtnPickLogo.Id = 50
        Me.BtnPickLogo.Name = "BtnPickLogo"
        Me.ChkHideLogo.Caption = "Hide logo"
        Me.ChkHideLogo.Id = 51
        Me.ChkHideLogo.Name = "ChkHideLogo"
        Me.BtnLogoPosition.Caption = "Position"
        Me.BtnLogoPosition.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnLogoPosition.DropDownControl = Me.LogoPositions
        Me.BtnLogoPosition.Id = 52
        Me.BtnLogoPosition.Name = "BtnLogoPosition"
        Me.TxtLogoXOffset.Caption = "X offset"
        Me.TxtLogoXOffset.Edit = Me.RepositoryItemLogoX
        Me.TxtLogoXOffset.Id = 53
        Me.TxtLogoXOffset.Name = "TxtLogoXOffset"
        Me.TxtLogoYOffset.Caption = "Y offset"
        Me.TxtLogoYOffset.Edit = Me.RepositoryItemLogoY
        Me.TxtLogoYOffset.Id = 54
        Me.TxtLogoYOffset.Name = "TxtLogoYOffset"
        Me.TxtUrlLogo.Caption = "URL"
        Me.TxtUrlLogo.Edit = Me.RepositoryItemTextEdit2
        Me.TxtUrlLogo.Width = 200
        Me.TxtUrlLogo.Id = 55
        Me.TxtUrlLogo.Name = "TxtUrlLogo"
        Me.TxtLogoUrlTarget.Caption = "Target"
        Me.TxtLogoUrlTarget.Edit = Me.RepositoryItemComboBox1
        Me.TxtLogoUrlTarget.Id = 56
        Me.TxtLogoUrlTarget.Name = "TxtLogoUrlTarget"
        Me.GalleryCurrentToolbar.Caption = "Toolbars"
        Me.GalleryCurrentToolbar.Id = 57
        Me.GalleryCurrentToolbar.Name = "GalleryCurrentToolbar"
        Me.btnRemoveToolbar.Caption = "Remove toolbar"
        Me.btnRemoveToolbar.Id = 58
        Me.btnRemoveToolbar.Name = "btnRemoveToolbar"
        Me.ChkToolbarAbove.Caption = "Above"
        Me.ChkToolbarAbove.GroupIndex = 1
        Me.ChkToolbarAbove.Id = 59
        Me.ChkToolbarAbove.Name = "ChkToolbarAbove"
        Me.ChkToolbarBellow.Caption = "Below"
        Me.ChkToolbarBellow.GroupIndex = 1
        Me.ChkToolbarBellow.Id = 60
        Me.ChkToolbarBellow.Name = "ChkToolbarBellow"
        Me.SliderToolbarAlpha.Caption = "Opacity"
        Me.SliderToolbarAlpha.Edit = Me.RepositoryItemTrackBar2
        Me.SliderToolbarAlpha.Id = 61
        Me.SliderToolbarAlpha.Name = "SliderToolbarAlpha"
        Me.chkSelectAll.Caption = "All"
        Me.chkSelectAll.Id = 62
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.ChkToolbarFirstLast.Caption = "First/last"
        Me.ChkToolbarFirstLast.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarFirstLast.Id = 63
        Me.ChkToolbarFirstLast.Name = "ChkToolbarFirstLast"
        Me.ChkToolbarNextPrevious.Caption = "Next/previous"
        Me.ChkToolbarNextPrevious.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarNextPrevious.Id = 64
        Me.ChkToolbarNextPrevious.Name = "ChkToolbarNextPrevious"
        Me.ChkToolbarNumbers.Caption = "Page numbers"
        Me.ChkToolbarNumbers.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarNumbers.Id = 65
        Me.ChkToolbarNumbers.Name = "ChkToolbarNumbers"
        Me.ChkToolbarZoom.Caption = "Zoom"
        Me.ChkToolbarZoom.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarZoom.Id = 66
        Me.ChkToolbarZoom.Name = "ChkToolbarZoom"
        Me.ChkToolbarPrint.Caption = "Print"
        Me.ChkToolbarPrint.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarPrint.Id = 67
        Me.ChkToolbarPrint.Name = "ChkToolbarPrint"
        Me.ChkToolbarPDF.Caption = "PDF"
        Me.ChkToolbarPDF.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarPDF.Id = 68
        Me.ChkToolbarPDF.Name = "ChkToolbarPDF"
        Me.ChkToolbarIndex.Caption = "Index"
        Me.ChkToolbarIndex.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarIndex.Id = 69
        Me.ChkToolbarIndex.Name = "ChkToolbarIndex"
        Me.ChkToolbarToc.Caption = "Help"
        Me.ChkToolbarToc.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarToc.Id = 70
        Me.ChkToolbarToc.Name = "ChkToolbarToc"
        Me.ChkToolbarAutoflip.Caption = "Autoflip"
        Me.ChkToolbarAutoflip.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarAutoflip.Id = 71
        Me.ChkToolbarAutoflip.Name = "ChkToolbarAutoflip"
        Me.ChkToolbarFullScreen.Caption = "Full screen"
        Me.ChkToolbarFullScreen.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarFullScreen.Id = 72
        Me.ChkToolbarFullScreen.Name = "ChkToolbarFullScreen"
        Me.ChkToolbarSound.Caption = "Sound"
        Me.ChkToolbarSound.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarSound.Id = 73
        Me.ChkToolbarSound.Name = "ChkToolbarSound"
        Me.ChkToolbarFirstLast_copy.Caption = "First/last"
        Me.ChkToolbarFirstLast_copy.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarFirstLast_copy.Id = 74
        Me.ChkToolbarFirstLast_copy.Name = "ChkToolbarFirstLast_copy"
        Me.ChkToolbarNextPrevious_copy.Caption = "Next/previous"
        Me.ChkToolbarNextPrevious_copy.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarNextPrevious_copy.Id = 75
        Me.ChkToolbarNextPrevious_copy.Name = "ChkToolbarNextPrevious_copy"
        Me.ChkToolbarZoom_copy.Caption = "Zoom"
        Me.ChkToolbarZoom_copy.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarZoom_copy.Id = 76
        Me.ChkToolbarZoom_copy.Name = "ChkToolbarZoom_copy"
        Me.ChkToolbarPrint_copy.Caption = "Print"
        Me.ChkToolbarPrint_copy.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.ChkToolbarPrint_copy.Id = 77
        Me.ChkToolbarPrint_copy.Name = "ChkToolbarPrint_copy"
        Me.BarButtonItem14.Caption = "Print"
        Me.BarButtonItem14.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButtonItem14.Id = 78
        Me.BarButtonItem14.Name = "BarButtonItem14"
        Me.BtnSelectLanguage.Caption = "Language"
        Me.BtnSelectLanguage.ActAsDropDown = True
        Me.BtnSelectLanguage.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnSelectLanguage.DropDownControl = Me.MenuLanguage
        Me.BtnSelectLanguage.Id = 79
        Me.BtnSelectLanguage.Name = "BtnSelectLanguage"
        Me.BtnEditLanguage.Caption = "Edit texts"
        Me.BtnEditLanguage.Id = 80
        Me.BtnEditLanguage.Name = "BtnEditLanguage"
        Me.ChkToolbarTooltips.Caption = "Show tooltips"
        Me.ChkToolbarTooltips.Edit = Me.Rep_ChkToolbarTooltips
        Me.ChkToolbarTooltips.Id = 81
        Me.ChkToolbarTooltips.Name = "ChkToolbarTooltips"
        Me.BtnTooltipAlpha.Caption = "Opacity"
        Me.BtnTooltipAlpha.Id = 82
        Me.BtnTooltipAlpha.Name = "BtnTooltipAlpha"
        Me.SliderTooltipAlpha.Caption = ""
        Me.SliderTooltipAlpha.Edit = Me.RepositoryItemZoomTrackBar2
        Me.SliderTooltipAlpha.Id = 83
        Me.SliderTooltipAlpha.Name = "SliderTooltipAlpha"
        Me.BtnLanguage.Caption = "Language"
        Me.BtnLanguage.Id = 84
        Me.BtnLanguage.Name = "BtnLanguage"
        Me.TxtMaxZoomLevel.Caption = "Maximum"
        Me.TxtMaxZoomLevel.Edit = Me.RepositoryItemTrackBar3
        Me.TxtMaxZoomLevel.Id = 85
        Me.TxtMaxZoomLevel.Name = "TxtMaxZoomLevel"
        Me.TxtInitZoomPercentage.Caption = "Initial"
        Me.TxtInitZoomPercentage.Edit = Me.Rep_TxtInitZoomPercentage
        Me.TxtInitZoomPercentage.Id = 86
        Me.TxtInitZoomPercentage.Name = "TxtInitZoomPercentage"
        Me.ChkZoomOnPageClick.Caption = "Zoom on click"
        Me.ChkZoomOnPageClick.Id = 87
        Me.ChkZoomOnPageClick.Name = "ChkZoomOnPageClick"
        Me.ChkZoomPanButtons.Caption = "Pan buttons"
        Me.ChkZoomPanButtons.Edit = Me.Rep_ChkZoomPanButtons
        Me.ChkZoomPanButtons.EditValue = True
        Me.ChkZoomPanButtons.Id = 88
        Me.ChkZoomPanButtons.Name = "ChkZoomPanButtons"
        Me.TxtControlBoxMargin.Caption = "Margin"
        Me.TxtControlBoxMargin.Edit = Me.Rep_TxtControlBoxMargin
        Me.TxtControlBoxMargin.Id = 89
        Me.TxtControlBoxMargin.Name = "TxtControlBoxMargin"
        Me.GalleryZoomBoxPosition.Caption = "Zoom box position"
        Me.GalleryZoomBoxPosition.Id = 90
        Me.GalleryZoomBoxPosition.Name = "GalleryZoomBoxPosition"
        Me.ChkCenterSinglePage.Caption = "Center single page"
        Me.ChkCenterSinglePage.Id = 91
        Me.ChkCenterSinglePage.Name = "ChkCenterSinglePage"
        Me.ChkHardCover.Caption = "Hard cover"
        Me.ChkHardCover.Id = 92
        Me.ChkHardCover.Name = "ChkHardCover"
        Me.ChkGlossyPages.Caption = "Glossy pages"
        Me.ChkGlossyPages.Id = 93
        Me.ChkGlossyPages.Name = "ChkGlossyPages"
        Me.ChkEmboss.Caption = "Emboss"
        Me.ChkEmboss.Id = 94
        Me.ChkEmboss.Name = "ChkEmboss"
        Me.ChkPageBorder.Caption = "Page border"
        Me.ChkPageBorder.Id = 95
        Me.ChkPageBorder.Name = "ChkPageBorder"
        Me.ChkWireBinding.Caption = "Wire binding"
        Me.ChkWireBinding.Id = 96
        Me.ChkWireBinding.Name = "ChkWireBinding"
        Me.ChkRightToLeft.Caption = "Right to left"
        Me.ChkRightToLeft.Id = 97
        Me.ChkRightToLeft.Name = "ChkRightToLeft"
        Me.ChkScalable.Caption = "Scalable"
        Me.ChkScalable.Id = 98
        Me.ChkScalable.Name = "ChkScalable"
        Me.ChkStartAutoFlip.Caption = "Autoflip"
        Me.ChkStartAutoFlip.Id = 99
        Me.ChkStartAutoFlip.Name = "ChkStartAutoFlip"
        Me.BarAutoFlipInterval.Caption = "Interval"
        Me.BarAutoFlipInterval.Edit = Me.Rep_BarAutoFlipInterval
        Me.BarAutoFlipInterval.Id = 100
        Me.BarAutoFlipInterval.Name = "BarAutoFlipInterval"
        Me.ChkRepeatAutoflip.Caption = "Repeat"
        Me.ChkRepeatAutoflip.Edit = Me.Rep_ChkRepeatAutoflip
        Me.ChkRepeatAutoflip.Id = 101
        Me.ChkRepeatAutoflip.Name = "ChkRepeatAutoflip"
        Me.ChkOversized.Caption = "Oversized cover"
        Me.ChkOversized.Id = 102
        Me.ChkOversized.Name = "ChkOversized"
        Me.TxtOversizedTop.Caption = "Top"
        Me.TxtOversizedTop.Edit = Me.Rep_TxtOversizedTop
        Me.TxtOversizedTop.Id = 103
        Me.TxtOversizedTop.Name = "TxtOversizedTop"
        Me.TxtOversizedSide.Caption = "Side"
        Me.TxtOversizedSide.Edit = Me.Rep_OversizedSide
        Me.TxtOversizedSide.Id = 104
        Me.TxtOversizedSide.Name = "TxtOversizedSide"
        Me.BtnSoundEnable.Caption = "On"
        Me.BtnSoundEnable.ImageIndex = 35
        Me.BtnSoundEnable.LargeImageIndex = 38
        Me.BtnSoundEnable.Id = 105
        Me.BtnSoundEnable.Name = "BtnSoundEnable"
        Me.BtnFontDropDown.Caption = "Font"
        Me.BtnFontDropDown.ActAsDropDown = True
        Me.BtnFontDropDown.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnFontDropDown.DropDownControl = Me.gddFont
        Me.BtnFontDropDown.Id = 106
        Me.BtnFontDropDown.Name = "BtnFontDropDown"
        Me.RGBiFont.Caption = "Fonts"
        Me.RGBiFont.Id = 107
        Me.RGBiFont.Name = "RGBiFont"
        Me.TxtFontSize.Caption = "Size"
        Me.TxtFontSize.Edit = Me.RepositoryItemComboBox2
        Me.TxtFontSize.EditValue = "11"
        Me.TxtFontSize.Id = 108
        Me.TxtFontSize.Name = "TxtFontSize"
        Me.BtnApplicationSkin.Caption = "Skin"
        Me.BtnApplicationSkin.ActAsDropDown = True
        Me.BtnApplicationSkin.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BtnApplicationSkin.DropDownControl = Me.GallerySkins
        Me.BtnApplicationSkin.Id = 109
        Me.BtnApplicationSkin.Name = "BtnApplicationSkin"
        Me.BtnGetToolBarFromWebsite.Caption = "Get toolbars"
        Me.BtnGetToolBarFromWebsite.Id = 110
        Me.BtnGetToolBarFromWebsite.Name = "BtnGetToolBarFromWebsite"
        Me.LblStatusAantalpaginas.Caption = "Pages:"
        Me.LblStatusAantalpaginas.Id = 111
        Me.LblStatusAantalpaginas.Name = "LblStatusAantalpaginas"
        Me.TxtStatusAantalPaginas.Caption = "0"
        Me.TxtStatusAantalPaginas.Id = 112
        Me.TxtStatusAantalPaginas.Name = "TxtStatusAantalPaginas"
        Me.TxtStatusCurrentOpenBook.Caption = ""
        Me.TxtStatusCurrentOpenBook.Id = 113
        Me.TxtStatusCurrentOpenBook.Name = "TxtStatusCurrentOpenBook"
        Me.ConverterProgressBar.Caption = ""
        Me.ConverterProgressBar.Edit = Me.RepositoryItemProgressBar1
        Me.ConverterProgressBar.Width = 150
        Me.ConverterProgressBar.Id = 114
        Me.ConverterProgressBar.Name = "ConverterProgressBar"
        '
        'MenuNew
        '
        Me.MenuNew.ItemLinks.Add(Me.BtnNewFromTemplate)
        Me.MenuNew.Name = "MenuNew"
        Me.MenuNew.Ribbon = Me.RibbonControl
        '
        'MenuSave
        '
        Me.MenuSave.ItemLinks.Add(Me.BtnSaveBook)
        Me.MenuSave.ItemLinks.Add(Me.BtnSaveBookAs)
        Me.MenuSave.Name = "MenuSave"
        Me.MenuSave.Ribbon = Me.RibbonControl
        '
        'MenuLanguage
        '
        Me.MenuLanguage.Name = "MenuLanguage"
        Me.MenuLanguage.Ribbon = Me.RibbonControl
        '
        'GalleryTemplates
        '
        Me.GalleryTemplates.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {New DevExpress.XtraBars.Ribbon.GalleryItemGroup})
        Me.GalleryTemplates.Name = "GalleryTemplates"
        Me.GalleryTemplates.Ribbon = Me.RibbonControl
        '
        'GalleryColorScheme
        '
        Me.GalleryColorScheme.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {New DevExpress.XtraBars.Ribbon.GalleryItemGroup})
        Me.GalleryColorScheme.Name = "GalleryColorScheme"
        Me.GalleryColorScheme.Ribbon = Me.RibbonControl
        '
        'GalleryTiles
        '
        Me.GalleryTiles.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {New DevExpress.XtraBars.Ribbon.GalleryItemGroup})
        Me.GalleryTiles.Name = "GalleryTiles"
        Me.GalleryTiles.Ribbon = Me.RibbonControl
        '
        'GalleryImageBack
        '
        Me.GalleryImageBack.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {New DevExpress.XtraBars.Ribbon.GalleryItemGroup})
        Me.GalleryImageBack.Name = "GalleryImageBack"
        Me.GalleryImageBack.Ribbon = Me.RibbonControl
        '
        'GalleryAnimated
        '
        Me.GalleryAnimated.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {New DevExpress.XtraBars.Ribbon.GalleryItemGroup})
        Me.GalleryAnimated.Name = "GalleryAnimated"
        Me.GalleryAnimated.Ribbon = Me.RibbonControl
        '
        'GalleryGradients
        '
        Me.GalleryGradients.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {New DevExpress.XtraBars.Ribbon.GalleryItemGroup, New DevExpress.XtraBars.Ribbon.GalleryItemGroup, New DevExpress.XtraBars.Ribbon.GalleryItemGroup})
        Me.GalleryGradients.Name = "GalleryGradients"
        Me.GalleryGradients.Ribbon = Me.RibbonControl
        '
        'LogoPositions
        '
        Me.LogoPositions.Gallery.Groups.Add(New DevExpress.XtraBars.Ribbon.GalleryItemGroup)
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Top left", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_TL, .Tag = "TL"})
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Top center", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_TC, .Tag = "TC"})
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Top right", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_TR, .Tag = "TR"})
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Middle left", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_ML, .Tag = "ML"})
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Middle center", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_MC, .Tag = "MC"})
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Middle right", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_MR, .Tag = "MR"})
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Bottom left", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_BL, .Tag = "BL"})
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Bottom center", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_BC, .Tag = "BC"})
        Me.LogoPositions.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Bottom right", .Image = Global.WindowsApp.My.Resources.Resources.Logo_pos_BR, .Tag = "BR"})
        Me.LogoPositions.Gallery.ColumnCount = 3
        Me.LogoPositions.Name = "LogoPositions"
        Me.LogoPositions.Ribbon = Me.RibbonControl
        '
        'gddFont
        '
        Me.gddFont.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {New DevExpress.XtraBars.Ribbon.GalleryItemGroup})
        Me.gddFont.Name = "gddFont"
        Me.gddFont.Ribbon = Me.RibbonControl
        '
        'GallerySkins
        '
        Me.GallerySkins.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {New DevExpress.XtraBars.Ribbon.GalleryItemGroup})
        Me.GallerySkins.Name = "GallerySkins"
        Me.GallerySkins.Ribbon = Me.RibbonControl
        '
        'GalleryCurrentToolbar.Gallery
        '
        Me.GalleryCurrentToolbar.Gallery.ColumnCount = 2
        Me.GalleryCurrentToolbar.Gallery.Groups.Add(New DevExpress.XtraBars.Ribbon.GalleryItemGroup)
        '
        'RGBiFont.Gallery
        '
        Me.RGBiFont.Gallery.ColumnCount = 3
        Me.RGBiFont.Gallery.Groups.Add(New DevExpress.XtraBars.Ribbon.GalleryItemGroup)
        '
        'GalleryZoomBoxPosition.Gallery
        '
        Me.GalleryZoomBoxPosition.Gallery.ColumnCount = 3
        Me.GalleryZoomBoxPosition.Gallery.Groups.Add(New DevExpress.XtraBars.Ribbon.GalleryItemGroup)
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Top left", .Tag = 1})
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Top center", .Tag = 2})
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Top right", .Tag = 3})
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Middle left", .Tag = 4})
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Middle center", .Tag = 5})
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Middle right", .Tag = 6})
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Bottom left", .Tag = 7})
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Bottom center", .Tag = 8})
        Me.GalleryZoomBoxPosition.Gallery.Groups(0).Items.Add(New DevExpress.XtraBars.Ribbon.GalleryItem With {.Caption = "Bottom right", .Tag = 9})
        '
        'Repository items
        '
        Me.RepositoryItemTextEdit4.AutoHeight = False
        Me.RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        Me.RepositoryItemBackcolor.AutoHeight = False
        Me.RepositoryItemBackcolor.Name = "RepositoryItemBackcolor"
        Me.RepositoryItemBackcolor.StoreColorAsInteger = True
        Me.RepositoryTxtBackColor.AutoHeight = False
        Me.RepositoryTxtBackColor.Name = "RepositoryTxtBackColor"
        Me.RepositoryItemForeColor.AutoHeight = False
        Me.RepositoryItemForeColor.Name = "RepositoryItemForeColor"
        Me.RepositoryItemForeColor.StoreColorAsInteger = True
        Me.RepositoryItemTxtForeColor.AutoHeight = False
        Me.RepositoryItemTxtForeColor.Name = "RepositoryItemTxtForeColor"
        Me.RepositoryItemColorEdit4.AutoHeight = False
        Me.RepositoryItemColorEdit4.Name = "RepositoryItemColorEdit4"
        Me.RepositoryItemColorEdit4.StoreColorAsInteger = True
        Me.RepositoryItemTxtButtonColor.AutoHeight = False
        Me.RepositoryItemTxtButtonColor.Name = "RepositoryItemTxtButtonColor"
        Me.RepositoryItemToolbarBackColor.AutoHeight = False
        Me.RepositoryItemToolbarBackColor.Name = "RepositoryItemToolbarBackColor"
        Me.RepositoryItemToolbarBackColor.StoreColorAsInteger = True
        Me.RepositoryItemTxtToolbarBackColor.AutoHeight = False
        Me.RepositoryItemTxtToolbarBackColor.Name = "RepositoryItemTxtToolbarBackColor"
        Me.RepositoryItemColorEdit5.AutoHeight = False
        Me.RepositoryItemColorEdit5.Name = "RepositoryItemColorEdit5"
        Me.RepositoryItemColorEdit5.StoreColorAsInteger = True
        Me.RepositoryItemTxtTooltipColor.AutoHeight = False
        Me.RepositoryItemTxtTooltipColor.Name = "RepositoryItemTxtTooltipColor"
        Me.RepositoryItemColorEdit6.AutoHeight = False
        Me.RepositoryItemColorEdit6.Name = "RepositoryItemColorEdit6"
        Me.RepositoryItemColorEdit6.StoreColorAsInteger = True
        Me.RepositoryItemTextEdit6.AutoHeight = False
        Me.RepositoryItemTextEdit6.Name = "RepositoryItemTextEdit6"
        Me.RepositoryItemLogoX.AutoHeight = False
        Me.RepositoryItemLogoX.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RepositoryItemLogoX.MinValue = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.RepositoryItemLogoX.IsFloatValue = False
        Me.RepositoryItemLogoX.Name = "RepositoryItemLogoX"
        Me.RepositoryItemLogoY.AutoHeight = False
        Me.RepositoryItemLogoY.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RepositoryItemLogoY.MinValue = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.RepositoryItemLogoY.IsFloatValue = False
        Me.RepositoryItemLogoY.Name = "RepositoryItemLogoY"
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"_blank", "_self", "_parent", "_top"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemTrackBar2.AutoHeight = False
        Me.RepositoryItemTrackBar2.Maximum = 100
        Me.RepositoryItemTrackBar2.Name = "RepositoryItemTrackBar2"
        Me.Rep_ChkToolbarTooltips.AutoHeight = False
        Me.Rep_ChkToolbarTooltips.Name = "Rep_ChkToolbarTooltips"
        Me.RepositoryItemZoomTrackBar2.AutoHeight = False
        Me.RepositoryItemZoomTrackBar2.Maximum = 100
        Me.RepositoryItemZoomTrackBar2.Name = "RepositoryItemZoomTrackBar2"
        Me.RepositoryItemTrackBar3.AutoHeight = False
        Me.RepositoryItemTrackBar3.Maximum = 800
        Me.RepositoryItemTrackBar3.Minimum = 100
        Me.RepositoryItemTrackBar3.LargeChange = 100
        Me.RepositoryItemTrackBar3.SmallChange = 10
        Me.RepositoryItemTrackBar3.Name = "RepositoryItemTrackBar3"
        Me.Rep_TxtInitZoomPercentage.AutoHeight = False
        Me.Rep_TxtInitZoomPercentage.MaxValue = New Decimal(New Integer() {800, 0, 0, 0})
        Me.Rep_TxtInitZoomPercentage.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Rep_TxtInitZoomPercentage.IsFloatValue = False
        Me.Rep_TxtInitZoomPercentage.Name = "Rep_TxtInitZoomPercentage"
        Me.Rep_ChkZoomPanButtons.AutoHeight = False
        Me.Rep_ChkZoomPanButtons.Name = "Rep_ChkZoomPanButtons"
        Me.Rep_TxtControlBoxMargin.AutoHeight = False
        Me.Rep_TxtControlBoxMargin.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.Rep_TxtControlBoxMargin.IsFloatValue = False
        Me.Rep_TxtControlBoxMargin.Name = "Rep_TxtControlBoxMargin"
        Me.Rep_BarAutoFlipInterval.AutoHeight = False
        Me.Rep_BarAutoFlipInterval.Maximum = 30
        Me.Rep_BarAutoFlipInterval.Minimum = 1
        Me.Rep_BarAutoFlipInterval.Name = "Rep_BarAutoFlipInterval"
        Me.Rep_ChkRepeatAutoflip.AutoHeight = False
        Me.Rep_ChkRepeatAutoflip.Name = "Rep_ChkRepeatAutoflip"
        Me.Rep_TxtOversizedTop.AutoHeight = False
        Me.Rep_TxtOversizedTop.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.Rep_TxtOversizedTop.IsFloatValue = False
        Me.Rep_TxtOversizedTop.Name = "Rep_TxtOversizedTop"
        Me.Rep_OversizedSide.AutoHeight = False
        Me.Rep_OversizedSide.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.Rep_OversizedSide.IsFloatValue = False
        Me.Rep_OversizedSide.Name = "Rep_OversizedSide"
        Me.RepositoryItemComboBox2.AutoHeight = False
        Me.RepositoryItemComboBox2.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "24"})
        Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        Me.RepositoryItemProgressBar1.AutoHeight = False
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        '
        'RibbonPageBegin
        '
        Me.RibbonPageBegin.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonGroupInsert, Me.RibbonGroupPreview, Me.RibbongroupUpload, Me.RibbonPageGroup13, Me.RibbonPageGroup2})
        Me.RibbonPageBegin.Name = "RibbonPageBegin"
        Me.RibbonPageBegin.Text = "Start"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BtnNewBook)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BtnOpen)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BtnSave)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.RibbonPageGroup1.Text = "Book"
        '
        'RibbonGroupInsert
        '
        Me.RibbonGroupInsert.ItemLinks.Add(Me.BtnImportPDF)
        Me.RibbonGroupInsert.ItemLinks.Add(Me.BtnImportImage)
        Me.RibbonGroupInsert.Name = "RibbonGroupInsert"
        Me.RibbonGroupInsert.ShowCaptionButton = False
        Me.RibbonGroupInsert.Text = "Import"
        '
        'RibbonGroupPreview
        '
        Me.RibbonGroupPreview.ItemLinks.Add(Me.BtnPreview)
        Me.RibbonGroupPreview.ItemLinks.Add(Me.BtnRefreshBook)
        Me.BtnRefreshBook.Caption = "Refresh"
        Me.BtnRefreshBook.Name = "BtnRefreshBook"
        Me.RibbonGroupPreview.Name = "RibbonGroupPreview"
        Me.RibbonGroupPreview.ShowCaptionButton = False
        Me.RibbonGroupPreview.Text = "Preview"
        '
        'RibbongroupUpload
        '
        Me.RibbongroupUpload.ItemLinks.Add(Me.btnUploadBook)
        Me.RibbongroupUpload.Name = "RibbongroupUpload"
        Me.RibbongroupUpload.ShowCaptionButton = False
        Me.RibbongroupUpload.Text = "Publish"
        Me.RibbongroupUpload.Visible = False
        '
        'RibbonPageGroup13
        '
        Me.RibbonPageGroup13.ItemLinks.Add(Me.BarButtonItem11)
        Me.RibbonPageGroup13.ItemLinks.Add(Me.btnSaveasTemplate)
        Me.RibbonPageGroup13.ItemLinks.Add(Me.BtnNewBookFromTemplate)
        Me.RibbonPageGroup13.Name = "RibbonPageGroup13"
        Me.RibbonPageGroup13.ShowCaptionButton = False
        Me.RibbonPageGroup13.Text = "Templates"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnRegister)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnAbout)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnHelp)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnExit)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.ShowCaptionButton = False
        Me.RibbonPageGroup2.Text = "Help"
        '
        'RibbonPagePageSettings
        '
        Me.RibbonPagePageSettings.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupPositionPage, Me.RibbonPageGroupDeletePage, Me.RibbonPageGroupTOC, Me.RibbonPageGroupPageEffects})
        Me.RibbonPagePageSettings.Name = "RibbonPagePageSettings"
        Me.RibbonPagePageSettings.Text = "Page"
        '
        'RibbonPageGroupPositionPage
        '
        Me.RibbonPageGroupPositionPage.ItemLinks.Add(Me.BtnPageMoveForward)
        Me.RibbonPageGroupPositionPage.ItemLinks.Add(Me.BtnPageMoveBack)
        Me.RibbonPageGroupPositionPage.ItemLinks.Add(Me.BtnPageToFront)
        Me.RibbonPageGroupPositionPage.ItemLinks.Add(Me.BtnPageToBack)
        Me.RibbonPageGroupPositionPage.Name = "RibbonPageGroupPositionPage"
        Me.RibbonPageGroupPositionPage.ShowCaptionButton = False
        Me.RibbonPageGroupPositionPage.Text = "Move"
        '
        'RibbonPageGroupDeletePage
        '
        Me.RibbonPageGroupDeletePage.ItemLinks.Add(Me.BtnPageDelete)
        Me.RibbonPageGroupDeletePage.Name = "RibbonPageGroupDeletePage"
        Me.RibbonPageGroupDeletePage.ShowCaptionButton = False
        Me.RibbonPageGroupDeletePage.Text = "Delete"
        '
        'RibbonPageGroupTOC
        '
        Me.RibbonPageGroupTOC.ItemLinks.Add(Me.LblPageTitle)
        Me.RibbonPageGroupTOC.ItemLinks.Add(Me.TxtPageTitle)
        Me.RibbonPageGroupTOC.Name = "RibbonPageGroupTOC"
        Me.RibbonPageGroupTOC.ShowCaptionButton = False
        Me.RibbonPageGroupTOC.Text = "Table of contents"
        '
        'RibbonPageGroupPageEffects
        '
        Me.RibbonPageGroupPageEffects.ItemLinks.Add(Me.BtnPageTearOff)
        Me.RibbonPageGroupPageEffects.Name = "RibbonPageGroupPageEffects"
        Me.RibbonPageGroupPageEffects.ShowCaptionButton = False
        Me.RibbonPageGroupPageEffects.Text = "Effects"
        '
        'RibbonPageColors
        '
        Me.RibbonPageColors.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageSolidBackColor, Me.RibbonPageGroupForeColor, Me.RibbonPageButtonColor, Me.RibbonPageToolBarBackColor, Me.RibbonPGTooltipcolor, Me.RibbonPageGroup24, Me.RibbonPageGroup28})
        Me.RibbonPageColors.Name = "RibbonPageColors"
        Me.RibbonPageColors.Text = "Colors"
        '
        'RibbonPageSolidBackColor
        '
        Me.RibbonPageSolidBackColor.ItemLinks.Add(Me.BtnSelectBackcolor)
        Me.RibbonPageSolidBackColor.ItemLinks.Add(Me.TxtBackColor)
        Me.RibbonPageSolidBackColor.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonPageSolidBackColor.Name = "RibbonPageSolidBackColor"
        Me.RibbonPageSolidBackColor.Text = "Background"
        '
        'RibbonPageGroupForeColor
        '
        Me.RibbonPageGroupForeColor.ItemLinks.Add(Me.BtnSelectForecolor)
        Me.RibbonPageGroupForeColor.ItemLinks.Add(Me.TxtForeColor)
        Me.RibbonPageGroupForeColor.ItemLinks.Add(Me.BtnPickForeColor)
        Me.RibbonPageGroupForeColor.Name = "RibbonPageGroupForeColor"
        Me.RibbonPageGroupForeColor.Text = "Text"
        '
        'RibbonPageButtonColor
        '
        Me.RibbonPageButtonColor.ItemLinks.Add(Me.BtnSelectButtonColor)
        Me.RibbonPageButtonColor.ItemLinks.Add(Me.TxtButtonColor)
        Me.RibbonPageButtonColor.ItemLinks.Add(Me.BtnPickButtonColor)
        Me.RibbonPageButtonColor.Name = "RibbonPageButtonColor"
        Me.RibbonPageButtonColor.Text = "Buttons"
        '
        'RibbonPageToolBarBackColor
        '
        Me.RibbonPageToolBarBackColor.ItemLinks.Add(Me.BtnSelectToolbarBackColor)
        Me.RibbonPageToolBarBackColor.ItemLinks.Add(Me.TxtToolbarBackColor)
        Me.RibbonPageToolBarBackColor.ItemLinks.Add(Me.BtnPickToolbarBackColor)
        Me.RibbonPageToolBarBackColor.Name = "RibbonPageToolBarBackColor"
        Me.RibbonPageToolBarBackColor.Text = "Toolbar"
        '
        'RibbonPGTooltipcolor
        '
        Me.RibbonPGTooltipcolor.ItemLinks.Add(Me.BtnSelectTooltipColor)
        Me.RibbonPGTooltipcolor.ItemLinks.Add(Me.TxtTooltipColor)
        Me.RibbonPGTooltipcolor.ItemLinks.Add(Me.BtnPickTooltipColor)
        Me.RibbonPGTooltipcolor.Name = "RibbonPGTooltipcolor"
        Me.RibbonPGTooltipcolor.Text = "Tooltips"
        '
        'RibbonPageGroup24
        '
        Me.RibbonPageGroup24.ItemLinks.Add(Me.BtnSelectIndexBackcolor)
        Me.RibbonPageGroup24.ItemLinks.Add(Me.TxtIndexBackColor)
        Me.RibbonPageGroup24.ItemLinks.Add(Me.BtnPickIndexBackColor)
        Me.RibbonPageGroup24.Name = "RibbonPageGroup24"
        Me.RibbonPageGroup24.ShowCaptionButton = False
        Me.RibbonPageGroup24.Text = "Index"
        '
        'RibbonPageGroup28
        '
        Me.RibbonPageGroup28.ItemLinks.Add(Me.BtnSwapColors)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.BtnColorScheme)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.BtnSaveColorScheme)
        Me.RibbonPageGroup28.ItemLinks.Add(Me.BarButtonItem23)
        Me.BarButtonItem23.Caption = "Default colors"
        Me.BarButtonItem23.Name = "BarButtonItem23"
        Me.RibbonPageGroup28.Name = "RibbonPageGroup28"
        Me.RibbonPageGroup28.ShowCaptionButton = False
        Me.RibbonPageGroup28.Text = "Color scheme"
        '
        'RibbonPageBackGround
        '
        Me.RibbonPageBackGround.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageTiledBack, Me.RibbonPageGradient, Me.RibbonPageGroup14})
        Me.RibbonPageBackGround.Name = "RibbonPageBackGround"
        Me.RibbonPageBackGround.Text = "Background"
        '
        'RibbonPageTiledBack
        '
        Me.RibbonPageTiledBack.ItemLinks.Add(Me.BtnCheckTiledBack)
        Me.RibbonPageTiledBack.ItemLinks.Add(Me.BtnCheckImageBack)
        Me.RibbonPageTiledBack.ItemLinks.Add(Me.BtnCheckAnimatedBack)
        Me.RibbonPageTiledBack.ItemLinks.Add(Me.BtnImportBackground)
        Me.RibbonPageTiledBack.ItemLinks.Add(Me.BtnBackStyle)
        Me.BtnImportBackground.Caption = "Own image"
        Me.BtnImportBackground.Name = "BtnImportBackground"
        Me.BtnBackStyle.Caption = "Solid color"
        Me.BtnBackStyle.Name = "BtnBackStyle"
        Me.RibbonPageTiledBack.Name = "RibbonPageTiledBack"
        Me.RibbonPageTiledBack.ShowCaptionButton = False
        Me.RibbonPageTiledBack.Text = "Background image"
        '
        'RibbonPageGradient
        '
        Me.RibbonPageGradient.ItemLinks.Add(Me.BtnGradients)
        Me.RibbonPageGradient.Name = "RibbonPageGradient"
        Me.RibbonPageGradient.ShowCaptionButton = False
        Me.RibbonPageGradient.Text = "Gradient"
        '
        'RibbonPageGroup14
        '
        Me.RibbonPageGroup14.ItemLinks.Add(Me.BtnSelectBackcolor)
        Me.RibbonPageGroup14.ItemLinks.Add(Me.TxtBackColor)
        Me.RibbonPageGroup14.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonPageGroup14.Name = "RibbonPageGroup14"
        Me.RibbonPageGroup14.Text = "Background color"
        '
        'RibbonPageLogo
        '
        Me.RibbonPageLogo.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup12, Me.RibbonPageGroup8, Me.RibbonPageGroup9})
        Me.RibbonPageLogo.Name = "RibbonPageLogo"
        Me.RibbonPageLogo.Text = "Logo"
        '
        'RibbonPageGroup12
        '
        Me.RibbonPageGroup12.ItemLinks.Add(Me.BtnPickLogo)
        Me.RibbonPageGroup12.ItemLinks.Add(Me.ChkHideLogo)
        Me.RibbonPageGroup12.Name = "RibbonPageGroup12"
        Me.RibbonPageGroup12.ShowCaptionButton = False
        Me.RibbonPageGroup12.Text = "Logo"
        '
        'RibbonPageGroup8
        '
        Me.RibbonPageGroup8.ItemLinks.Add(Me.BtnLogoPosition)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.TxtLogoXOffset)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.TxtLogoYOffset)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.ShowCaptionButton = False
        Me.RibbonPageGroup8.Text = "Position"
        '
        'RibbonPageGroup9
        '
        Me.RibbonPageGroup9.ItemLinks.Add(Me.TxtUrlLogo)
        Me.RibbonPageGroup9.ItemLinks.Add(Me.TxtLogoUrlTarget)
        Me.RibbonPageGroup9.Name = "RibbonPageGroup9"
        Me.RibbonPageGroup9.ShowCaptionButton = False
        Me.RibbonPageGroup9.Text = "Link"
        '
        'RibbonPageToolbar
        '
        Me.RibbonPageToolbar.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup5, Me.RibbonPageGroup7, Me.RibbonPageGroup4, Me.RibbonPageGroup35, Me.RibbonPageGroup33})
        Me.RibbonPageToolbar.Name = "RibbonPageToolbar"
        Me.RibbonPageToolbar.Text = "Toolbar"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.GalleryCurrentToolbar)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.btnRemoveToolbar)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.ShowCaptionButton = False
        Me.RibbonPageGroup5.Text = "Toolbar"
        '
        'RibbonPageGroup7
        '
        Me.RibbonPageGroup7.ItemLinks.Add(Me.ChkToolbarAbove)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.ChkToolbarBellow)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.SliderToolbarAlpha)
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        Me.RibbonPageGroup7.ShowCaptionButton = False
        Me.RibbonPageGroup7.Text = "Position"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.chkSelectAll)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarFirstLast)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarNextPrevious)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarNumbers)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarZoom)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarPrint)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarPDF)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarIndex)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarToc)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarAutoflip)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarFullScreen)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChkToolbarSound)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.ShowCaptionButton = False
        Me.RibbonPageGroup4.Text = "Buttons"
        '
        'RibbonPageGroup35
        '
        Me.RibbonPageGroup35.ItemLinks.Add(Me.BtnSelectToolbarBackColor)
        Me.RibbonPageGroup35.ItemLinks.Add(Me.TxtToolbarBackColor)
        Me.RibbonPageGroup35.ItemLinks.Add(Me.BtnPickToolbarBackColor)
        Me.RibbonPageGroup35.Name = "RibbonPageGroup35"
        Me.RibbonPageGroup35.Text = "Toolbar color"
        '
        'RibbonPageGroup33
        '
        Me.RibbonPageGroup33.ItemLinks.Add(Me.BtnSelectButtonColor)
        Me.RibbonPageGroup33.ItemLinks.Add(Me.TxtButtonColor)
        Me.RibbonPageGroup33.ItemLinks.Add(Me.BtnPickButtonColor)
        Me.RibbonPageGroup33.Name = "RibbonPageGroup33"
        Me.RibbonPageGroup33.Text = "Button color"
        '
        'RibbonPageTooltips
        '
        Me.RibbonPageTooltips.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup34, Me.PageGroupShowTooltips, Me.RibbonPageGroup6})
        Me.RibbonPageTooltips.Name = "RibbonPageTooltips"
        Me.RibbonPageTooltips.Text = "Tooltips"
        '
        'RibbonPageGroup34
        '
        Me.RibbonPageGroup34.ItemLinks.Add(Me.BtnSelectLanguage)
        Me.RibbonPageGroup34.ItemLinks.Add(Me.BtnEditLanguage)
        Me.RibbonPageGroup34.Name = "RibbonPageGroup34"
        Me.RibbonPageGroup34.ShowCaptionButton = False
        Me.RibbonPageGroup34.Text = "Language"
        '
        'PageGroupShowTooltips
        '
        Me.PageGroupShowTooltips.ItemLinks.Add(Me.ChkToolbarTooltips)
        Me.PageGroupShowTooltips.ItemLinks.Add(Me.BtnTooltipAlpha)
        Me.PageGroupShowTooltips.ItemLinks.Add(Me.SliderTooltipAlpha)
        Me.PageGroupShowTooltips.Name = "PageGroupShowTooltips"
        Me.PageGroupShowTooltips.ShowCaptionButton = False
        Me.PageGroupShowTooltips.Text = "Tooltips"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BtnSelectTooltipColor)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.TxtTooltipColor)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BtnPickTooltipColor)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.Text = "Tooltip color"
        '
        'RibbonPageZoom
        '
        Me.RibbonPageZoom.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup39, Me.RibbonPageGroup40, Me.RibbonPageGroup41})
        Me.RibbonPageZoom.Name = "RibbonPageZoom"
        Me.RibbonPageZoom.Text = "Zoom"
        '
        'RibbonPageGroup39
        '
        Me.RibbonPageGroup39.ItemLinks.Add(Me.TxtMaxZoomLevel)
        Me.RibbonPageGroup39.ItemLinks.Add(Me.TxtInitZoomPercentage)
        Me.RibbonPageGroup39.ItemLinks.Add(Me.ChkZoomOnPageClick)
        Me.RibbonPageGroup39.Name = "RibbonPageGroup39"
        Me.RibbonPageGroup39.ShowCaptionButton = False
        Me.RibbonPageGroup39.Text = "Zoom"
        '
        'RibbonPageGroup40
        '
        Me.RibbonPageGroup40.ItemLinks.Add(Me.ChkZoomPanButtons)
        Me.RibbonPageGroup40.ItemLinks.Add(Me.TxtControlBoxMargin)
        Me.RibbonPageGroup40.Name = "RibbonPageGroup40"
        Me.RibbonPageGroup40.ShowCaptionButton = False
        Me.RibbonPageGroup40.Text = "Zoom box"
        '
        'RibbonPageGroup41
        '
        Me.RibbonPageGroup41.ItemLinks.Add(Me.GalleryZoomBoxPosition)
        Me.RibbonPageGroup41.Name = "RibbonPageGroup41"
        Me.RibbonPageGroup41.ShowCaptionButton = False
        Me.RibbonPageGroup41.Text = "Zoom box position"
        '
        'RibbonPageExtra
        '
        Me.RibbonPageExtra.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup19, Me.RibbonPageGroup20, Me.RibbonPageGroup37, Me.RibbonPageGroup38, Me.RibbonPageGroup27, Me.RibbonPageGroup23, Me.RibbonPageGroup36})
        Me.RibbonPageExtra.Name = "RibbonPageExtra"
        Me.RibbonPageExtra.Text = "Options"
        '
        'RibbonPageGroup19
        '
        Me.RibbonPageGroup19.ItemLinks.Add(Me.ChkCenterSinglePage)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.ChkHardCover)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.ChkGlossyPages)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.ChkEmboss)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.ChkPageBorder)
        Me.RibbonPageGroup19.ItemLinks.Add(Me.ChkWireBinding)
        Me.RibbonPageGroup19.Name = "RibbonPageGroup19"
        Me.RibbonPageGroup19.ShowCaptionButton = False
        Me.RibbonPageGroup19.Text = "Pages"
        '
        'RibbonPageGroup20
        '
        Me.RibbonPageGroup20.ItemLinks.Add(Me.ChkRightToLeft)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.ChkScalable)
        Me.RibbonPageGroup20.Name = "RibbonPageGroup20"
        Me.RibbonPageGroup20.ShowCaptionButton = False
        Me.RibbonPageGroup20.Text = "Book"
        '
        'RibbonPageGroup37
        '
        Me.RibbonPageGroup37.ItemLinks.Add(Me.ChkStartAutoFlip)
        Me.RibbonPageGroup37.ItemLinks.Add(Me.BarAutoFlipInterval)
        Me.RibbonPageGroup37.ItemLinks.Add(Me.ChkRepeatAutoflip)
        Me.RibbonPageGroup37.Name = "RibbonPageGroup37"
        Me.RibbonPageGroup37.ShowCaptionButton = False
        Me.RibbonPageGroup37.Text = "Autoflip"
        '
        'RibbonPageGroup38
        '
        Me.RibbonPageGroup38.ItemLinks.Add(Me.ChkOversized)
        Me.RibbonPageGroup38.ItemLinks.Add(Me.TxtOversizedTop)
        Me.RibbonPageGroup38.ItemLinks.Add(Me.TxtOversizedSide)
        Me.RibbonPageGroup38.Name = "RibbonPageGroup38"
        Me.RibbonPageGroup38.ShowCaptionButton = False
        Me.RibbonPageGroup38.Text = "Large cover"
        '
        'RibbonPageGroup27
        '
        Me.RibbonPageGroup27.ItemLinks.Add(Me.BtnSoundEnable)
        Me.RibbonPageGroup27.Name = "RibbonPageGroup27"
        Me.RibbonPageGroup27.ShowCaptionButton = False
        Me.RibbonPageGroup27.Text = "Sound"
        '
        'RibbonPageGroup23
        '
        Me.RibbonPageGroup23.ItemLinks.Add(Me.RGBiFont)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.BtnFontDropDown)
        Me.RibbonPageGroup23.ItemLinks.Add(Me.TxtFontSize)
        Me.RibbonPageGroup23.Name = "RibbonPageGroup23"
        Me.RibbonPageGroup23.ShowCaptionButton = False
        Me.RibbonPageGroup23.Text = "Font"
        '
        'RibbonPageGroup36
        '
        Me.RibbonPageGroup36.ItemLinks.Add(Me.BtnSelectForecolor)
        Me.RibbonPageGroup36.ItemLinks.Add(Me.TxtForeColor)
        Me.RibbonPageGroup36.ItemLinks.Add(Me.BtnPickForeColor)
        Me.RibbonPageGroup36.Name = "RibbonPageGroup36"
        Me.RibbonPageGroup36.Text = "Text color"
        '
        'RibbonPageTools
        '
        Me.RibbonPageTools.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupTools, Me.RibbonPageGroup22})
        Me.RibbonPageTools.Name = "RibbonPageTools"
        Me.RibbonPageTools.Text = "Tools"
        '
        'RibbonPageGroupTools
        '
        Me.RibbonPageGroupTools.ItemLinks.Add(Me.BtnApplicationSkin)
        Me.RibbonPageGroupTools.Name = "RibbonPageGroupTools"
        Me.RibbonPageGroupTools.ShowCaptionButton = False
        Me.RibbonPageGroupTools.Text = "Application"
        '
        'RibbonPageGroup22
        '
        Me.RibbonPageGroup22.ItemLinks.Add(Me.BtnGetToolBarFromWebsite)
        Me.RibbonPageGroup22.Name = "RibbonPageGroup22"
        Me.RibbonPageGroup22.ShowCaptionButton = False
        Me.RibbonPageGroup22.Text = "Toolbars"
        '
        'MenuMain
        '
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuMain.Name = "MenuMain"
        Me.MenuMain.Size = New System.Drawing.Size(1200, 24)
        Me.MenuMain.TabIndex = 4
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'pccAppMenu
        '
        Me.pccAppMenu.Controls.Add(Me.pcAppMenuFileLabels)
        Me.pccAppMenu.Controls.Add(Me.labelControl1)
        Me.pccAppMenu.Name = "pccAppMenu"
        Me.pccAppMenu.Ribbon = Me.RibbonControl
        Me.pccAppMenu.Size = New System.Drawing.Size(240, 260)
        Me.pccAppMenu.TabIndex = 5
        Me.pccAppMenu.Visible = False
        '
        'pcAppMenuFileLabels
        '
        Me.pcAppMenuFileLabels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pcAppMenuFileLabels.Name = "pcAppMenuFileLabels"
        Me.pcAppMenuFileLabels.TabIndex = 1
        '
        'labelControl1
        '
        Me.labelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.labelControl1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelControl1.Name = "labelControl1"
        Me.labelControl1.Padding = New System.Windows.Forms.Padding(4)
        Me.labelControl1.Text = "Recent books"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.Size = New System.Drawing.Size(210, 600)
        Me.XtraTabControl1.TabIndex = 2
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageThumbs})
        '
        'XtraTabPageThumbs
        '
        Me.XtraTabPageThumbs.Controls.Add(Me.Gallery1)
        Me.XtraTabPageThumbs.Controls.Add(Me.ZoomTrackBarControl1)
        Me.XtraTabPageThumbs.Name = "XtraTabPageThumbs"
        Me.XtraTabPageThumbs.Text = "Pages"
        '
        'Gallery1
        '
        Me.Gallery1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gallery1.Name = "Gallery1"
        Me.Gallery1.TabIndex = 0
        '
        'ZoomTrackBarControl1
        '
        Me.ZoomTrackBarControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ZoomTrackBarControl1.Name = "ZoomTrackBarControl1"
        Me.ZoomTrackBarControl1.Properties.Maximum = 200
        Me.ZoomTrackBarControl1.Properties.Minimum = 20
        Me.ZoomTrackBarControl1.EditValue = 100
        Me.ZoomTrackBarControl1.TabIndex = 1
        '
        'XtraTabControl
        '
        Me.XtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl.Name = "XtraTabControl"
        Me.XtraTabControl.TabIndex = 3
        Me.XtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabWebbrowser, Me.XtraTabFlash, Me.XtraTabPageMonitor, Me.XtraTabSettings, Me.XtraTabLanguage})
        '
        'XtraTabWebbrowser
        '
        Me.XtraTabWebbrowser.Controls.Add(Me.WebBrowser1)
        Me.XtraTabWebbrowser.Name = "XtraTabWebbrowser"
        Me.XtraTabWebbrowser.Text = "Start"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.TabIndex = 0
        '
        'XtraTabFlash
        '
        Me.XtraTabFlash.Name = "XtraTabFlash"
        Me.XtraTabFlash.Text = "Preview"
        '
        'XtraTabPageMonitor
        '
        Me.XtraTabPageMonitor.Controls.Add(Me.Monitor)
        Me.XtraTabPageMonitor.Name = "XtraTabPageMonitor"
        Me.XtraTabPageMonitor.Text = "Monitor"
        '
        'Monitor
        '
        Me.Monitor.BackColor = System.Drawing.Color.DimGray
        Me.Monitor.Controls.Add(Me.PnlAchtergrondKleur)
        Me.Monitor.Controls.Add(Me.PnlKnoppen)
        Me.Monitor.Location = New System.Drawing.Point(20, 20)
        Me.Monitor.Name = "Monitor"
        Me.Monitor.Size = New System.Drawing.Size(552, 462)
        Me.Monitor.TabIndex = 0
        '
        'PnlAchtergrondKleur
        '
        Me.PnlAchtergrondKleur.Controls.Add(Me.PictLogo)
        Me.PnlAchtergrondKleur.Controls.Add(Me.FlashButtonBar)
        Me.PnlAchtergrondKleur.Controls.Add(Me.PnlPageNumbers)
        Me.PnlAchtergrondKleur.Controls.Add(Me.WebBrowser)
        Me.PnlAchtergrondKleur.Location = New System.Drawing.Point(20, 20)
        Me.PnlAchtergrondKleur.Name = "PnlAchtergrondKleur"
        Me.PnlAchtergrondKleur.Size = New System.Drawing.Size(512, 384)
        Me.PnlAchtergrondKleur.TabIndex = 0
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.TabIndex = 0
        '
        'PnlPageNumbers
        '
        Me.PnlPageNumbers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlPageNumbers.Name = "PnlPageNumbers"
        Me.PnlPageNumbers.Size = New System.Drawing.Size(512, 20)
        Me.PnlPageNumbers.TabIndex = 1
        '
        'FlashButtonBar
        '
        Me.FlashButtonBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlashButtonBar.Name = "FlashButtonBar"
        Me.FlashButtonBar.Size = New System.Drawing.Size(512, 30)
        Me.FlashButtonBar.TabIndex = 2
        '
        'PictLogo
        '
        Me.PictLogo.Location = New System.Drawing.Point(8, 8)
        Me.PictLogo.Name = "PictLogo"
        Me.PictLogo.Size = New System.Drawing.Size(64, 64)
        Me.PictLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictLogo.TabIndex = 3
        Me.PictLogo.TabStop = False
        Me.PictLogo.Visible = False
        '
        'PnlKnoppen
        '
        Me.PnlKnoppen.Controls.Add(Me.BtnEerstePagina)
        Me.PnlKnoppen.Controls.Add(Me.BtnVorigePagina)
        Me.PnlKnoppen.Controls.Add(Me.BtnVolgendePagina)
        Me.PnlKnoppen.Controls.Add(Me.BtnLaatstePagina)
        Me.PnlKnoppen.Controls.Add(Me.LblMonitorMerk)
        Me.PnlKnoppen.Controls.Add(Me.LblResolutie)
        Me.PnlKnoppen.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlKnoppen.Name = "PnlKnoppen"
        Me.PnlKnoppen.Size = New System.Drawing.Size(552, 36)
        Me.PnlKnoppen.TabIndex = 1
        '
        'BtnEerstePagina
        '
        Me.BtnEerstePagina.Location = New System.Drawing.Point(20, 6)
        Me.BtnEerstePagina.Name = "BtnEerstePagina"
        Me.BtnEerstePagina.Size = New System.Drawing.Size(36, 24)
        Me.BtnEerstePagina.TabIndex = 0
        Me.BtnEerstePagina.Text = "|<"
        '
        'BtnVorigePagina
        '
        Me.BtnVorigePagina.Location = New System.Drawing.Point(60, 6)
        Me.BtnVorigePagina.Name = "BtnVorigePagina"
        Me.BtnVorigePagina.Size = New System.Drawing.Size(36, 24)
        Me.BtnVorigePagina.TabIndex = 1
        Me.BtnVorigePagina.Text = "<"
        '
        'BtnVolgendePagina
        '
        Me.BtnVolgendePagina.Location = New System.Drawing.Point(100, 6)
        Me.BtnVolgendePagina.Name = "BtnVolgendePagina"
        Me.BtnVolgendePagina.Size = New System.Drawing.Size(36, 24)
        Me.BtnVolgendePagina.TabIndex = 2
        Me.BtnVolgendePagina.Text = ">"
        '
        'BtnLaatstePagina
        '
        Me.BtnLaatstePagina.Location = New System.Drawing.Point(140, 6)
        Me.BtnLaatstePagina.Name = "BtnLaatstePagina"
        Me.BtnLaatstePagina.Size = New System.Drawing.Size(36, 24)
        Me.BtnLaatstePagina.TabIndex = 3
        Me.BtnLaatstePagina.Text = ">|"
        '
        'LblMonitorMerk
        '
        Me.LblMonitorMerk.AutoSize = True
        Me.LblMonitorMerk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblMonitorMerk.ForeColor = System.Drawing.Color.White
        Me.LblMonitorMerk.Location = New System.Drawing.Point(200, 11)
        Me.LblMonitorMerk.Name = "LblMonitorMerk"
        Me.LblMonitorMerk.Text = "Monitor"
        '
        'LblResolutie
        '
        Me.LblResolutie.AutoSize = True
        Me.LblResolutie.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblResolutie.ForeColor = System.Drawing.Color.White
        Me.LblResolutie.Location = New System.Drawing.Point(260, 11)
        Me.LblResolutie.Name = "LblResolutie"
        Me.LblResolutie.Text = "1024 x 768"
        '
        'XtraTabSettings
        '
        Me.XtraTabSettings.Controls.Add(Me.TxtLogo)
        Me.XtraTabSettings.Controls.Add(Me.TxtPDFFile)
        Me.XtraTabSettings.Controls.Add(Me.ChkBuildHelp)
        Me.XtraTabSettings.Controls.Add(Me.ChKArrows)
        Me.XtraTabSettings.Controls.Add(Me.ImageViewer)
        Me.XtraTabSettings.Name = "XtraTabSettings"
        Me.XtraTabSettings.Text = "Settings"
        '
        'TxtLogo
        '
        Me.TxtLogo.Location = New System.Drawing.Point(12, 12)
        Me.TxtLogo.Name = "TxtLogo"
        Me.TxtLogo.ReadOnly = True
        Me.TxtLogo.Size = New System.Drawing.Size(240, 20)
        Me.TxtLogo.TabIndex = 0
        '
        'TxtPDFFile
        '
        Me.TxtPDFFile.Location = New System.Drawing.Point(12, 40)
        Me.TxtPDFFile.Name = "TxtPDFFile"
        Me.TxtPDFFile.ReadOnly = True
        Me.TxtPDFFile.Size = New System.Drawing.Size(240, 20)
        Me.TxtPDFFile.TabIndex = 1
        '
        'ChkBuildHelp
        '
        Me.ChkBuildHelp.AutoSize = True
        Me.ChkBuildHelp.Location = New System.Drawing.Point(12, 68)
        Me.ChkBuildHelp.Name = "ChkBuildHelp"
        Me.ChkBuildHelp.TabIndex = 2
        Me.ChkBuildHelp.Text = "Build help"
        '
        'ChKArrows
        '
        Me.ChKArrows.AutoSize = True
        Me.ChKArrows.Location = New System.Drawing.Point(12, 92)
        Me.ChKArrows.Name = "ChKArrows"
        Me.ChKArrows.TabIndex = 3
        Me.ChKArrows.Text = "Arrows"
        '
        'ImageViewer
        '
        Me.ImageViewer.Location = New System.Drawing.Point(280, 12)
        Me.ImageViewer.Name = "ImageViewer"
        Me.ImageViewer.Size = New System.Drawing.Size(200, 200)
        Me.ImageViewer.TabIndex = 4
        '
        'XtraTabLanguage
        '
        Me.XtraTabLanguage.AutoScroll = True
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl19)
        Me.XtraTabLanguage.Controls.Add(Me.LblCurrentTooltipLanguage)
        Me.XtraTabLanguage.Controls.Add(Me.BtnSelectLanguageToEdit)
        Me.XtraTabLanguage.Controls.Add(Me.BtnUpdateLanguage)
        Me.XtraTabLanguage.Controls.Add(Me.BtnSaveLanguageAs)
        Me.XtraTabLanguage.Controls.Add(Me.btnDeleteLang)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl2)
        Me.XtraTabLanguage.Controls.Add(Me.TxtTableOfContentsCaption)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl3)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarPageText)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl4)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarToc_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl5)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarFullScreen_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl6)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarSound_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl7)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarFirst_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl8)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarLast_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl9)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarPrevious_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl10)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarNext_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl11)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarPrintLeft_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl12)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarPrintRight_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl13)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarZoomLeft_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl14)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarZoomRight_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl15)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarAutoPlayStart_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl16)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarAutoPlayStop_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl17)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarPDF_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LabelControl18)
        Me.XtraTabLanguage.Controls.Add(Me.TxtToolbarIndex_Tooltip)
        Me.XtraTabLanguage.Controls.Add(Me.LblAlternativeHelp)
        Me.XtraTabLanguage.Controls.Add(Me.txtAlternativeText)
        Me.XtraTabLanguage.Name = "XtraTabLanguage"
        Me.XtraTabLanguage.PageVisible = False
        Me.XtraTabLanguage.Text = "Tooltip texts"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(12, 16)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.TabIndex = 0
        Me.LabelControl19.Text = "Language:"
        '
        'LblCurrentTooltipLanguage
        '
        Me.LblCurrentTooltipLanguage.AutoSize = True
        Me.LblCurrentTooltipLanguage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblCurrentTooltipLanguage.Location = New System.Drawing.Point(80, 16)
        Me.LblCurrentTooltipLanguage.Name = "LblCurrentTooltipLanguage"
        Me.LblCurrentTooltipLanguage.TabIndex = 1
        Me.LblCurrentTooltipLanguage.Text = "English"
        '
        'BtnSelectLanguageToEdit
        '
        Me.BtnSelectLanguageToEdit.DropDownControl = Me.MenuLanguage
        Me.BtnSelectLanguageToEdit.Location = New System.Drawing.Point(180, 11)
        Me.BtnSelectLanguageToEdit.Name = "BtnSelectLanguageToEdit"
        Me.BtnSelectLanguageToEdit.Size = New System.Drawing.Size(110, 24)
        Me.BtnSelectLanguageToEdit.TabIndex = 2
        Me.BtnSelectLanguageToEdit.Text = "Select language"
        '
        'BtnUpdateLanguage
        '
        Me.BtnUpdateLanguage.Location = New System.Drawing.Point(296, 11)
        Me.BtnUpdateLanguage.Name = "BtnUpdateLanguage"
        Me.BtnUpdateLanguage.Size = New System.Drawing.Size(110, 24)
        Me.BtnUpdateLanguage.TabIndex = 3
        Me.BtnUpdateLanguage.Text = "Update"
        '
        'BtnSaveLanguageAs
        '
        Me.BtnSaveLanguageAs.Location = New System.Drawing.Point(412, 11)
        Me.BtnSaveLanguageAs.Name = "BtnSaveLanguageAs"
        Me.BtnSaveLanguageAs.Size = New System.Drawing.Size(90, 24)
        Me.BtnSaveLanguageAs.TabIndex = 4
        Me.BtnSaveLanguageAs.Text = "Save as..."
        '
        'btnDeleteLang
        '
        Me.btnDeleteLang.Location = New System.Drawing.Point(508, 11)
        Me.btnDeleteLang.Name = "btnDeleteLang"
        Me.btnDeleteLang.Size = New System.Drawing.Size(80, 24)
        Me.btnDeleteLang.TabIndex = 5
        Me.btnDeleteLang.Text = "Delete"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 53)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "Table of contents title"
        '
        'TxtTableOfContentsCaption
        '
        Me.TxtTableOfContentsCaption.Location = New System.Drawing.Point(152, 50)
        Me.TxtTableOfContentsCaption.Name = "TxtTableOfContentsCaption"
        Me.TxtTableOfContentsCaption.Size = New System.Drawing.Size(240, 20)
        Me.TxtTableOfContentsCaption.TabIndex = 6
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(412, 53)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = "Page text"
        '
        'TxtToolbarPageText
        '
        Me.TxtToolbarPageText.Location = New System.Drawing.Point(552, 50)
        Me.TxtToolbarPageText.Name = "TxtToolbarPageText"
        Me.TxtToolbarPageText.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarPageText.TabIndex = 7
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 81)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Help"
        '
        'TxtToolbarToc_Tooltip
        '
        Me.TxtToolbarToc_Tooltip.Location = New System.Drawing.Point(152, 78)
        Me.TxtToolbarToc_Tooltip.Name = "TxtToolbarToc_Tooltip"
        Me.TxtToolbarToc_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarToc_Tooltip.TabIndex = 8
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(412, 81)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Text = "Full screen"
        '
        'TxtToolbarFullScreen_Tooltip
        '
        Me.TxtToolbarFullScreen_Tooltip.Location = New System.Drawing.Point(552, 78)
        Me.TxtToolbarFullScreen_Tooltip.Name = "TxtToolbarFullScreen_Tooltip"
        Me.TxtToolbarFullScreen_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarFullScreen_Tooltip.TabIndex = 9
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(12, 109)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Text = "Sound"
        '
        'TxtToolbarSound_Tooltip
        '
        Me.TxtToolbarSound_Tooltip.Location = New System.Drawing.Point(152, 106)
        Me.TxtToolbarSound_Tooltip.Name = "TxtToolbarSound_Tooltip"
        Me.TxtToolbarSound_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarSound_Tooltip.TabIndex = 10
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(412, 109)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Text = "First page"
        '
        'TxtToolbarFirst_Tooltip
        '
        Me.TxtToolbarFirst_Tooltip.Location = New System.Drawing.Point(552, 106)
        Me.TxtToolbarFirst_Tooltip.Name = "TxtToolbarFirst_Tooltip"
        Me.TxtToolbarFirst_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarFirst_Tooltip.TabIndex = 11
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(12, 137)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Text = "Last page"
        '
        'TxtToolbarLast_Tooltip
        '
        Me.TxtToolbarLast_Tooltip.Location = New System.Drawing.Point(152, 134)
        Me.TxtToolbarLast_Tooltip.Name = "TxtToolbarLast_Tooltip"
        Me.TxtToolbarLast_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarLast_Tooltip.TabIndex = 12
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(412, 137)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Text = "Previous page"
        '
        'TxtToolbarPrevious_Tooltip
        '
        Me.TxtToolbarPrevious_Tooltip.Location = New System.Drawing.Point(552, 134)
        Me.TxtToolbarPrevious_Tooltip.Name = "TxtToolbarPrevious_Tooltip"
        Me.TxtToolbarPrevious_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarPrevious_Tooltip.TabIndex = 13
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(12, 165)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Text = "Next page"
        '
        'TxtToolbarNext_Tooltip
        '
        Me.TxtToolbarNext_Tooltip.Location = New System.Drawing.Point(152, 162)
        Me.TxtToolbarNext_Tooltip.Name = "TxtToolbarNext_Tooltip"
        Me.TxtToolbarNext_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarNext_Tooltip.TabIndex = 14
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(412, 165)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Text = "Print left page"
        '
        'TxtToolbarPrintLeft_Tooltip
        '
        Me.TxtToolbarPrintLeft_Tooltip.Location = New System.Drawing.Point(552, 162)
        Me.TxtToolbarPrintLeft_Tooltip.Name = "TxtToolbarPrintLeft_Tooltip"
        Me.TxtToolbarPrintLeft_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarPrintLeft_Tooltip.TabIndex = 15
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(12, 193)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Text = "Print right page"
        '
        'TxtToolbarPrintRight_Tooltip
        '
        Me.TxtToolbarPrintRight_Tooltip.Location = New System.Drawing.Point(152, 190)
        Me.TxtToolbarPrintRight_Tooltip.Name = "TxtToolbarPrintRight_Tooltip"
        Me.TxtToolbarPrintRight_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarPrintRight_Tooltip.TabIndex = 16
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(412, 193)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Text = "Zoom left page"
        '
        'TxtToolbarZoomLeft_Tooltip
        '
        Me.TxtToolbarZoomLeft_Tooltip.Location = New System.Drawing.Point(552, 190)
        Me.TxtToolbarZoomLeft_Tooltip.Name = "TxtToolbarZoomLeft_Tooltip"
        Me.TxtToolbarZoomLeft_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarZoomLeft_Tooltip.TabIndex = 17
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(12, 221)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Text = "Zoom right page"
        '
        'TxtToolbarZoomRight_Tooltip
        '
        Me.TxtToolbarZoomRight_Tooltip.Location = New System.Drawing.Point(152, 218)
        Me.TxtToolbarZoomRight_Tooltip.Name = "TxtToolbarZoomRight_Tooltip"
        Me.TxtToolbarZoomRight_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarZoomRight_Tooltip.TabIndex = 18
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(412, 221)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Text = "Start autoflip"
        '
        'TxtToolbarAutoPlayStart_Tooltip
        '
        Me.TxtToolbarAutoPlayStart_Tooltip.Location = New System.Drawing.Point(552, 218)
        Me.TxtToolbarAutoPlayStart_Tooltip.Name = "TxtToolbarAutoPlayStart_Tooltip"
        Me.TxtToolbarAutoPlayStart_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarAutoPlayStart_Tooltip.TabIndex = 19
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(12, 249)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Text = "Stop autoflip"
        '
        'TxtToolbarAutoPlayStop_Tooltip
        '
        Me.TxtToolbarAutoPlayStop_Tooltip.Location = New System.Drawing.Point(152, 246)
        Me.TxtToolbarAutoPlayStop_Tooltip.Name = "TxtToolbarAutoPlayStop_Tooltip"
        Me.TxtToolbarAutoPlayStop_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarAutoPlayStop_Tooltip.TabIndex = 20
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(412, 249)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Text = "Download PDF"
        '
        'TxtToolbarPDF_Tooltip
        '
        Me.TxtToolbarPDF_Tooltip.Location = New System.Drawing.Point(552, 246)
        Me.TxtToolbarPDF_Tooltip.Name = "TxtToolbarPDF_Tooltip"
        Me.TxtToolbarPDF_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarPDF_Tooltip.TabIndex = 21
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(12, 277)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Text = "Index"
        '
        'TxtToolbarIndex_Tooltip
        '
        Me.TxtToolbarIndex_Tooltip.Location = New System.Drawing.Point(152, 274)
        Me.TxtToolbarIndex_Tooltip.Name = "TxtToolbarIndex_Tooltip"
        Me.TxtToolbarIndex_Tooltip.Size = New System.Drawing.Size(240, 20)
        Me.TxtToolbarIndex_Tooltip.TabIndex = 22
        '
        'LblAlternativeHelp
        '
        Me.LblAlternativeHelp.AutoSize = True
        Me.LblAlternativeHelp.Location = New System.Drawing.Point(12, 308)
        Me.LblAlternativeHelp.Name = "LblAlternativeHelp"
        Me.LblAlternativeHelp.Text = "Text shown without the Flash player"
        '
        'txtAlternativeText
        '
        Me.txtAlternativeText.Location = New System.Drawing.Point(12, 328)
        Me.txtAlternativeText.Multiline = True
        Me.txtAlternativeText.Name = "txtAlternativeText"
        Me.txtAlternativeText.Size = New System.Drawing.Size(780, 60)
        Me.txtAlternativeText.TabIndex = 23
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.LblStatusAantalpaginas)
        Me.RibbonStatusBar.ItemLinks.Add(Me.TxtStatusAantalPaginas)
        Me.RibbonStatusBar.ItemLinks.Add(Me.TxtStatusCurrentOpenBook)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ConverterProgressBar)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 776)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1200, 24)
        '
        'ScreenSaverTimer
        '
        Me.ScreenSaverTimer.Interval = 1000
        '
        'Converter_Timer
        '
        Me.Converter_Timer.Interval = 1000
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 800)
        Me.Controls.Add(Me.XtraTabControl)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.Controls.Add(Me.MenuMain)
        Me.Controls.Add(Me.pccAppMenu)
        Me.MainMenuStrip = Me.MenuMain
        Me.Name = "FrmMain"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "WebbookBinder"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.FlashButtonBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageViewer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcAppMenuFileLabels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pccAppMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GallerySkins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gddFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPositions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryGradients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryAnimated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryImageBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryTiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryColorScheme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ApplicationMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.pccAppMenu.ResumeLayout(False)
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPageThumbs.ResumeLayout(False)
        Me.XtraTabControl.ResumeLayout(False)
        Me.XtraTabWebbrowser.ResumeLayout(False)
        Me.XtraTabPageMonitor.ResumeLayout(False)
        Me.Monitor.ResumeLayout(False)
        Me.PnlAchtergrondKleur.ResumeLayout(False)
        Me.PnlKnoppen.ResumeLayout(False)
        Me.PnlKnoppen.PerformLayout()
        Me.XtraTabSettings.ResumeLayout(False)
        Me.XtraTabSettings.PerformLayout()
        Me.XtraTabLanguage.ResumeLayout(False)
        Me.XtraTabLanguage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    'No image files come with the program: the ribbon's icons are drawn here.
    Private Shared Function DrawIcon(ByVal mark As String) As System.Drawing.Bitmap
        Dim bmp As New System.Drawing.Bitmap(16, 16)
        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
            Select Case mark
                Case "On"
                    g.FillPolygon(System.Drawing.Brushes.DimGray, New System.Drawing.Point() {New System.Drawing.Point(2, 6), New System.Drawing.Point(5, 6), New System.Drawing.Point(9, 2), New System.Drawing.Point(9, 14), New System.Drawing.Point(5, 10), New System.Drawing.Point(2, 10)})
                    g.DrawArc(System.Drawing.Pens.Green, 8, 4, 6, 8, -60, 120)
                Case "Off"
                    g.FillPolygon(System.Drawing.Brushes.DimGray, New System.Drawing.Point() {New System.Drawing.Point(2, 6), New System.Drawing.Point(5, 6), New System.Drawing.Point(9, 2), New System.Drawing.Point(9, 14), New System.Drawing.Point(5, 10), New System.Drawing.Point(2, 10)})
                    g.DrawLine(System.Drawing.Pens.Red, 10, 5, 15, 11)
                    g.DrawLine(System.Drawing.Pens.Red, 10, 11, 15, 5)
                Case "Pin"
                    g.FillEllipse(System.Drawing.Brushes.SteelBlue, 4, 4, 8, 8)
                Case Else
                    g.DrawEllipse(System.Drawing.Pens.Gray, 4, 4, 8, 8)
            End Select
        End Using
        Return bmp
    End Function
End Class
