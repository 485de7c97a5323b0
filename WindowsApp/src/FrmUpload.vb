Imports System.IO

''' <summary>
''' Uploads the saved book's folder (BookFilePath with index.html, resources, pages, zoompages and
''' pdf) by FTP. The four text boxes are the book's FTP settings: OpenBook fills them, SaveBook
''' stores them and ClearAllSettings empties them, so the form is closed, not disposed.
''' </summary>
Public Class FrmUpload

    Private Sub BtnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpload.Click

        If BookFilePath = "" OrElse Not Directory.Exists(BookFilePath) Then
            MessageBox.Show("There is no saved Webbook to upload.", "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ftp As New Chilkat.Ftp2
        Dim Uploaded As Boolean = False

        ftp.Hostname = TxtFtpServer.Text
        ftp.Username = TxtFtpLogin.Text
        ftp.Password = TxtFtpPassword.Text
        ftp.Passive = True

        Me.Cursor = Cursors.WaitCursor
        BtnUpload.Enabled = False
        LblStatus.Text = "Connecting to " & TxtFtpServer.Text & " ..."
        Application.DoEvents()

        If ftp.Connect() Then
            ' The book's files go straight into the FTP path, so index.html lands in that folder.
            If ChangeRemotePath(ftp, TxtFtpPath.Text) Then
                Uploaded = UploadFolder(ftp, New DirectoryInfo(BookFilePath))
            End If
            ftp.Disconnect()
        End If

        Me.Cursor = Cursors.Arrow
        BtnUpload.Enabled = True

        If Uploaded Then
            LblStatus.Text = "Upload complete."
            MessageBox.Show("The Webbook " & BookName & " has been uploaded to " & TxtFtpServer.Text & ".", "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            LblStatus.Text = "Upload failed."
            MessageBox.Show("The upload failed:" & vbCrLf & ftp.LastErrorText, "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Changes into the remote path one folder at a time, creating each folder that is missing. A
    ''' path starting with "/" is taken from the server's root, any other from the login folder.
    ''' </summary>
    Private Function ChangeRemotePath(ByVal ftp As Chilkat.Ftp2, ByVal RemotePath As String) As Boolean

        If RemotePath.StartsWith("/") Then
            If Not ftp.ChangeRemoteDir("/") Then Return False
        End If

        For Each RemoteDir As String In RemotePath.Split(New Char() {"/"c, "\"c}, StringSplitOptions.RemoveEmptyEntries)
            If Not ftp.ChangeRemoteDir(RemoteDir) Then
                If Not ftp.CreateRemoteDir(RemoteDir) Then Return False
                If Not ftp.ChangeRemoteDir(RemoteDir) Then Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Puts every file of LocalDir into the current remote folder, then each subfolder into a
    ''' remote folder of the same name. Stops at the first failure.
    ''' </summary>
    Private Function UploadFolder(ByVal ftp As Chilkat.Ftp2, ByVal LocalDir As DirectoryInfo) As Boolean

        For Each LocalFile As FileInfo In LocalDir.GetFiles()
            LblStatus.Text = "Uploading " & LocalFile.Name
            Application.DoEvents()
            If Not ftp.PutFile(LocalFile.FullName, LocalFile.Name) Then Return False
        Next

        For Each SubDir As DirectoryInfo In LocalDir.GetDirectories()
            ' A folder left from an earlier upload makes CreateRemoteDir fail, so only the change
            ' into it decides.
            ftp.CreateRemoteDir(SubDir.Name)
            If Not ftp.ChangeRemoteDir(SubDir.Name) Then Return False
            If Not UploadFolder(ftp, SubDir) Then Return False
            If Not ftp.ChangeRemoteDir("..") Then Return False
        Next

        Return True

    End Function

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub FrmUpload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblStatus.Text = ""
    End Sub

End Class
