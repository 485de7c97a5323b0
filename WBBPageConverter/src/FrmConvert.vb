''' <summary>
''' Converts a range of PDF pages into page images or per-page movie files plus thumbnails, all
''' driven by positional command-line arguments read when the form loads. For each page the
''' ImageViewer control holds the loaded page, so the steps run in a fixed order: load, save the
''' full page (or call VoerCommandUit for an external conversion), add the border, save a temporary
''' thumbnail, draw overlays on it, then save the final thumbnail. The process ends after the last
''' page.
''' </summary>
Public Class FrmConvert
    ''' <summary>
    ''' ToOle packs red in the low byte, then green, then blue, and drops alpha; the byte round-trip
    ''' keeps those bits as unsigned, e.g. FromArgb(200,200,200) gives 0x00C8C8C8.
    ''' </summary>
    Public Function Color2Uint32(ByVal clr As Color) As UInt32
        Dim argb As Int32 = System.Drawing.ColorTranslator.ToOle(clr)
        Dim bytes() As Byte = BitConverter.GetBytes(argb)
        Return BitConverter.ToUInt32(bytes, 0)
    End Function
    Private Sub FrmConvert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sOutPagebase As String, sThumbSchaduw As String
        Dim ZoomHeight As Integer, ZoomWidth As Integer, ThumbHeight As Integer, ThumbWidth As Integer
        Dim LastPage As Integer, FirstPage As Integer, WireBinding As String
        Dim sMapOutput As String, sMapThumbnails As String, sPdfFile As String, CreateSwf As String

        ' Index 0 is the executable path, so the thirteen settings sit at 1 to 13; a missing one
        ' throws, and the numeric ones are converted implicitly from text.
        Dim CommandArgs As Array = Environment.GetCommandLineArgs()
        LastPage = CommandArgs(1)
        sPdfFile = CommandArgs(2)
        sMapThumbnails = CommandArgs(3)
        sMapOutput = CommandArgs(4)
        ZoomWidth = CommandArgs(5)
        ZoomHeight = CommandArgs(6)
        ThumbWidth = CommandArgs(7)
        ThumbHeight = CommandArgs(8)
        sOutPagebase = CommandArgs(9)
        sThumbSchaduw = CommandArgs(10)
        WireBinding = CommandArgs(11)
        FirstPage = CommandArgs(12)
        CreateSwf = CommandArgs(13)

        Dim Color1 As System.Drawing.Color
        Dim thumbfile As String
        Dim Pagefile As String
        Dim CaptionColor As Color

        Color1 = System.Drawing.Color.FromArgb(200, 200, 200)
        ImageViewer.JPEGQuality = 80
        ImageViewer.HighQuality = True
        ' The range is inclusive; if FirstPage is greater than LastPage no page is produced.
        For Pagina As Int32 = FirstPage To LastPage
            ' PDF page numbers count from FirstPage, so with FirstPage = 5 output page 5 is
            ' PDF page 1.
            ImageViewer.LoadMultiPage(sPdfFile, Pagina - FirstPage + 1)
            If UCase(CreateSwf) = "TRUE" Then
                ' Quotes are stripped from the paths and then re-added around them, so paths with
                ' spaces stay one argument; the file is named by the output page number, e.g.
                ' page0012.swf.
                VoerCommandUit("""" & System.Windows.Forms.Application.StartupPath & "\pdf2swf""", " -G -z -p" & (Pagina - FirstPage + 1) & " """ & Replace(sPdfFile, """", "") & """ -o """ & Replace(sMapOutput, """", "") & "\page" & Format(Pagina, "0000") & ".swf""")
            Else
                Pagefile = sMapOutput & "\page" + Format(Pagina, "0000")
                ImageViewer.SaveBySize(Pagefile, "jpg", ZoomWidth, ZoomHeight)
            End If
            If UCase(sThumbSchaduw) = "TRUE" Then
                ' The border is added after the full page was saved, so only the thumbnail gets
                ' it.
                ImageViewer.AddBorder(2, Color2Uint32(Color1))
            End If
            CaptionColor = Color.FromArgb(0, 0, 0)

            thumbfile = sMapThumbnails & "\page" + Format(Pagina, "0000")
            ImageViewer.SaveBySize(thumbfile & "_tmp", "jpg", ThumbWidth, ThumbHeight)
            ImageViewer.FileName = thumbfile & "_tmp.Jpg"
            ImageViewer.ShowImage = True
            If UCase(WireBinding) = "TRUE" Then
                ' Odd numbers never pass, e.g. 5/2 = 2.5 rounds to 2 and 4 ≠ 5, while 6/2 = 3
                ' gives 6; even pages get the left image near the right edge.
                If CInt(Pagina / 2) * 2 = Pagina Then
                    ImageViewer.DrawImage(ThumbWidth - 7, 1, System.Windows.Forms.Application.StartupPath & "\Attributes\ringband_left.png", Color2Uint32(CaptionColor), 255)
                Else
                    ImageViewer.DrawImage(0, 1, System.Windows.Forms.Application.StartupPath & "\Attributes\ringband_right.png", Color2Uint32(CaptionColor), 255)
                End If
            End If
            If UCase(sOutPagebase) = "TRUE" Then
                ImageViewer.DrawImage(ThumbWidth - 210, 10, System.Windows.Forms.Application.StartupPath & "\Attributes\Trialstamp.png", Color2Uint32(CaptionColor), 255)
            End If
            ' The finished thumbnail drops the _tmp suffix, and FileName is cleared before the
            ' next page loads.
            ImageViewer.Save(thumbfile, "jpg")
            ImageViewer.FileName = ""
        Next Pagina
        End
    End Sub
    ''' <summary>
    ''' Runs the converter in the startup folder with no window and waits for it. It returns "ok"
    ''' whatever the exit code.
    ''' </summary>
    Function VoerCommandUit(ByVal Command As String, ByVal Argumenten As String) As String
        Dim p As New System.Diagnostics.Process
        p.StartInfo.FileName = System.Windows.Forms.Application.StartupPath & "\pdf2swf.exe"
        p.StartInfo.Arguments = Argumenten
        p.StartInfo.UseShellExecute = False
        p.StartInfo.CreateNoWindow = True
        p.StartInfo.RedirectStandardInput = True
        p.StartInfo.WorkingDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\Syranor\Webbookbinder"
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True
        p.Start()
        ' Reading both redirected streams asynchronously keeps their pipes drained, so the child
        ' is not stalled by a full buffer while WaitForExit blocks.
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        p.WaitForExit()
        p.Close()
        VoerCommandUit = "ok"
    End Function
 End Class
