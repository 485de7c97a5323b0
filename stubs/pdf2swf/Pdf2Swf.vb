' Stand-in for swftools' pdf2swf.exe, as FrmConvert runs it: "-G -z -pN <pdf> -o <file>.swf".
' Writes a minimal valid SWF for page N: its frame has the page's size (from poppler's pdfinfo),
' one empty frame, zlib-compressed with -z.
Imports System.IO.Compression
Imports System.Text.RegularExpressions

Module Pdf2Swf

    Function Main(ByVal args() As String) As Integer
        Dim iPage As Integer = 1, sPdf As String = Nothing, sOut As String = Nothing, bCompress As Boolean
        Dim i As Integer = 0
        While i < args.Length
            Select Case True
                Case args(i) = "-o" AndAlso i + 1 < args.Length
                    i += 1
                    sOut = args(i)
                Case args(i).StartsWith("-p")
                    iPage = CInt(args(i).Substring(2))
                Case args(i) = "-z"
                    bCompress = True
                Case args(i).StartsWith("-")
                    ' other switches (-G and the like) change nothing here
                Case Else
                    sPdf = args(i)
            End Select
            i += 1
        End While
        If sPdf Is Nothing OrElse sOut Is Nothing Then
            Console.Error.WriteLine("Usage: pdf2swf [-z] [-pN] file.pdf -o file.swf")
            Return 1
        End If
        sPdf = sPdf.Replace("\"c, Path.DirectorySeparatorChar)
        sOut = sOut.Replace("\"c, Path.DirectorySeparatorChar)

        ' pdfinfo prints "Page    2 size: 595.28 x 841.89 pts (A4)" for the page asked for.
        Dim psi As New Diagnostics.ProcessStartInfo("pdfinfo", "-f " & iPage & " -l " & iPage & " """ & sPdf & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim sInfo As String
        Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
            sInfo = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
        End Using
        Dim m As Match = Regex.Match(sInfo, "^Page\s+" & iPage & " size:\s+([\d.]+) x ([\d.]+)", RegexOptions.Multiline)
        If Not m.Success Then
            Console.Error.WriteLine("pdf2swf: no page " & iPage & " in " & sPdf)
            Return 1
        End If
        ' One PDF point is one Flash pixel, 20 twips.
        Dim iWidth As Integer = CInt(Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture) * 20)
        Dim iHeight As Integer = CInt(Double.Parse(m.Groups(2).Value, Globalization.CultureInfo.InvariantCulture) * 20)

        Dim body As New MemoryStream()
        WriteRect(body, iWidth, iHeight)
        body.Write({0, 25, 1, 0}, 0, 4)             ' 25 frames a second, 1 frame
        body.Write({&H44, &H11, 0, 0, 0, 0}, 0, 6)  ' FileAttributes (69): no flags
        body.Write({&H43, 2, 255, 255, 255}, 0, 5)  ' SetBackgroundColor (9): white
        body.Write({&H40, 0}, 0, 2)                 ' ShowFrame (1)
        body.Write({0, 0}, 0, 2)                    ' End (0)
        Dim data() As Byte = body.ToArray()

        Using f As FileStream = File.Create(sOut)
            f.Write(Text.Encoding.ASCII.GetBytes(If(bCompress, "CWS", "FWS")), 0, 3)
            f.WriteByte(9)                          ' SWF version
            f.Write(BitConverter.GetBytes(CUInt(8 + data.Length)), 0, 4)
            If bCompress Then
                ' zlib: header, deflate data, Adler-32 of the uncompressed bytes (big-endian)
                f.Write({&H78, &H9C}, 0, 2)
                Using d As New DeflateStream(f, CompressionMode.Compress, True)
                    d.Write(data, 0, data.Length)
                End Using
                Dim a As UInteger = 1, b As UInteger = 0
                For Each x As Byte In data
                    a = (a + x) Mod 65521UI
                    b = (b + a) Mod 65521UI
                Next
                Dim adler() As Byte = BitConverter.GetBytes((b << 16) Or a)
                Array.Reverse(adler)
                f.Write(adler, 0, 4)
            Else
                f.Write(data, 0, data.Length)
            End If
        End Using
        Return 0
    End Function

    ''' <summary>The SWF RECT 0, width, 0, height in twips: a 5-bit field size, then four signed fields.</summary>
    Sub WriteRect(ByVal s As Stream, ByVal iWidth As Integer, ByVal iHeight As Integer)
        Dim nBits As Integer = 1
        While (1 << (nBits - 1)) <= Math.Max(iWidth, iHeight)
            nBits += 1
        End While
        Dim bits As New List(Of Boolean)
        For Each v As Integer In {nBits, 0, iWidth, 0, iHeight}
            Dim n As Integer = If(bits.Count = 0, 5, nBits)
            For k As Integer = n - 1 To 0 Step -1
                bits.Add(((v >> k) And 1) = 1)
            Next
        Next
        For j As Integer = 0 To bits.Count - 1 Step 8
            Dim x As Integer = 0
            For k As Integer = 0 To 7
                x = (x << 1) Or If(j + k < bits.Count AndAlso bits(j + k), 1, 0)
            Next
            s.WriteByte(CByte(x))
        Next
    End Sub

End Module
