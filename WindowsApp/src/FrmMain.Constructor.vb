' Builds the main ribbon form: the constructor runs the designer's InitializeComponent and then
' nine gallery setup calls in fixed order. Field initializers, which run right after MyBase.New,
' first create the FTP client and set the recent-files list name.
Imports System.Threading
Imports WebBookBinder.Session
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichTextEdit
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Utils


Imports WebBookBinder.OfficeDoc
Imports Ionic.Zip
Imports WindowsApp.ExtensionMethods
Imports Chilkat

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this client's events.
    ''' </summary>
    Private WithEvents ftpObj As Chilkat.Ftp2 = New Chilkat.Ftp2()

    Dim mrfFileName As String = "WBBMRUFiles.ini"

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        'Add any initialization after the InitializeComponent() call.
        InitializeComponent()
        ' Runs after InitializeComponent, so any designer-created controls these calls use already
        ' exist.
        InitColorScheme()
        InitFontGallery()
        InitToolbarGallery()
        InitSkinGallery()
        InitGalleryTile()
        InitBackImageGallery()
        InitAnimatedGallery()
        InitGalleryTemplates()
        InitGradientGallery()
    End Sub


End Class
