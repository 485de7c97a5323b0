Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Reflection
Imports WindowsApp
Imports WindowsApp.Public1

Public Class BookTests
    ' The window's galleries, language menu and recent-books list are filled at start, and
    ' a .wbb handed to the program (FrmMain_Load passes it to OpenBook) opens.
    <Fact>
    Sub StartFillsGalleriesAndOpensBook()
        Dim f As FrmMain = App.Main()
        For Each g As Object In New Object() {f.RGBiFont, f.GalleryCurrentToolbar, f.GallerySkins, f.GalleryTiles, f.GalleryImageBack, f.GalleryAnimated, f.GalleryTemplates, f.GalleryGradients, f.GalleryColorScheme, f.GalleryZoomBoxPosition, f.LogoPositions}
            Dim n As Integer = 0
            For Each gr As Object In g.Gallery.Groups
                n += gr.Items.Count
            Next
            Assert.True(n > 0, g.Name)
        Next
        Assert.True(f.MenuLanguage.ItemLinks.Count > 0)
        Assert.True(CType(GetType(FrmMain).GetField("arMRUList", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ArrayList).Count > 0)
        Dim dir As String = App.NewBook("startbook")
        App.NewBook("otherbook")
        f.OpenBook(dir & ".wbb", False)
        Assert.Equal("startbook", BookName)
        Assert.Equal("startbook", f.TxtStatusCurrentOpenBook.Caption)
    End Sub

    ' The New button makes the folder, the .wbb, the resources, index.html and the XML.
    <Fact>
    Sub NewBookWritesFolderWbbAndResources()
        Dim dir As String = App.NewBook("book1")
        Assert.True(File.Exists(dir & ".wbb"))
        Assert.True(File.Exists(Path.Combine(dir, "index.html")))
        Assert.True(File.Exists(Path.Combine(dir, "resources", "webbookbinder.xml")))
        Assert.True(File.Exists(Path.Combine(dir, "resources", "webbookbinder.swf")))
        ' An empty book shows four blank pages.
        Assert.EndsWith("</PageflipDataSet>", Xml(dir).TrimEnd())
        Assert.Equal(4, Count(Xml(dir), "pages/blancpage.jpg"))
        Assert.True(File.Exists(Path.Combine(dir, "pages", "blancpage.jpg")))
    End Sub

    ' New book, harmless mistakes: an empty name and the open book's name are refused with a message;
    ' the dialog stays open and no book is made.
    <Theory, InlineData(""), InlineData(Nothing)>
    Sub NewBookRefusesEmptyOrOpenName(ByVal name As String)
        Dim dir As String = App.NewBook("open" & Guid.NewGuid().ToString("N").Substring(0, 6))
        If name Is Nothing Then name = BookName
        Dim root As String = Path.GetDirectoryName(dir)
        File.Delete(dir & ".wbb")
        Dim stayed As Boolean
        ' OK is clicked after the answer returns, so the next answer can reach its message box.
        App.Answer(New Action(Of Form)(Sub(f)
                                           Dim nb As FrmNewBook = CType(f, FrmNewBook)
                                           nb.txtfilepath.Text = root
                                           nb.txtfilename.Text = name
                                           nb.BeginInvoke(New Action(AddressOf nb.BtnSaveOptions.PerformClick))
                                       End Sub), "OK",
                   New Action(Of Form)(Sub(f)
                                           stayed = TypeOf f Is FrmNewBook
                                           CType(f, FrmNewBook).BtnCancel.PerformClick()
                                       End Sub))
        App.Click(App.Main().BtnNewBook)
        Assert.True(stayed)
        Assert.Equal(0, CType(GetType(App).GetField("Answers", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Queue(Of Object)).Count)
        Assert.Equal(New String() {Path.GetFileName(dir)}, Directory.GetFileSystemEntries(root).Select(AddressOf Path.GetFileName).ToArray())
        Assert.Equal(Path.GetFileName(dir), BookName)
    End Sub

    ' A PDF's pages show as wait pages, the converter's pages replace them as they come, and
    ' the XML then lists them.
    <Fact>
    Sub ImportPdfConvertsPages()
        Dim dir As String = App.NewBook("pdfbook")
        Dim f As FrmMain = App.Main()
        App.Answer(Pdf(Color.Red, Color.Lime, Color.Blue))
        App.Click(f.BtnImportPDF)
        Assert.Equal(3, LastPage)
        Assert.Contains("waitpage", Xml(dir))
        Dim t As Date = Now.AddSeconds(60)
        Do While (Converting OrElse f.Converter_Timer.Enabled) AndAlso Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.False(f.Converter_Timer.Enabled)
        Assert.True(f.BtnImportPDF.Enabled AndAlso f.BtnSave.Enabled)
        Assert.Equal(3, f.Gallery1.Items.Count)
        For i As Integer = 1 To 3
            Assert.Equal("page000" & i & ".jpg", Path.GetFileName(Pagina(i, 1).Replace("\", "/")))
            Assert.True(File.Exists(Path.Combine(dir, "pages", "page000" & i & ".jpg")))
            Assert.Contains("PageFile=""pages/page000" & i & ".jpg""", Xml(dir))
        Next
        Assert.DoesNotContain("waitpage", Xml(dir))
    End Sub

    ' A landscape image imported with the Images button becomes two pages, each stamped
    ' while the program is unregistered.
    <Fact>
    Sub ImportLandscapeImageMakesTwoStampedPages()
        Dim dir As String = App.NewBook("imgbook")
        App.Answer(Img(1200, 800, Color.White))
        App.Click(App.Main().BtnImportImage)
        Assert.Equal(2, LastPage)
        For i As Integer = 1 To 2
            Dim p As String = Path.Combine(dir, "pages", "page000" & i & ".jpg")
            Assert.True(TrialVersion AndAlso HasRed(p), p)
            Assert.Contains("PageFile=""pages/page000" & i & ".jpg""", Xml(dir))
        Next
    End Sub

    ' A click on a thumbnail selects its page; the title goes to the table of contents and
    ' tear-off to the page's entry.
    <Fact>
    Sub SelectedPageGetsTitleAndTearOff()
        Dim dir As String = BookWithPages("editbook", 3)
        Dim f As FrmMain = App.Main()
        f.Gallery1.SelectedItem = f.Gallery1.Items(1)
        Assert.Equal(2, ThumbNailselectedIndex)
        Assert.Same(f.RibbonPagePageSettings, f.Ribbon.SelectedPage)
        f.TxtPageTitle.EditValue = "Intro"
        App.Click(f.BtnPageTearOff)
        Assert.Contains("<Link Name=""Intro"" TargetPage=""2"" />", Xml(dir))
        Assert.Matches("page0002.jpg""[^>]*TearOff=""true""", Xml(dir))
        f.BtnPageTearOff.Down = False
        ' Only a titled page gets a Label; a title with XML's special characters is escaped, and
        ' the XML parses.
        Assert.Matches("page0002.jpg""[^>]*Label=""Page2""", Xml(dir))
        Assert.DoesNotMatch("page0001.jpg""[^>]*Label=", Xml(dir))
        f.Gallery1.SelectedItem = f.Gallery1.Items(2)
        f.TxtPageTitle.EditValue = "Q&A <""1"">"
        App.Click(f.BtnPageTearOff)
        Assert.Contains("<Link Name=""Q&amp;A &lt;&quot;1&quot;&gt;"" TargetPage=""3"" />", Xml(dir))
        System.Xml.Linq.XDocument.Parse(Xml(dir))
        f.BtnPageTearOff.Down = False
        ' Right to left with an odd page count: the first thumbnail is Flash page 4, and so is
        ' CurrentPage.
        f.ChkRightToLeft.Checked = True
        Try
            f.Gallery1.SelectedItem = f.Gallery1.Items(0)
            Assert.Equal(4, CurrentPage)
        Finally
            f.ChkRightToLeft.Checked = False
        End Try
    End Sub

    ' Page order: move forward/back, to front/back and delete reorder the pages, and a deleted
    ' page's file goes.
    <Fact>
    Sub PageMovesAndDeleteReorder()
        Dim dir As String = BookWithPages("orderbook", 4)
        Dim f As FrmMain = App.Main()
        f.Gallery1.SelectedItem = f.Gallery1.Items(2)
        App.Click(f.BtnPageMoveForward)
        Assert.Equal("1324", Order())
        App.Click(f.BtnPageMoveBack)
        Assert.Equal("1234", Order())
        f.Gallery1.SelectedItem = f.Gallery1.Items(3)
        App.Click(f.BtnPageToFront)
        Assert.Equal("4123", Order())
        App.Click(f.BtnPageToBack)
        Assert.Equal("1234", Order())
        f.Gallery1.SelectedItem = f.Gallery1.Items(1)
        App.Click(f.BtnPageDelete)
        Assert.Equal("134", Order())
        Assert.Equal(3, f.Gallery1.Items.Count)
        Assert.False(File.Exists(Path.Combine(dir, "pages", "page0002.jpg")))
        Assert.Matches("page0001.jpg.*\s.*page0003.jpg.*\s.*page0004.jpg", Xml(dir))
    End Sub

    ' InsertBitmap: a portrait image is one page; a landscape one is split in two, the right half
    ' first for a right-to-left book.
    <Fact>
    Sub InsertBitmapSplitsLandscapeOnly()
        Dim dir As String = App.NewBook("splitbook")
        Dim f As FrmMain = App.Main()
        LastPage = 1 : LastUsedPageNumber = 1
        App.CallMain("InsertBitmap", Img(600, 800, Color.White))
        Assert.Equal(1, LastPage)
        LastPage = 2 : LastUsedPageNumber = 2
        f.ChkRightToLeft.Checked = True
        Try
            App.CallMain("InsertBitmap", Img(1200, 800, Color.Red, Color.Blue))
        Finally
            f.ChkRightToLeft.Checked = False
        End Try
        Assert.Equal(3, LastPage)
        Assert.True(Near(Path.Combine(dir, "zoompages", "page0002.jpg"), Color.Blue))
        Assert.True(Near(Path.Combine(dir, "zoompages", "page0003.jpg"), Color.Red))
    End Sub

    ' XML writer: one blank page follows an odd page count, none an even one.
    <Fact>
    Sub XmlAddsBlankPageForOddCount()
        Dim dir As String = App.NewBook("blankbook")
        ' The XML is written while the preview tab shows, as after any change.
        App.Main().XtraTabControl.SelectedTabPage = App.Main().XtraTabFlash
        For i As Integer = 1 To 3
            Pagina(i, 1) = dir & "\pages\page000" & i & ".jpg" : Pagina(i, 5) = "jpg"
        Next
        LastPage = 3 : EvenAantalPaginas = False
        App.CallMain("Maak_WebbookBinder_XML", False)
        Assert.Equal(1, Count(Xml(dir), "pages/blancpage.jpg"))
        LastPage = 2 : EvenAantalPaginas = True
        App.CallMain("Maak_WebbookBinder_XML", False)
        Assert.Equal(0, Count(Xml(dir), "pages/blancpage.jpg"))
        ' In template mode the settings alone are written, and the file is closed with them.
        App.CallMain("Maak_WebbookBinder_XML", True)
        Assert.Contains("MinPagesBeforeFlip", Xml(dir))
        Assert.DoesNotContain("</PageflipDataSet>", Xml(dir))
    End Sub

    ' The converter by itself writes a thumbnail and a jpg zoom page per PDF page, at the
    ' sizes asked.
    <Fact>
    Sub ConverterWritesThumbnailsAndZoomPages()
        Dim pages As String = TempDir(), zoom As String = TempDir()
        Assert.Equal(0, RunConverter("3", Pdf(Color.Red, Color.Lime, Color.Blue), pages, zoom, "600", "800", "100", "140", "False", "False", "False", "1", "False"))
        For i As Integer = 1 To 3
            Using b As New Bitmap(Path.Combine(pages, "page000" & i & ".jpg"))
                Assert.Equal(New Size(100, 140), b.Size)
            End Using
            Using b As New Bitmap(Path.Combine(zoom, "page000" & i & ".jpg"))
                Assert.Equal(New Size(600, 800), b.Size)
            End Using
        Next
    End Sub

    ' Converter numbering: the first page number (here 5) is PDF page 1, and pages are named
    ' pageNNNN.
    <Fact>
    Sub ConverterNumbersFromFirstPageNumber()
        Dim pages As String = TempDir(), zoom As String = TempDir()
        Assert.Equal(0, RunConverter("7", Pdf(Color.Red, Color.Lime, Color.Blue), pages, zoom, "300", "400", "100", "140", "False", "False", "False", "5", "True"))
        Assert.Equal(New String() {"page0005.swf", "page0006.swf", "page0007.swf"}, Directory.GetFiles(zoom).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s).ToArray())
        Assert.True(Near(Path.Combine(pages, "page0005.jpg"), Color.Red))
        Assert.True(Near(Path.Combine(pages, "page0007.jpg"), Color.Blue))
    End Sub

    ' --- input made here, and reading back what the program wrote ---

    Private Shared Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "wbbtest" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>A jpg of w x h in vertical bands of the given colours.</summary>
    Private Shared Function Img(ByVal w As Integer, ByVal h As Integer, ByVal ParamArray colors() As Color) As String
        Dim p As String = Path.Combine(TempDir(), "img.jpg")
        Using b As New Bitmap(w, h), g As Graphics = Graphics.FromImage(b)
            For i As Integer = 0 To colors.Length - 1
                g.FillRectangle(New SolidBrush(colors(i)), i * w \ colors.Length, 0, w \ colors.Length, h)
            Next
            b.Save(p, ImageFormat.Jpeg)
        End Using
        Return p
    End Function

    ''' <summary>A PDF with one plain page (a jpg) per colour.</summary>
    Private Shared Function Pdf(ByVal ParamArray colors() As Color) As String
        Dim a As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim objs As New List(Of Byte())
        objs.Add(a.GetBytes("<< /Type /Catalog /Pages 2 0 R >>"))
        objs.Add(a.GetBytes("<< /Type /Pages /Kids [" & String.Join(" ", Enumerable.Range(0, colors.Length).Select(Function(k) (3 + 3 * k) & " 0 R")) & "] /Count " & colors.Length & " >>"))
        For k As Integer = 0 To colors.Length - 1
            Dim jpg As Byte() = File.ReadAllBytes(Img(300, 400, colors(k)))
            Const c As String = "q 216 0 0 288 0 0 cm /I Do Q"
            objs.Add(a.GetBytes("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 216 288] /Resources << /XObject << /I " & (5 + 3 * k) & " 0 R >> >> /Contents " & (4 + 3 * k) & " 0 R >>"))
            objs.Add(a.GetBytes("<< /Length " & c.Length & " >>" & vbLf & "stream" & vbLf & c & vbLf & "endstream"))
            objs.Add(a.GetBytes("<< /Type /XObject /Subtype /Image /Width 300 /Height 400 /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & jpg.Length & " >>" & vbLf & "stream" & vbLf).Concat(jpg).Concat(a.GetBytes(vbLf & "endstream")).ToArray())
        Next
        Dim o As New MemoryStream, offs As New List(Of Long)
        Dim w As Action(Of String) = Sub(s) o.Write(a.GetBytes(s), 0, s.Length)
        w("%PDF-1.4" & vbLf)
        For i As Integer = 0 To objs.Count - 1
            offs.Add(o.Length)
            w((i + 1) & " 0 obj" & vbLf) : o.Write(objs(i), 0, objs(i).Length) : w(vbLf & "endobj" & vbLf)
        Next
        Dim x As Long = o.Length
        w("xref" & vbLf & "0 " & (objs.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each off As Long In offs
            w(off.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        w("trailer" & vbLf & "<< /Size " & (objs.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & x & vbLf & "%%EOF" & vbLf)
        Dim p As String = Path.Combine(TempDir(), "in.pdf")
        File.WriteAllBytes(p, o.ToArray())
        Return p
    End Function

    ''' <summary>A new book with n portrait pages, imported one by one with the Images button.</summary>
    Private Shared Function BookWithPages(ByVal name As String, ByVal n As Integer) As String
        Dim dir As String = App.NewBook(name)
        For i As Integer = 1 To n
            App.Answer(Img(600, 800, Color.White))
            App.Click(App.Main().BtnImportImage)
        Next
        Assert.Equal(n, LastPage)
        Return dir
    End Function

    ''' <summary>The pages in book order, by the last digit of their file names.</summary>
    Private Shared Function Order() As String
        Return String.Concat(Enumerable.Range(1, LastPage).Select(Function(i) Path.GetFileNameWithoutExtension(Pagina(i, 1)).Last()))
    End Function

    Private Shared Function Xml(ByVal dir As String) As String
        Return File.ReadAllText(Path.Combine(dir, "resources", "webbookbinder.xml"))
    End Function

    Private Shared Function Count(ByVal s As String, ByVal part As String) As Integer
        Return (s.Length - s.Replace(part, "").Length) \ part.Length
    End Function

    ''' <summary>True when the middle of the image is close to c.</summary>
    Private Shared Function Near(ByVal file As String, ByVal c As Color) As Boolean
        Using b As New Bitmap(file)
            Dim p As Color = b.GetPixel(b.Width \ 2, b.Height \ 2)
            Return Math.Abs(CInt(p.R) - c.R) < 60 AndAlso Math.Abs(CInt(p.G) - c.G) < 60 AndAlso Math.Abs(CInt(p.B) - c.B) < 60
        End Using
    End Function

    ''' <summary>True when the top of the page holds red (the trial stamp on a white page).</summary>
    Private Shared Function HasRed(ByVal file As String) As Boolean
        Using b As New Bitmap(file)
            For y As Integer = 0 To 40
                For x As Integer = 0 To b.Width - 1
                    Dim p As Color = b.GetPixel(x, y)
                    If p.R > 150 AndAlso p.G < 90 AndAlso p.B < 90 Then Return True
                Next
            Next
        End Using
        Return False
    End Function

    ''' <summary>Runs wbbpageconverter.exe from the build folder with its 13 arguments.</summary>
    Private Shared Function RunConverter(ByVal ParamArray args() As String) As Integer
        Dim psi As New ProcessStartInfo(Path.Combine(Application.StartupPath, "wbbpageconverter.exe"), String.Join(" ", args.Select(Function(s) """" & s & """"))) With {.UseShellExecute = False}
        Using p As Process = Process.Start(psi)
            p.WaitForExit(60000)
            Return p.ExitCode
        End Using
    End Function
End Class
