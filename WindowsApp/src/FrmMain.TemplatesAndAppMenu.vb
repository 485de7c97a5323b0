' Builds the ribbon galleries for animated backgrounds, tiled backgrounds and templates, handles
' clicks on them, and runs the application-menu actions: opening a book, closing the form, the
' recent-books list and the page-button states. A background click copies the chosen file into the
' book's resources folder under a fixed name, stores that path in TileImage and sets Tiled. Each
' background click calls Generate_Code("ALL") before the copy and Generate_Code("XML") after it.
' Template loading, opening a book and closing the form all go through SaveBook and OpenBook, and
' share the Bookhaschanges and Converting flags. Recent-book entries are kept in a text file under
' DataPath, one line per entry.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Diagnostics
Imports System.Collections.Specialized
Imports System
Imports DevExpress.XtraBars.Ribbon

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declarations"

#End Region

#Region "Animated Background Gallery"

    Private Sub GalleryAnimated_Gallery_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GalleryAnimated.GalleryItemClick

        ' The full regeneration runs before TileImage changes, so it still uses the previous
        ' background.
        Generate_Code("ALL")
        GalleryAnimated.Gallery.MakeVisible(e.Item)
        ' The gallery item's Tag holds the full path of the picked thumbnail file, as set when the
        ' gallery was filled.
        TileImage = CStr(e.Item.Tag)

        ' The target name is fixed, so each pick replaces the previous animated background in the
        ' book.
        Dim filetocopy As String = BookFilePath & "\resources\backimage.swf"
        ' Teller is incremented even when the copy below fails.
        Teller += 1
        Try
            If My.Computer.FileSystem.FileExists(filetocopy) Then
                Try
                    ' A failed delete is ignored here, but CopyFile does not overwrite, so the
                    ' copy then throws and the catch below reports it.
                    My.Computer.FileSystem.DeleteFile(filetocopy)
                Catch ex As Exception

                End Try
            End If
            ' The animation is looked up next to the thumbnail by dropping the last four
            ' characters of its path. For example, "C:\bg\wave.png" gives "C:\bg\wave.swf".
            My.Computer.FileSystem.CopyFile(Mid(TileImage, 1, Len(TileImage) - 4) & ".swf", filetocopy)
            TileImage = filetocopy
        Catch ex As Exception
            MsgBox("Error while trying to copy background: " & Path.GetFileName(filetocopy))
            ' On failure TileImage keeps the thumbnail path, the check marks stay unchanged and no
            ' XML is generated.
            Exit Sub
        End Try

        Dim myGroup As GalleryItemGroup
        Dim myItem As GalleryItem
        ' Every item in every group is unchecked first, so only the clicked item shows as
        ' selected.
        For Each myGroup In GalleryAnimated.Gallery.Groups
            For Each myItem In myGroup.Items
                myItem.Checked = False
            Next
        Next
        e.Item.Checked = True
        Tiled = False
        Generate_Code("XML")

    End Sub

#End Region

#Region "TileBackground Gallery"

    Private Sub InitGalleryTile()
        'Init the gallery for background tiles in the ribbon
        Dim ind As Integer
        ' The ribbon is initialized before its gallery groups are indexed below.
        RibbonControl.ForceInitialize()
        Dim spath As String = Application.StartupPath & "\tiles\"
        Dim di As DirectoryInfo = New DirectoryInfo(spath)
        ' The returned index is the last group added. With subfolders A and B under tiles, A's
        ' images go into group 0 and an empty group is appended at index 1. B's images then go
        ' into group 1, group 2 is appended, and 2 is returned and removed. This relies on the
        ' gallery holding exactly one group at the start.
        ind = WorkWithDirectory(di, 0)
        GalleryTiles.Gallery.Groups.Remove(GalleryTiles.Gallery.Groups(ind))
    End Sub

    ''' <summary>
    ''' Files of aDir go into the group at GroupNr and that group takes aDir's name. The recursion
    ''' for a subfolder reuses the same GroupNr, so the subfolder's files and name land in that
    ''' group, and the group created for the subfolder is appended empty. The result is one more
    ''' than the group index used by the last subfolder.
    ''' </summary>
    Private Function WorkWithDirectory(ByVal aDir As DirectoryInfo, ByVal GroupNr As Integer) As Integer
        WorkWithFilesInDir(aDir, GroupNr)
        GalleryTiles.Gallery.Groups(GroupNr).Caption = aDir.Name
        Dim mfi As DirectoryInfo
        For Each mfi In aDir.GetDirectories
            Dim mGroup As New GalleryItemGroup
            mGroup.Caption = mfi.Name
            WorkWithDirectory(mfi, GroupNr)
            GalleryTiles.Gallery.Groups.Add(mGroup)
            GroupNr += 1
        Next
        Return GroupNr
    End Function

    Private Sub WorkWithFilesInDir(ByVal aDir As DirectoryInfo, ByVal GroupNr As Integer)
        Dim fi As FileInfo
        For Each fi In aDir.GetFiles
            Dim myItem As New GalleryItem
            ' A file that does not load as an image (e.g. a thumbnail cache) is skipped.
            Dim myimage As Image
            Try
                ' Image.FromFile keeps the file open while the image lives, so the tile files stay
                ' locked while the gallery shows them.
                myimage = Image.FromFile(fi.FullName.Replace("\", "/"))
            Catch ex As Exception
                Continue For
            End Try
            ' The Tag keeps the original path, which the click handler copies from.
            myItem.Tag = fi.FullName
            myItem.Image = myimage
            myItem.HoverImage = myimage
            GalleryTiles.Gallery.Groups(GroupNr).Items.Add(myItem)
        Next
    End Sub

    Private Sub GalleryTiles_Gallery_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GalleryTiles.ItemClick

        Generate_Code("ALL")
        GalleryTiles.Gallery.MakeVisible(e.Item)
        TileImage = CStr(e.Item.Tag)

        ' The extension is kept, so a tile "stone.jpg" becomes resources\backimage.jpg.
        Dim filetocopy As String = BookFilePath & "\resources\backimage" & Path.GetExtension(TileImage)
        Teller += 1
        Try
            If My.Computer.FileSystem.FileExists(filetocopy) Then
                Try
                    My.Computer.FileSystem.DeleteFile(filetocopy)
                Catch ex As Exception

                End Try
            End If
            My.Computer.FileSystem.CopyFile(TileImage, filetocopy)
            TileImage = filetocopy
        Catch ex As Exception
            MsgBox("Error while trying to copy background: " & Path.GetFileName(filetocopy))
            Exit Sub
        End Try

        Dim myGroup As GalleryItemGroup
        Dim myItem As GalleryItem
        For Each myGroup In GalleryTiles.Gallery.Groups
            For Each myItem In myGroup.Items
                myItem.Checked = False
            Next
        Next
        e.Item.Checked = True
        ' Tiled = True marks the background as a repeated tile, in contrast to the animated
        ' gallery, which sets it to False.
        Tiled = True
        Generate_Code("XML")

    End Sub

#End Region

#Region "Templates Gallery"

    Private Sub InitGalleryTemplates()
        'Init the gallery for Templates in the ribbon
        Dim ind As Integer
        RibbonControl.ForceInitialize()
        Dim spath As String = DataPath & "\Templates\"
        Dim di As DirectoryInfo = New DirectoryInfo(spath)
        ind = WorkWithDirectory_Templates(di, 0)
        ' Removes the empty group left at the end by WorkWithDirectory_Templates, which assumes
        ' the gallery holds exactly one group at the start.
        GalleryTemplates.Gallery.Groups.RemoveAt(GalleryTemplates.Gallery.Groups.Count - 1)
    End Sub

    ''' <summary>
    ''' Each subfolder appends a group, but the caption and files go to the group at GroupNr, which
    ''' is the group that already existed or was appended one iteration earlier. With subfolders A
    ''' and B, A fills group 0, B fills group 1, and the group appended last stays empty. mGroup.Tag
    ''' therefore holds the index of the group that receives the files, not the index of mGroup.
    ''' </summary>
    Private Function WorkWithDirectory_Templates(ByVal aDir As DirectoryInfo, ByVal GroupNr As Integer) As Integer
        Dim mfi As DirectoryInfo
        For Each mfi In aDir.GetDirectories
            Dim mGroup As New GalleryItemGroup
            mGroup.Caption = mfi.Name
            mGroup.Tag = GroupNr
            GalleryTemplates.Gallery.Groups.Add(mGroup)
            GalleryTemplates.Gallery.Groups(GroupNr).Caption = mfi.Name
            WorkWithFilesInTemplatesDir(mfi, GroupNr)
            GroupNr += 1
        Next
        Return GroupNr
    End Function

    Private Sub WorkWithFilesInTemplatesDir(ByVal aDir As DirectoryInfo, ByVal GroupNr As Integer)
        Dim NoImage As Boolean = False
        Dim fi As FileInfo
        For Each fi In aDir.GetFiles
            ' Only lower-case ".jpg" files count as template thumbnails, because the comparison is
            ' case-sensitive. Any other file is skipped.
            If Path.GetExtension(fi.Name) = ".jpg" Then
                Dim myimage As Image
                NoImage = False
                Try
                    myimage = Image.FromFile(fi.FullName.Replace("\", "/"))
                Catch ex As Exception
                    myimage = Nothing
                    NoImage = True
                End Try
                If NoImage = False Then
                    Dim myItem As New GalleryItem
                    ' The thumbnail points to the template file with the same name, e.g.
                    ' Templates\Blue\Ocean.jpg gives Templates\Blue\Ocean.wbt with caption and
                    ' hint "Ocean".
                    myItem.Tag = DataPath & "\Templates\" & aDir.Name & "\" & Path.GetFileNameWithoutExtension(fi.Name) & ".wbt"
                    myItem.Image = myimage
                    myItem.HoverImage = myimage
                    myItem.Caption = Path.GetFileNameWithoutExtension(CStr(myItem.Tag))
                    myItem.Hint = Path.GetFileNameWithoutExtension(CStr(myItem.Tag))
                    GalleryTemplates.Gallery.Groups(GroupNr).Items.Add(myItem)
                End If
            End If
        Next
    End Sub

    Private Sub Gallerytemplates_Gallery_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GalleryTemplates.ItemClick
        Dim TemplateFile As String

        TemplateFile = CStr(e.Item.Tag)

        XtraTabFlash.Focus()
        ' A template's assets live in a folder beside the .wbt that has the same name without the
        ' extension, e.g. ...\Blue\Ocean.
        Dim sourcepath As String = Path.GetDirectoryName(TemplateFile) & "\" & Path.GetFileNameWithoutExtension(TemplateFile)
        Try
            ' The last character of BookFilePath is dropped to give the destination folder, and
            ' existing files are overwritten.
            My.Computer.FileSystem.CopyDirectory(sourcepath, BookFilePath.Substring(0, BookFilePath.Length - 1), True)
        Catch ex As Exception
            ' If the folder copy fails, only the two swf files are copied. An exception here is
            ' not caught and ends the handler.
            My.Computer.FileSystem.CopyFile(sourcepath & "\background.swf", BookFilePath & "background.swf", True)
            My.Computer.FileSystem.CopyFile(sourcepath & "\webbookbinder.swf", BookFilePath & "webbookbinder.swf", True)
        End Try
        ' The steps run in this order: save to .tmp, load the template, save it under the current
        ' book's .wbb, reopen that .wbb, then delete the .tmp. Each step is tried up to 20 times,
        ' 50 ms apart; a step that still fails stops the load with a message.
        Dim Tries As Integer
        Tries = 0
        Do
            Try
                ' The current book is first saved to a .tmp file. The wait after a successful save
                ' also runs before the loop exits.
                SaveBook(BookRootPath & "\" & BookName & ".tmp", False, False, "")
                wait(50)
            Catch ex As Exception
                Tries += 1
                wait(50)
                If Tries < 20 Then Continue Do
                MsgBox("Error while loading the template: " & ex.Message)
                ' Leaving here skips the remaining steps and the code generation, so files written
                ' by earlier steps stay as they are.
                Exit Sub
            End Try
            Exit Do
        Loop

        Tries = 0
        Do
            Try
                ' OpenBook is called here with True as its second argument. Every other call in
                ' this file passes False.
                OpenBook(TemplateFile, True)
                wait(50)
            Catch ex As Exception
                Tries += 1
                wait(50)
                If Tries < 20 Then Continue Do
                MsgBox("Error while loading the template: " & ex.Message)
                Exit Sub
            End Try
            Exit Do
        Loop

        Tries = 0
        Do
            Try
                ' The loaded template is saved under the current book's name, so the book keeps
                ' its name and location with the template's content.
                SaveBook(BookRootPath & "\" & BookName & ".wbb", False, False, "")
                wait(50)
            Catch ex As Exception
                Tries += 1
                wait(50)
                If Tries < 20 Then Continue Do
                MsgBox("Error while loading the template: " & ex.Message)
                Exit Sub
            End Try
            Exit Do
        Loop
        Tries = 0
        Do
            Try
                OpenBook(BookRootPath & "\" & BookName & ".wbb", False)
                wait(50)
            Catch ex As Exception
                Tries += 1
                wait(50)
                If Tries < 20 Then Continue Do
                MsgBox("Error while loading the template: " & ex.Message)
                Exit Sub
            End Try
            Exit Do
        Loop

        Tries = 0
        Do
            Try
                ' The .tmp file is removed only after the .wbb has been reopened.
                File.Delete(BookRootPath & "\" & BookName & ".tmp")
                wait(50)
            Catch ex As Exception
                Tries += 1
                wait(50)
                If Tries < 20 Then Continue Do
                MsgBox("Error while loading the template: " & ex.Message)
                Exit Sub
            End Try
            Exit Do
        Loop
        ' Code is regenerated only when all five steps succeeded.
        Generate_Code("ALL")

    End Sub

    Private Sub BtnImportToolbar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub


#End Region

#Region "Open"

    Private Sub OpendialogProcedure(ByVal Filetype As String)
        ' The folder stored in settings is the dialog's starting folder. Only the branch with no
        ' unsaved changes updates it to the folder of the chosen file.
        Dim SelectedBookFolder As String = My.Settings.SelectedPathBook
        If Bookhaschanges = False Then
            Dim dialog As New OpenFileDialog
            dialog.Filter = Filetype
            dialog.Multiselect = False
            dialog.InitialDirectory = SelectedBookFolder
            dialog.FileName = BookName
            If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Only this branch checks the extension and whether the chosen name matches the open
            ' book. The two branches below open whatever file is chosen.
            If Path.GetExtension(dialog.FileName) = ".wbb" Then
                SelectedBookFolder = Path.GetDirectoryName(dialog.FileName)
                ' Books are compared by file name alone, so a .wbb with the same name in another
                ' folder is also refused.
                If Path.GetFileNameWithoutExtension(dialog.FileName) = BookName Then
                    MessageBox.Show("This Webbook is already open.", "WebbookBinder", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' BookName is set before OpenBook runs.
                    BookName = Path.GetFileNameWithoutExtension(dialog.FileName)
                    OpenBook(dialog.FileName, False)
                End If
            Else
                MessageBox.Show("The selected file is not a Webbookfile.", "Attention", MessageBoxButtons.OK)
                Exit Sub
            End If
        Else
            Dim _Result As DialogResult = MessageBox.Show("Save changes to active Webbook first?", "WebbookBinder", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If _Result = DialogResult.Yes Then
                ' The book is saved to BookRootPath under its current name before a new one is
                ' chosen.
                SaveBook(BookRootPath & "\" & BookName & ".wbb", False, False, "")
                frmSaveMessage.ShowDialog()
                wait(100)
                Dim dialog As New OpenFileDialog
                dialog.Filter = Filetype
                dialog.Multiselect = False
                dialog.FileName = BookName
                dialog.InitialDirectory = SelectedBookFolder
                If dialog.ShowDialog() = DialogResult.OK Then
                    BookName = Path.GetFileNameWithoutExtension(dialog.FileName)
                    OpenBook(dialog.FileName, False)
                End If
                dialog = Nothing
            ElseIf _Result = DialogResult.No Then
                Dim dialog As New OpenFileDialog
                dialog.Filter = Filetype
                dialog.Multiselect = False
                dialog.FileName = BookName
                dialog.InitialDirectory = SelectedBookFolder
                ' The Flash tab is made visible before the dialog opens, whether or not a file is
                ' then chosen.
                XtraTabFlash.PageVisible = True
                If dialog.ShowDialog() = DialogResult.OK Then
                    BookName = Path.GetFileNameWithoutExtension(dialog.FileName)
                    OpenBook(dialog.FileName, False)
                Else
                    Exit Sub
                End If
                dialog = Nothing
            Else
                Exit Sub
            End If
        End If
        'Kill converter if still running
        Dim aProc As Process()
        ' Any running page converter is stopped before the flag is cleared. The Exit Sub paths
        ' above (Cancel included) skip this step, the settings save and the clearing.
        aProc = Process.GetProcessesByName("wbbpageconverter")
        Dim proc As Process
        For Each proc In aProc
            ' Kill is called on every process with that name, not only on ones started by this
            ' form.
            proc.Kill()
        Next
        Converting = False

        ' The chosen folder is stored in the settings and saved at once, so the next dialog starts
        ' there.
        My.Settings.SelectedPathBook = SelectedBookFolder
        My.Settings.Save()
        Bookhaschanges = False
    End Sub
    Private Sub BtnOpen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnOpen.ItemClick

        ' Opening is refused during a conversion, so a running converter is never stopped from
        ' this button.
        If Converting = False Then
            OpendialogProcedure("(*.wbb)|*.wbb|Alle bestanden (*.*)|*.*")
            ' Unsaved changes that the dialog kept (Cancel) stay marked.
            Dim Changes As Boolean = Bookhaschanges
            ' Generate_Code runs even when the dialog was cancelled.
            Generate_Code("ALL")
            Bookhaschanges = Changes
        Else
            MessageBox.Show("Cannot load a new Webbook until conversion has finished.", "WebbookBinder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msg As String
        Dim result As DialogResult
        Dim aProc As Process()
        Dim proc As Process
        ' During a conversion no save prompt appears, and any unsaved changes are lost when the
        ' user confirms.
        If Converting = True Then
            msg = "Webbookbinder is still converting," & vbNewLine & "are you sure you want to exit?"
            result = MessageBox.Show(msg, "WebbookBinder", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If result = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        ElseIf Bookhaschanges = True Then
            msg = "Save changes?"

            result = MessageBox.Show(msg, "WebbookBinder", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                ' After a Yes the form closes right after the save. After a No it closes without
                ' saving.
                SaveBook(BookRootPath & "\" & BookName & ".wbb", False, False, "")
            ElseIf result = DialogResult.Cancel Then
                e.Cancel = True
                ' Cancel keeps the form open and calls ShowButtons before returning.
                ShowButtons()
                Exit Sub
            End If
        End If

        ' Converter processes are stopped only when the close went ahead during a conversion.
        If Converting = True Then
            aProc = Process.GetProcessesByName("wbbpageconverter")
            For Each proc In aProc
                proc.Kill()
            Next
        End If
    End Sub

#End Region

#Region "Get Toolbar from website"
    Private Sub BtnGetToolBarFromWebsite_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnGetToolBarFromWebsite.ItemClick

        Dim proc As New Process
        ' Outside Unix the address itself is the file to start, which needs the process to be
        ' started through the shell so the default browser opens it.
        proc.StartInfo.FileName = "http://www.toolbar-downloads.example/?ID=downloads"
        ' Mono hands no URL to the desktop's opener (mono/mono#19836); xdg-open is started instead.
        If Environment.OSVersion.Platform = PlatformID.Unix Then proc.StartInfo.Arguments = """" & proc.StartInfo.FileName & """" : proc.StartInfo.FileName = "xdg-open"
        proc.StartInfo.Verb = "Open"
        proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        proc.Start()

    End Sub

#End Region

#Region "Most recent booklist"

    Private Sub InitMostRecentFiles(ByVal arList As MRUArrayList)
        Dim tempString As String
        Dim sr As StreamReader
        Dim sfile As String = DataPath & "\" & mrfFileName

        ' With no list file, the list gets one placeholder entry. OnLabelClicked ignores that
        ' entry and Write2INI strips it.
        If Not File.Exists(sfile) Then
            AddToMostRecentFiles("No Recent Books", arList)
            Exit Sub
        End If
        sr = File.OpenText(sfile)
        tempString = sr.ReadLine()
        While Not tempString Is Nothing
            ' Each line is passed to InsertElement as a whole, in file order, from first line to
            ' last.
            AddToMostRecentFiles(tempString, arList)
            tempString = sr.ReadLine()
        End While
        sr.Close()
        sr = Nothing
    End Sub

    Private Sub SaveMostRecentFiles(ByVal arList As MRUArrayList)
        Dim sw As StreamWriter

        Try
            sw = File.CreateText(DataPath & "\" & mrfFileName)
            ' Entries are written from the highest index down to 0, each as "name,checked". For
            ' example, an entry "C:\b.wbb" that is checked gives "C:\b.wbb,True".
            For i As Integer = arList.Count - 1 To 0 Step -1
                'Saves the checked state with the most recently used list
                sw.WriteLine(String.Format("{0},{1}", arList.Item(i).ToString(), arList.GetLabelChecked(arList.Item(i).ToString())))
            Next
            sw.Close()
            sw = Nothing
            ' Write2INI rereads WBBMRUFiles.ini in DataPath. Any exception in it or in the write
            ' above is swallowed, so the list may go unsaved without notice.
            Write2INI()
        Catch e As Exception
        End Try

        Me.Refresh()
    End Sub


    ''' <summary>
    ''' The file is read fully into memory before it is reopened for writing, because the writer
    ''' would empty it.
    ''' </summary>
    Private Sub Write2INI()
        Dim tempstring As String
        'first read the file and make a SringCollection 
        Dim sr As New StreamReader(DataPath & "\WBBMRUFiles.ini")
        Dim s1 As New StringCollection
        While Not sr.EndOfStream
            tempstring = sr.ReadLine
            s1.Add(tempstring)
        End While
        sr.Close()
        sr = Nothing
        Dim sw As New StreamWriter(DataPath & "\WBBMRUFiles.ini")
        For Each tempstring In s1
            ' Any line containing the placeholder text is dropped, and every other line is written
            ' back unchanged.
            If Not tempstring.Contains("No Recent Books") Then
                sw.WriteLine(tempstring)
            End If
        Next
        sw.Close()
        sw = Nothing
    End Sub

    Private Sub AddToMostRecentFiles(ByVal name As String, ByVal arList As MRUArrayList)
        arList.InsertElement(name)
    End Sub

    Private Sub OnLabelClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The sender's text is taken as the book path, and clicking the placeholder entry does
        ' nothing.
        If sender.ToString <> "No Recent Books" Then

            ' The menu is hidden and the form repainted before the book loads.
            ApplicationMenu1.HidePopup()
            Me.Refresh()

            OpenBook(sender.ToString, False)

            XtraTabFlash.Focus()
            Generate_Code("ALL")
        End If
    End Sub
#End Region

#Region "Register"

    Private Sub BtnRegister_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnRegister.ItemClick
        FrmRegister.ShowDialog()
    End Sub

#End Region

#Region "WebbookBinder Info"

    Private Sub BtnAbout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnAbout.ItemClick
        FrmAboutBox.ShowDialog()
    End Sub


#End Region

#Region "Exit WebbookBinder"

    Private Sub BtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnExit.ItemClick
        Me.Close()
    End Sub

#End Region

#Region "Show Page ribbon"

    Private Sub ZetPageRibbonKlaar(ByVal PageNummer As Integer)
        BtnPageTearOff.Enabled = True
        BtnPageDelete.Enabled = True
        TxtPageTitle.Enabled = True
        ' Column 3 of the page's row in Pagina fills the title box. Column 4 sets the tear-off
        ' button when it converts to a Boolean. If it does not, the button's state is left as it
        ' was.
        TxtPageTitle.EditValue = Pagina(PageNummer, 3)
        Try
            BtnPageTearOff.Down = CBool(Pagina(PageNummer, 4))
        Catch ex As Exception
        End Try

        ' Cases are tested in order. Page 0 matches first, then LastPage, then 1. With only one
        ' page after the cover (LastPage = 1), that page gets the LastPage setting: back buttons
        ' disabled, forward buttons enabled. With LastPage = 5, page 3 gets all four move buttons
        ' enabled.
        Select Case PageNummer
            Case 0
                'Cover page
                BtnPageTearOff.Enabled = False
                ' The cover page cannot be torn off, deleted, moved or retitled.
                BtnPageDelete.Enabled = False
                BtnPageMoveBack.Enabled = False
                BtnPageToBack.Enabled = False
                BtnPageMoveForward.Enabled = False
                BtnPageToFront.Enabled = False
                TxtPageTitle.Enabled = False
            Case LastPage
                BtnPageMoveBack.Enabled = False
                BtnPageToBack.Enabled = False
                BtnPageMoveForward.Enabled = True
                BtnPageToFront.Enabled = True
            Case 1
                BtnPageMoveBack.Enabled = True
                BtnPageToBack.Enabled = True
                BtnPageMoveForward.Enabled = False
                BtnPageToFront.Enabled = False
            Case Else
                BtnPageMoveBack.Enabled = True
                BtnPageToBack.Enabled = True
                BtnPageMoveForward.Enabled = True
                BtnPageToFront.Enabled = True
        End Select

    End Sub

#End Region

End Class
