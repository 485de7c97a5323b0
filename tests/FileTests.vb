Imports System.Reflection
Imports WindowsApp

''' <summary>Saving, opening, templates, preview, upload, registration and the help menu.</summary>
Public Class FileTests
    Private Shared ReadOnly UserTemplates As String = App.LinuxPath(DataPath & "\Templates\User Templates")

    ''' <summary>A new book with one portrait image imported as its first page.</summary>
    Private Shared Function BookWithPage(ByVal name As String) As String
        Dim dir As String = App.NewBook(name)
        Dim img As String = Path.Combine(Path.GetDirectoryName(dir), "portrait.jpg")
        Using b As New Drawing.Bitmap(400, 600)
            b.Save(img, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        App.Answer(img)
        App.Click(App.Main().BtnImportImage)
        Return dir
    End Function

    ''' <summary>Answers the InputBox of Save as template with name.</summary>
    Private Shared Function AnswerTemplateName(ByVal name As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of TextBox)().First().Text = name
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    ' Save writes the pages into the .wbb and gives the window back after its message,
    ' Save as copies the book folder and switches to the copy, and "Yes" to the save prompt on
    ' closing saves again.
    <Fact>
    Sub SaveSaveAsAndClosingPrompt()
        Dim dir As String = BookWithPage("saved")
        App.Click(App.Main().BtnSave)
        Dim wbb As New Settings(dir & ".wbb")
        Assert.Equal("1", wbb.Items("NumberOfPages"))
        Assert.EndsWith("page0001.jpg", CStr(wbb.Items("PageData1")))
        Assert.False(Bookhaschanges)
        Assert.True(App.Main().Enabled)

        Dim copy As String = Path.Combine(Path.GetDirectoryName(dir), "copies", "copy")
        Directory.CreateDirectory(Path.GetDirectoryName(copy))
        App.Answer(copy & ".wbb")
        App.Click(App.Main().BtnSaveBookAs)
        Assert.True(File.Exists(Path.Combine(copy, "pages", "page0001.jpg")))
        Assert.True(File.Exists(Path.Combine(copy, "index.html")))
        Assert.Equal("copy", BookName)
        Assert.Equal("copy", New Settings(copy & ".wbb").Items("BookName"))

        ' A save as whose folder cannot be made (a file stands there) is refused with a message,
        ' and the book stays the copy.
        Dim blocked As String = Path.Combine(Path.GetDirectoryName(copy), "blocked")
        File.WriteAllText(blocked, "")
        App.Answer(blocked & ".wbb", "OK")
        App.Click(App.Main().BtnSaveBookAs)
        Assert.Equal({"copy", "False"}, {BookName, File.Exists(blocked & ".wbb").ToString()})

        File.Delete(copy & ".wbb")
        Bookhaschanges = True
        Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
        App.Answer("Yes")
        App.CallMain("frmMain_FormClosing", App.Main(), closing)
        Assert.False(closing.Cancel)
        Assert.True(File.Exists(copy & ".wbb"))
    End Sub

    ' Open loads the chosen book, which Save then writes back in its own folder; a click on
    ' the recent-books list opens a book and keeps its pin, in the list and in the saved list file.
    <Fact>
    Sub OpenDialogAndRecentBooks()
        Dim first As String = App.NewBook("opened1")
        Dim second As String = App.NewBook("opened2")
        App.Answer(first & ".wbb")
        App.Click(App.Main().BtnOpen)
        Assert.Equal("opened1", BookName)
        Assert.Equal("opened1", App.Main().TxtStatusCurrentOpenBook.Caption)
        App.Main().TxtBackColor.EditValue = "654321"
        ' Cancel on the save prompt keeps the book and its unsaved changes.
        App.Main().BtnSelectBackcolor.EditValue = "&h654321"
        App.Answer("Cancel")
        App.Click(App.Main().BtnOpen)
        Assert.Equal({"opened1", "True"}, {BookName, Bookhaschanges.ToString()})
        App.Click(App.Main().BtnSave)
        Assert.Equal("654321", New Settings(first & ".wbb").Items("BackColor"))

        Dim panel As Control = CType(GetType(FrmMain).GetProperty("pcAppMenuFileLabels", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(App.Main()), Control)
        Dim entry As AppMenuFileLabel = panel.Controls.OfType(Of AppMenuFileLabel)().First(Function(l) App.LinuxPath(CStr(l.Tag)) = App.LinuxPath(second & ".wbb"))
        entry.Checked = True
        GetType(AppMenuFileLabel).GetMethod("Label_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(entry, New Object() {entry, EventArgs.Empty})
        Assert.Equal("opened2", BookName)
        Dim newest As AppMenuFileLabel = panel.Controls.OfType(Of AppMenuFileLabel)().First(Function(l) App.LinuxPath(CStr(l.Tag)) = App.LinuxPath(second & ".wbb"))
        Assert.True(newest.Checked)
        Assert.Contains(File.ReadAllLines(App.LinuxPath(DataPath & "\WBBMRUFiles.ini")), Function(s) App.LinuxPath(s) = App.LinuxPath(second & ".wbb,True"))
    End Sub

    ' Save as template writes the .wbt, its folder and the captured preview; the template
    ' then appears in the gallery, and a click on it gives a new book the template's colours.
    <Fact>
    Sub SaveAsTemplateAndNewBookFromGallery()
        Dim name As String = "tpl" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim tpl As String = Path.Combine(UserTemplates, name)
        Try
            App.NewBook("tplsource")
            App.Main().TxtBackColor.EditValue = "123456"
            App.Answer(AnswerTemplateName(name))
            App.Click(App.Main().btnSaveasTemplate)
            Assert.Equal("123456", New Settings(tpl & ".wbt").Items("BackColor"))
            Assert.True(File.Exists(Path.Combine(tpl, "resources", "webbookbinder.swf")))
            Using capture As Drawing.Image = Drawing.Image.FromFile(tpl & ".jpg")
                Assert.Equal(New Drawing.Size(192, 144), capture.Size)
            End Using

            Dim dir As String = App.NewBook("fromtemplate")
            Assert.NotEqual("123456", New Settings(dir & ".wbb").Items("BackColor"))
            Dim gallery = App.Main().GalleryTemplates.Gallery
            gallery.RaiseItemClick(gallery.Groups.Cast(Of DevExpress.XtraBars.Ribbon.GalleryItemGroup)().SelectMany(Function(g) g.Items.Cast(Of DevExpress.XtraBars.Ribbon.GalleryItem)()).First(Function(i) i.Caption = name))
            Application.DoEvents()
            Assert.Equal("123456", New Settings(dir & ".wbb").Items("BackColor"))
            Assert.Equal("fromtemplate", New Settings(dir & ".wbb").Items("BookName"))

            ' A step that keeps failing (a folder stands where the .tmp goes) ends with a message.
            Dim stuck As String = App.NewBook("stuck")
            Directory.CreateDirectory(stuck & ".tmp")
            App.Answer("OK")
            gallery.RaiseItemClick(gallery.Groups.Cast(Of DevExpress.XtraBars.Ribbon.GalleryItemGroup)().SelectMany(Function(g) g.Items.Cast(Of DevExpress.XtraBars.Ribbon.GalleryItem)()).First(Function(i) i.Caption = name))
            Assert.Equal(0, CType(GetType(App).GetField("Answers", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Queue(Of Object)).Count)
            Assert.Equal("stuck", BookName)
        Finally
            If Directory.Exists(tpl) Then Directory.Delete(tpl, True)
            File.Delete(tpl & ".wbt")
            File.Delete(tpl & ".jpg")
        End Try
    End Sub

    ' Save as template, harmless mistake: an empty template name saves nothing.
    <Fact>
    Sub EmptyTemplateNameIsRefused()
        App.NewBook("notemplate")
        Dim before As Integer = Directory.GetFileSystemEntries(UserTemplates).Length
        App.Answer(AnswerTemplateName(""))
        App.Click(App.Main().btnSaveasTemplate)
        Assert.Equal(before, Directory.GetFileSystemEntries(UserTemplates).Length)
    End Sub

    ' With the preview tab showing, Preview writes the book's XML before handing index.html to the opener
    ' (where none is installed Mono reports it), and the Flash preview tab holds the book's movie.
    <Fact>
    Sub PreviewWritesXmlAndFlashTabShowsBook()
        Dim dir As String = App.NewBook("previewed")
        Dim xml As String = Path.Combine(dir, "resources", "webbookbinder.xml")
        App.Main().XtraTabControl.SelectedTabPage = App.Main().XtraTabFlash
        File.Delete(xml)
        Try
            App.Click(App.Main().BtnPreview)
        Catch ex As ComponentModel.Win32Exception
        End Try
        Assert.True(File.Exists(xml))
        App.Click(App.Main().BtnRefreshBook)
        Assert.True(App.Main().XtraTabFlash.PageVisible)
        Assert.Contains(App.Main().XtraTabFlash.Controls.OfType(Of AxShockwaveFlashObjects.AxShockwaveFlash)(), Function(f) App.LinuxPath(f.Movie) = App.LinuxPath(dir & "/background.swf"))
    End Sub

    ' Upload is refused while the book has unsaved changes; once saved, the whole book
    ' folder lands in the FTP path on a local server.
    <Fact>
    Sub UploadRefusedWhileUnsavedThenCopiesBook()
        Dim root As String = Path.Combine(Path.GetTempPath(), "wbbftp" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(root)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim python As String = If(File.Exists("/usr/bin/python3"), "/usr/bin/python3", "python3")
        Dim server As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo(python, "-m pyftpdlib -i 127.0.0.1 -p " & port & " -w -d " & root & " -u u -P p") With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine()
        Try
            For i As Integer = 1 To 50
                Try
                    Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Dim dir As String = App.NewBook("uploaded")
            App.Main().XtraTabControl.SelectedTabPage = App.Main().XtraTabFlash
            File.Delete(Path.Combine(dir, "resources", "webbookbinder.xml"))
            Bookhaschanges = True
            App.Answer("OK")
            App.Click(App.Main().btnUploadBook)
            Assert.False(File.Exists(Path.Combine(dir, "resources", "webbookbinder.xml")))

            Bookhaschanges = False
            App.Answer(New Action(Of Form)(Sub(f)
                                               Dim u As FrmUpload = CType(f, FrmUpload)
                                               u.TxtFtpServer.Text = "127.0.0.1:" & port
                                               u.TxtFtpPath.Text = "site/book"
                                               u.TxtFtpLogin.Text = "u"
                                               u.TxtFtpPassword.Text = "p"
                                               u.BeginInvoke(New MethodInvoker(AddressOf u.BtnUpload.PerformClick))
                                           End Sub), "OK", New Action(Of Form)(Sub(f) CType(f, FrmUpload).BtnCancel.PerformClick()))
            App.Click(App.Main().btnUploadBook)
            Dim remote As String = Path.Combine(root, "site", "book")
            Assert.Equal(File.ReadAllText(Path.Combine(dir, "index.html")), File.ReadAllText(Path.Combine(remote, "index.html")))
            Assert.True(File.Exists(Path.Combine(remote, "resources", "webbookbinder.xml")))
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    ' A wrong key is refused, the program stays in trial mode and the entries are kept;
    ' without an e-mail address the button does nothing.
    <Fact>
    Sub RegisterRefusesWrongKey()
        Dim errorShown, emptyErrorShown As Boolean
        Dim licence As String = ""
        App.Answer(New Action(Of Form)(Sub(f)
                                           Dim r As FrmRegister = CType(f, FrmRegister)
                                           r.TxtName.Text = "Test User"
                                           r.Txtemail.Text = ""
                                           r.TxtKey.Text = "1111-1111-1111-1111"
                                           r.BtnMakeKey.PerformClick()
                                           emptyErrorShown = r.LblCodeError.Visible
                                           licence = WindowsApp.My.MySettings.Default.UserLicense
                                           r.Txtemail.Text = "test@example.org"
                                           r.TxtKey.Text = "1234-5678-9012-3456"
                                           r.BtnMakeKey.PerformClick()
                                           errorShown = r.LblCodeError.Visible And Not r.PctOk.Visible
                                           r.BtnCancel.PerformClick()
                                       End Sub))
        App.Click(App.Main().BtnRegister)
        Assert.False(emptyErrorShown)
        Assert.NotEqual("1111-1111-1111-1111", licence)
        Assert.True(errorShown)
        Assert.True(TrialVersion)
        Assert.Equal("1234-5678-9012-3456", WindowsApp.My.MySettings.Default.UserLicense)
        Assert.Equal("test@example.org", WindowsApp.My.MySettings.Default.UserEmail)
    End Sub

    ' The about box shows the version, Help hands the shipped help file to the help
    ' library, "Get toolbars" fails only for want of a desktop opener, and Exit with unsaved
    ' changes asks first (Cancel keeps the window).
    <Fact>
    Sub AboutHelpGetToolbarsAndExit()
        Dim version As String = ""
        App.Answer(New Action(Of Form)(Sub(f)
                                           version = CType(f, FrmAboutBox).LabelVersion.Text
                                           CType(f, FrmAboutBox).OKButton.PerformClick()
                                       End Sub))
        App.Click(App.Main().BtnAbout)
        Assert.Equal("Version " & WindowsApp.My.MyProject.Application.Info.Version.ToString(), version)

        App.Click(App.Main().BtnHelp)
        Assert.True(File.Exists(App.LinuxPath(HFile(1))))
        Dim opener As Boolean = Environment.GetEnvironmentVariable("PATH").Split(":"c).Any(Function(p) File.Exists(Path.Combine(p, "xdg-open")))
        Try
            App.Click(App.Main().BtnGetToolBarFromWebsite)
        Catch ex As ComponentModel.Win32Exception When Not opener
        End Try

        App.NewBook("exiting")
        Bookhaschanges = True
        App.Answer("Cancel")
        App.Click(App.Main().BtnExit)
        Assert.True(App.Main().Visible)
        Assert.True(Bookhaschanges)
        Bookhaschanges = False
    End Sub

    ' Rule: the book settings file reads back what was saved, markup characters and an
    ' encrypted FTP password included; a missing file gives no settings.
    <Fact>
    Sub SettingsSaveAndLoadRoundTrip()
        Dim f As String = Path.Combine(Path.GetTempPath(), "wbbsettings" & Guid.NewGuid().ToString("N") & ".wbb")
        Dim s As New Settings(f)
        Assert.Equal(0, s.Items.Count)
        s.Items("BookName") = "a <b> & ""c"""
        s.Items("FTPPassword") = Crypt("secret")
        s.Items("NumberOfPages") = 3
        s.SaveDOM(f, "BookSettings", False, f)
        Dim r As New Settings(f)
        Assert.Equal(3, r.Items.Count)
        Assert.Equal("a <b> & ""c""", r.Items("BookName"))
        Assert.Equal("secret", Crypt(CStr(r.Items("FTPPassword"))))
        Assert.Equal("3", r.Items("NumberOfPages"))
        File.Delete(f)
    End Sub

    ' Rule: VoerCommandUit runs a command line, quotes included, and returns what it printed.
    <Fact>
    Sub CommandLineOutputIsReturned()
        Assert.Equal("a  b" & vbLf, App.Main().VoerCommandUit("echo ""a  b"""))
    End Sub

    ' Rule: Crypt moves ASCII characters up by 128 and back, and leaves the caller's string alone.
    <Fact>
    Sub CryptIsItsOwnInverse()
        Assert.Equal(Chr(193), Crypt("A"))
        Assert.Equal("p@ss w0rd!", Crypt(Crypt("p@ss w0rd!")))
        Dim typed As String = "abc"
        Crypt(typed)
        Assert.Equal("abc", typed)
    End Sub

    ' Rule: CreateKey gives four groups of four digits, the same for the same name in any case
    ' (another application key than the program's, so no valid key is made).
    <Fact>
    Sub CreateKeyFormatAndNameCase()
        Dim key As String = CreateKey("TESTAPPKEY42", "Ann Example")
        Assert.Matches("^[0-9]{4}-[0-9]{4}-[0-9]{4}-[0-9]{4}$", key)
        Assert.Equal(key, CreateKey("TESTAPPKEY42", "ANN EXAMPLE"))
        Assert.NotEqual(key, CreateKey("TESTAPPKEY42", "Bob Example"))
    End Sub

    ' Rule: the recent-books list drops its placeholder for the first book, holds nine entries
    ' at most by trimming the oldest unpinned one, and keeps a pin when a book is re-added, also
    ' when it is spelt with "\" instead of "/".
    <Fact>
    Sub RecentListPlaceholderPinsAndNineAtMost()
        Dim kind As Type = GetType(FrmMain).GetNestedType("MRUArrayList", BindingFlags.NonPublic)
        Dim panel As New DevExpress.XtraEditors.PanelControl
        Dim list As ArrayList = CType(Activator.CreateInstance(kind, panel, New Drawing.Bitmap(1, 1), New Drawing.Bitmap(1, 1)), ArrayList)
        Dim insert As Action(Of String) = Sub(v) kind.GetMethod("InsertElement").Invoke(list, New Object() {v})
        insert("No Recent Books")
        insert("/b/pinned.wbb,True")
        Assert.Equal(New Object() {"/b/pinned.wbb"}, list.ToArray())
        For i As Integer = 1 To 10
            insert("/b/book" & i & ".wbb")
        Next
        Assert.Equal(9, list.Count)
        Assert.Contains("/b/pinned.wbb", list.ToArray())
        Assert.DoesNotContain("/b/book2.wbb", list.ToArray())
        Assert.Contains("/b/book3.wbb", list.ToArray())
        insert("/b/pinned.wbb")
        Assert.Equal("/b/pinned.wbb", list(0))
        Assert.True(panel.Controls.OfType(Of AppMenuFileLabel)().Single(Function(l) CStr(l.Tag) = "/b/pinned.wbb").Checked)
        Assert.Equal(9, panel.Controls.Count)
        insert("\b\pinned.wbb")
        Assert.Equal(9, list.Count)
        Assert.Equal(1, panel.Controls.OfType(Of AppMenuFileLabel)().Count(Function(l) App.LinuxPath(CStr(l.Tag)) = "/b/pinned.wbb"))
    End Sub
End Class
