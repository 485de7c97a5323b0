Partial Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents GalleryColorScheme As DevExpress.XtraBars.Ribbon.GalleryDropDown
    Friend WithEvents BarButtonItem23 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupForeColor As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BtnSelectToolbarBackColor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemToolbarBackColor As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents TxtToolbarBackColor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTxtToolbarBackColor As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BtnPickToolbarBackColor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageToolBarBackColor As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageColors As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup28 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BtnSwapColors As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnSelectLanguage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageTooltips As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPGTooltipcolor As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup34 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BtnEditLanguage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnSelectTooltipColor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemColorEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents TxtTooltipColor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTxtTooltipColor As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BtnPickTooltipColor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SliderTooltipAlpha As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemZoomTrackBar2 As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Friend WithEvents MenuLanguage As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BtnLanguage As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem6 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RepositoryItemTextEdit10 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents PopupMenu7 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents RibbonPageGroup6 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup14 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup33 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup35 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup36 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BtnSelectIndexBackcolor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemColorEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents BtnTooltipAlpha As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemZoomTrackBar3 As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Friend WithEvents BtnBackPanelAlpha As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnSaveColorScheme As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonGroup4 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BarButtonGroup5 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents btnRemoveToolbar As DevExpress.XtraBars.BarButtonItem
End Class
