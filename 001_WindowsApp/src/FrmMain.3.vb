Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports System.Drawing.Imaging
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.Utils.Gesture
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports Elegant.Ui
Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function VoerCommandUit(ByVal Command As String) As String
        Dim myProcess As New Process()

        Dim reader As StreamReader
        reader = myProcess.StandardOutput
        ' ReadToEnd blocks until the output stream closes, so this call returns only once the
        ' process has finished writing its output.
        VoerCommandUit = reader.ReadToEnd
    End Function
End Class
