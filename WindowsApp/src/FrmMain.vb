' Declares the main window as a DevExpress ribbon form. Its controls are held as WithEvents fields
' so that handler methods in the partial class can bind to them with Handles clauses. The controls
' include file, color and font dialogs, ribbon pages and groups with their check, edit and gallery
' items, a navigation bar with a splitter, a timer, and two hosted Shockwave Flash players. The
' form also imports GDI functions for copying pixels between device contexts and for reading
' single pixels. It keeps two pieces of private state: an abort flag and a list field.
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.InteropServices
Imports AxSCRIBBLELib
Imports System.Web
Imports System.Management
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports AxShockwaveFlashObjects
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.ConstrainedExecution
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handles clauses bind to whichever object a WithEvents field holds at the moment, so
    ''' assigning a new instance to any of these fields moves the handlers to the new object and
    ''' detaches them from the old one; setting a field to Nothing silently stops its handlers from
    ''' firing.
    ''' </summary>
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents SaveFileDialog As SaveFileDialog
    Friend WithEvents BtnLaatstePagina1 As Button
    Friend WithEvents ToolTipGeneral As System.Windows.Forms.ToolTip
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread through the message loop, so its handler
    ''' can touch controls directly, but a long-running handler delays painting and input until it
    ''' returns.
    ''' </summary>
    Friend WithEvents ScreenSaverTimer As System.Windows.Forms.Timer
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPageBegin As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BtnImportPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents BtnImportImage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonGroupInsert As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageLogo As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents NavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents ApplicationMenu1 As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents BtnNewFromTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Icons16 As DevExpress.Utils.ImageCollection
    Friend WithEvents NavBarGroup2 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroup3 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarPages As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents SplitterControl As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents ChkPageBorder As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ChkWireBinding As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RepositoryItemRadioGroup1 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Friend WithEvents RibbonPageGroup8 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' A BarEditItem only hosts an editor: its EditValue carries the current value, while the
    ''' paired repository item holds the editor settings such as a spin range, so limits must be
    ''' changed on the repository item, not on the bar item.
    ''' </summary>
    Friend WithEvents TxtLogoXOffset As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemLogoX As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents TxtLogoYOffset As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemLogoY As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents RepositoryItemBackcolor As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEditItem5 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BtnPickLogo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnLogoPosition As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A GalleryDropDown is a popup gallery that opens from the ribbon item it is assigned to, so
    ''' items added here appear only when that item's dropdown is shown.
    ''' </summary>
    Friend WithEvents LogoPositions As DevExpress.XtraBars.Ribbon.GalleryDropDown
    ''' <summary>
    ''' A PopupMenu has no place of its own on the ribbon; it appears only when an item's dropdown
    ''' points at it or when code shows it at a position.
    ''' </summary>
    Friend WithEvents MenuNew As DevExpress.XtraBars.PopupMenu
    Friend WithEvents ApplicationMenu2 As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents RibbonPageToolbar As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ChkToolbarAbove As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ChkToolbarBellow As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup7 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup10 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BtnRefreshBook As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup11 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemRangeTrackBar1 As DevExpress.XtraEditors.Repository.RepositoryItemRangeTrackBar
    Friend WithEvents GalleryGradients As DevExpress.XtraBars.Ribbon.GalleryDropDown
    Friend WithEvents RibbonPageExtra As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ChkCenterSinglePage As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ChkGlossyPages As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RibbonPageGroup19 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup20 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup27 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemZoomTrackBar4 As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
    Friend WithEvents RibbonPageGroup37 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup38 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ChkStartAutoFlip As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ChkOversized As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarAutoFlipInterval As DevExpress.XtraBars.BarEditItem
    ''' <summary>
    ''' The track bar's Minimum and Maximum bound the values BarAutoFlipInterval can report, and
    ''' Tick values are whole steps, so any unit conversion of the interval happens wherever
    ''' EditValue is read.
    ''' </summary>
    Friend WithEvents Rep_BarAutoFlipInterval As DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
    Friend WithEvents ChkRepeatAutoflip As DevExpress.XtraBars.BarEditItem
    Friend WithEvents Rep_ChkRepeatAutoflip As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents TxtOversizedTop As DevExpress.XtraBars.BarEditItem
    Friend WithEvents Rep_TxtOversizedTop As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents TxtOversizedSide As DevExpress.XtraBars.BarEditItem
    Friend WithEvents Rep_OversizedSide As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents RepositoryItemTextEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarStaticItem4 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem5 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents RibbonPageGroup39 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageZoom As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup40 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup41 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemFontEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents TxtMaxZoomLevel As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTrackBar3 As DevExpress.XtraEditors.Repository.RepositoryItemTrackBar
    Friend WithEvents RepositoryItemRadioGroup2 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Friend WithEvents RepositoryItemRadioGroup3 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Friend WithEvents RepositoryItemRadioGroup4 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Friend WithEvents BarButtonZoomBoxLeftTop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ChkZoomPanButtons As DevExpress.XtraBars.BarEditItem
    Friend WithEvents Rep_ChkZoomPanButtons As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemMRUEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemMRUEdit
    Friend WithEvents Rep_CmbToolboxPosition As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GalleryZoomBoxPosition As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents TxtControlBoxMargin As DevExpress.XtraBars.BarEditItem
    Friend WithEvents Rep_TxtControlBoxMargin As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents TxtInitZoomPercentage As DevExpress.XtraBars.BarEditItem
    Friend WithEvents Rep_TxtInitZoomPercentage As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    ''' <summary>
    ''' The Ax wrapper hosts the Flash ActiveX control; its OCX properties and methods throw
    ''' InvalidActiveXStateException until the control has been created on a sited form, and the
    ''' control must be registered on the machine for creation to succeed.
    ''' </summary>
    Friend WithEvents Flashbook1 As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents Flashbook2 As AxShockwaveFlashObjects.AxShockwaveFlash

#Region "Windows api enhances transparency render speed"
    ''' <summary>
    ''' dwRop is a GDI raster-operation code applied per pixel; the call returns False on failure.
    ''' Because SetLastError is not enabled on this import, Marshal.GetLastWin32Error does not
    ''' reflect a failure here. Both device contexts must stay valid for the whole call.
    ''' </summary>
    <DllImport("gdi32.dll")> _
    Private Shared Function BitBlt( _
    ByVal hdcDest As IntPtr, ByVal nXDest As Integer, _
    ByVal nYDest As Integer, ByVal nWidth As Integer, _
    ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, _
    ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
    ByVal dwRop As Integer) As Boolean
    End Function
    ''' <summary>
    ''' Declare Auto marshals the strings as Unicode and binds to CreateDCW on Windows NT-based
    ''' systems. A DC returned by CreateDC must be freed with DeleteDC, not ReleaseDC; it returns
    ''' IntPtr.Zero when creation fails.
    ''' </summary>
    Declare Auto Function CreateDC Lib "gdi32" Alias _
       "CreateDC" (ByVal lpDriverName As String, _
       ByVal lpDeviceName As String, ByVal lpOutput As String, _
       ByVal lpInitData As IntPtr) As IntPtr
    ''' <summary>
    ''' Call this once for each handle from CreateDC; using the handle afterwards, or deleting it
    ''' twice, is invalid.
    ''' </summary>
    Declare Function DeleteDC Lib "gdi32" (ByVal hdc As IntPtr) As Boolean
    ''' <summary>
    ''' The result is a COLORREF laid out as &amp;H00BBGGRR, so pure red reads as 255 and pure blue
    ''' as 16711680. ColorTranslator.FromWin32 turns it into a Color. A point outside the clipping
    ''' region yields CLR_INVALID, which arrives here as -1 because the return type is a signed
    ''' Int32.
    ''' </summary>
    Declare Function GetPixel Lib "gdi32" ( _
      ByVal hdc As IntPtr, _
      ByVal x As Int32, _
       ByVal y As Int32) As Int32
#End Region
    ''' <summary>
    ''' This flag starts as False because it is a Boolean field, and being Private it can be read or
    ''' changed only inside this class.
    ''' </summary>
    Private AbortButtonPressed As Boolean
    ''' <summary>
    ''' This field is Nothing until assigned, so any member access made before the assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Private arMRUList As MRUArrayList
End Class
