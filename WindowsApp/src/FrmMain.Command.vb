' Runs a command line through the platform's shell and returns whatever the command wrote to
' standard output.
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
        ' The command line runs through the command interpreter (the shell under Mono), which
        ' gets it as one argument.
        myProcess.StartInfo.FileName = "cmd.exe"
        myProcess.StartInfo.Arguments = "/c " & Command
        ' Backslashes are escaped before quotes so the quote escapes are not doubled, and the
        ' whole command is then quoted; for example, say "a" becomes -c "say \"a\"".
        If Environment.OSVersion.Platform = PlatformID.Unix Then myProcess.StartInfo.FileName = "/bin/sh" : myProcess.StartInfo.Arguments = "-c """ & Command.Replace("\", "\\").Replace("""", "\""") & """"
        myProcess.StartInfo.UseShellExecute = False
        ' Redirecting output only works with UseShellExecute set to False above.
        myProcess.StartInfo.RedirectStandardOutput = True
        myProcess.StartInfo.CreateNoWindow = True
        myProcess.Start()

        Dim reader As StreamReader
        reader = myProcess.StandardOutput
        ' ReadToEnd blocks until the command closes its output, and standard error is not
        ' captured.
        VoerCommandUit = reader.ReadToEnd
    End Function
End Class
