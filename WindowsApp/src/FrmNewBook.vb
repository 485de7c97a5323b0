' Collects a folder and a name, then creates a new Webbook as an empty .wbb file in that folder
' plus a subfolder named after the book. Load fills the folder box from the saved setting, or from
' a Webbooks folder under My Documents. The OK button, or Enter in the name box, checks that the
' folder exists and runs OpenNewBookNow. That method resets the main form, sets the shared
' BookName, BookFilePath and BookRootPath values and saves the root path. Cancel sets the shared
' ClickedCancel flag, which Load clears again.
Imports System.IO

Public Class FrmNewBook

    Private Sub BtnOpenBookRootPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenBookRootPath.Click

        Dim myFolderBrowser As New FolderBrowserDialog

        Try
            With myFolderBrowser
                ' The browser opens at the typed folder if it exists, otherwise at the default
                ' Webbooks folder.
                If Directory.Exists(txtfilepath.Text) Then
                    .SelectedPath = txtfilepath.Text
                Else
                    .SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Webbooks"
                End If
                If .ShowDialog = DialogResult.OK Then
                    txtfilepath.Text = .SelectedPath
                    ' Load offers this remembered folder the next time the dialog opens.
                    My.Settings.SelectedPathBook = myFolderBrowser.SelectedPath
                End If
            End With

        Catch ex As Exception

        End Try

        myFolderBrowser.Dispose()

    End Sub

    Private Sub BtnSaveOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSaveOptions.Click

        If Directory.Exists(txtfilepath.Text) Then
            Call OpenNewBookNow()
        Else
            MessageBox.Show("Path does not exist, please choose a different path.", _
            "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        ClickedCancel = True
        Me.Close() : Me.Dispose()

    End Sub

    Private Sub FrmNewBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Directory.Exists(My.Settings.SelectedPathBook) Then
            txtfilepath.Text = My.Settings.SelectedPathBook
        Else
            txtfilepath.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Webbooks"
        End If

        txtfilename.Text = "book1"
        txtfilename.Focus()
        txtfilename.SelectAll()

        ClickedCancel = False

    End Sub

    Private Sub OpenNewBookNow()

        Dim result As DialogResult

        ' Only the name is compared, so the open book's name is refused even in a different
        ' folder.
        If txtfilename.Text = BookName Then
            MessageBox.Show("The Webbook: " & txtfilename.Text & " is open, you cannot overwrite an open Webbook.", _
            "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtfilename.Text = vbNullString Then
            MessageBox.Show("Filename cannot be empty, please enter a filename", _
             "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Folder, name and extension are joined as typed, so a name entered as "a.wbb" is checked
        ' as "a.wbb.wbb".
        If File.Exists(txtfilepath.Text & "\" & txtfilename.Text & ".wbb") Then
            result = MessageBox.Show(txtfilename.Text & " already exists." & vbCrLf & _
            "Do you want to overwrite it?", _
            "WebbookBinder", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If result = DialogResult.Yes Then
                File.Delete(txtfilepath.Text & "\" & txtfilename.Text & ".wbb")
            Else
                txtfilename.Focus()
                txtfilename.SelectAll()
                Exit Sub
            End If
        End If

        ' The main form is cleared only after every check has passed, so declining the overwrite
        ' leaves the open book untouched.
        FrmMain.ClearAllSettings()

        BookName = txtfilename.Text
        ' Any extension is stripped from the name and a trailing backslash kept: folder C:\Books
        ' and name book1 give C:\Books\book1\.
        BookFilePath = txtfilepath.Text & "\" & System.IO.Path.GetFileNameWithoutExtension(txtfilename.Text) & "\"
        BookRootPath = txtfilepath.Text

        ' One trailing backslash is dropped so the .wbb path below gets a single separator:
        ' C:\Books\ becomes C:\Books.
        If Mid(BookRootPath, Len(BookRootPath), 1) = "\" Then
            BookRootPath = Mid(BookRootPath, 1, Len(BookRootPath) - 1)
        End If

        Try
            ' If the book folder already exists, the gallery is emptied and the viewer shows a
            ' placeholder image, but the folder's files are not deleted.
            If Directory.Exists(BookFilePath) Then
                FrmMain.Gallery1.Items.Clear()
                FrmMain.ImageViewer.FileName = Application.StartupPath & "\Attributes\nothing.bmp"
            End If
            Directory.CreateDirectory(BookFilePath)
            ' File.Create returns an open stream, and Close releases it so the empty file is not
            ' left locked.
            File.Create(BookRootPath & "\" & BookName & ".wbb").Close()
        Catch ex As Exception
            ' On failure the dialog stays open and the settings are not saved, but the shared Book
            ' values already hold the new names.
            MsgBox("Could not create " & BookRootPath & "\!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "WebbookBinder")
            Exit Sub
        End Try

        My.Settings.BookRootPath = BookRootPath
        My.Settings.Save()

        FrmMain.TxtStatusCurrentOpenBook.Caption = BookName
        FrmMain.XtraTabFlash.PageVisible = True

        FrmMain.btnSaveasTemplate.Enabled = True
        ' A newly created book starts with no unsaved changes.
        Bookhaschanges = False

        Me.Close() : Me.Dispose()

    End Sub

    Private Sub txtfilename_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfilename.KeyDown

        ' Enter does what the OK button does, folder check included.
        If e.KeyCode = Keys.Enter Then
            BtnSaveOptions.PerformClick()
        End If

    End Sub

    Private Sub txtfilepath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfilepath.TextChanged

    End Sub

End Class
