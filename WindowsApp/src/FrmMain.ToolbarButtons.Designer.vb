Partial Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents Rep_ChkToolbarTooltips As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents SliderToolbarAlpha As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTrackBar2 As DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
    Friend WithEvents BtnGroupToolbarButtonsRight As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents ChkToolbarToc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarFullScreen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarSound As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarZoom As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarNextPrevious As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonGroup3 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents BtnGroupToolbarButtonsLeft As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents ChkToolbarNextPrevious_copy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarPrint_copy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarFirstLast_copy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarZoom_copy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarNumbers As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarAutoflip As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarIndex As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkToolbarFirstLast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnGroupToolbarbuttonsPageNumber As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents chkSelectAll As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarButtonGroup6 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents RibbonPageGroup23 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageButtonColor As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarEditItem2 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BtnSelectButtonColor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemColorEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents TxtButtonColor As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RibbonPageGroup26 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BtnPickButtonColor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnSoundEnable As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ChkEmboss As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ChkHideLogo As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents TxtIndexTitle As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTxtButtonColor As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit8 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BtnColorScheme As DevExpress.XtraBars.BarButtonItem
End Class
