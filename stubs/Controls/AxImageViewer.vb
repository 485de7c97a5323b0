' Stand-in for AxSCRIBBLELib.AxImageViewer, the ActiveX wrapper of the SCRIBBLE image viewer.
' Does the image work with System.Drawing; PDF pages come from poppler-utils (pdfinfo, pdftoppm).
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Text.RegularExpressions

Namespace AxSCRIBBLELib

    Public Class AxImageViewer
        Inherits Control
        Implements ISupportInitialize

        Private img As Bitmap
        Private sFileName As String = ""
        Private bShowImage As Boolean

        Public Property HighQuality As Boolean
        Public Property JPEGQuality As Short = 75

        ''' <summary>Designer state of the ActiveX control; nothing is kept from it.</summary>
        Public Property OcxState As AxHost.State

        ''' <summary>Loads the image file; "" unloads the current image.</summary>
        Public Property FileName As String
            Get
                Return sFileName
            End Get
            Set(ByVal value As String)
                sFileName = If(value, "")
                If sFileName = "" Then
                    SetImage(Nothing)
                Else
                    SetImage(LoadBitmap(ResolvePath(sFileName), 1))
                End If
            End Set
        End Property

        Public ReadOnly Property FileWidth As Short
            Get
                Return If(img Is Nothing, 0, img.Width)
            End Get
        End Property

        Public ReadOnly Property FileHeight As Short
            Get
                Return If(img Is Nothing, 0, img.Height)
            End Get
        End Property

        Public Property ShowImage As Boolean
            Get
                Return bShowImage
            End Get
            Set(ByVal value As Boolean)
                bShowImage = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Loads page iPage (from 1) of a PDF or multi-page TIFF, or the image itself.</summary>
        Public Function LoadMultiPage(ByVal strFileName As String, ByVal iPage As Short) As Short
            sFileName = strFileName
            SetImage(LoadBitmap(ResolvePath(strFileName), iPage))
            Return If(img Is Nothing, 0, 1)
        End Function

        ''' <summary>Number of pages of the file last loaded.</summary>
        Public Function GetTotalPage() As Short
            Dim sPath As String = ResolvePath(sFileName)
            If sFileName = "" OrElse Not File.Exists(sPath) Then Return 0
            If IsPdf(sPath) Then
                Dim m As Match = Regex.Match(RunTool("pdfinfo", Quote(sPath)), "^Pages:\s+(\d+)", RegexOptions.Multiline)
                Return If(m.Success, CShort(m.Groups(1).Value), 0)
            End If
            Using b As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(sPath)))
                If b.FrameDimensionsList.Contains(FrameDimension.Page.Guid) Then Return b.GetFrameCount(FrameDimension.Page)
            End Using
            Return 1
        End Function

        ''' <summary>Writes the current image as strFileName.strFileType.</summary>
        Public Function Save(ByVal strFileName As String, ByVal strFileType As String) As Short
            If img Is Nothing Then Return 0
            Return WriteImage(img, strFileName, strFileType)
        End Function

        ''' <summary>Writes the current image resized to iUserWidth x iUserHeight as strFileName.strFileType.</summary>
        Public Function SaveBySize(ByVal strFileName As String, ByVal strFileType As String, ByVal iUserWidth As Short, ByVal iUserHeight As Short) As Short
            If img Is Nothing OrElse iUserWidth <= 0 OrElse iUserHeight <= 0 Then Return 0
            Using b As New Bitmap(iUserWidth, iUserHeight)
                Using g As Graphics = Graphics.FromImage(b)
                    g.InterpolationMode = If(HighQuality, InterpolationMode.HighQualityBicubic, InterpolationMode.Bilinear)
                    g.PixelOffsetMode = PixelOffsetMode.HighQuality
                    g.DrawImage(img, 0, 0, iUserWidth, iUserHeight)
                End Using
                Return WriteImage(b, strFileName, strFileType)
            End Using
        End Function

        ''' <summary>Draws a border of iBorderWidth pixels in OLE colour clrBorder along the image's edges.</summary>
        Public Sub AddBorder(ByVal iBorderWidth As Short, ByVal clrBorder As UInteger)
            If img Is Nothing OrElse iBorderWidth <= 0 Then Return
            Using g As Graphics = Graphics.FromImage(img), p As New Pen(ColorTranslator.FromOle(CInt(clrBorder And &HFFFFFFUI)), iBorderWidth)
                p.Alignment = PenAlignment.Inset
                g.DrawRectangle(p, 0, 0, img.Width, img.Height)
            End Using
            Invalidate()
        End Sub

        ''' <summary>Draws an image file at (iXPos, iYPos); pixels of clrTranColor are left out, iAlphaValue 0-255 sets the opacity.</summary>
        Public Sub DrawImage(ByVal iXPos As Short, ByVal iYPos As Short, ByVal strImageFile As String, ByVal clrTranColor As UInteger, ByVal iAlphaValue As Short)
            Dim sPath As String = ResolvePath(strImageFile)
            If img Is Nothing OrElse Not File.Exists(sPath) Then Return
            Using pic As Bitmap = LoadBitmap(sPath, 1), g As Graphics = Graphics.FromImage(img), attr As New ImageAttributes()
                Dim key As Color = ColorTranslator.FromOle(CInt(clrTranColor And &HFFFFFFUI))
                attr.SetColorKey(key, key)
                attr.SetColorMatrix(New ColorMatrix() With {.Matrix33 = Math.Max(0, Math.Min(255, iAlphaValue)) / 255.0F})
                g.DrawImage(pic, New Rectangle(iXPos, iYPos, pic.Width, pic.Height), 0, 0, pic.Width, pic.Height, GraphicsUnit.Pixel, attr)
            End Using
            Invalidate()
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub. In AxHost, the base class of the wrappers
        ''' generated for ActiveX controls, these two calls bracket designer initialization, so the
        ''' control is created and its saved OcxState applied only after initialization ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not bShowImage OrElse img Is Nothing Then Return
            Dim scale As Single = Math.Min(1.0F, Math.Min(ClientSize.Width / CSng(img.Width), ClientSize.Height / CSng(img.Height)))
            e.Graphics.DrawImage(img, 0, 0, img.Width * scale, img.Height * scale)
        End Sub

        Private Sub SetImage(ByVal b As Bitmap)
            If img IsNot Nothing Then img.Dispose()
            img = b
            Invalidate()
        End Sub

        Private Shared Function IsPdf(ByVal sPath As String) As Boolean
            Return String.Equals(Path.GetExtension(sPath), ".pdf", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Reads page iPage of a file into a bitmap that holds no lock on the file; Nothing when it cannot be read.</summary>
        Private Shared Function LoadBitmap(ByVal sPath As String, ByVal iPage As Integer) As Bitmap
            If Not File.Exists(sPath) Then Return Nothing
            If IsPdf(sPath) Then
                Dim sOut As String = Path.Combine(Path.GetTempPath(), "imageviewer" & Guid.NewGuid().ToString("N"))
                RunTool("pdftoppm", "-f " & iPage & " -l " & iPage & " -r 150 -png -singlefile " & Quote(sPath) & " " & Quote(sOut))
                If Not File.Exists(sOut & ".png") Then Return Nothing
                Try
                    sPath = sOut & ".png"
                    Return LoadBitmap(sPath, 1)
                Finally
                    File.Delete(sPath)
                End Try
            End If
            Try
                Using src As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(sPath)))
                    If iPage > 1 AndAlso src.FrameDimensionsList.Contains(FrameDimension.Page.Guid) Then
                        src.SelectActiveFrame(FrameDimension.Page, Math.Min(iPage, src.GetFrameCount(FrameDimension.Page)) - 1)
                    End If
                    Dim b As New Bitmap(src.Width, src.Height, PixelFormat.Format32bppArgb)
                    Using g As Graphics = Graphics.FromImage(b)
                        g.DrawImage(src, 0, 0, src.Width, src.Height)
                    End Using
                    Return b
                End Using
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function

        Private Function WriteImage(ByVal b As Bitmap, ByVal strFileName As String, ByVal strFileType As String) As Short
            Dim sPath As String = ResolvePath(strFileName & "." & strFileType)
            Select Case LCase(strFileType)
                Case "jpg", "jpeg", "jpe"
                    Dim enc As ImageCodecInfo = Array.Find(ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
                    Dim prm As New EncoderParameters(1)
                    prm.Param(0) = New EncoderParameter(Encoder.Quality, CLng(JPEGQuality))
                    ' JPEG has no alpha: transparent parts go on white.
                    Using flat As New Bitmap(b.Width, b.Height, PixelFormat.Format24bppRgb), g As Graphics = Graphics.FromImage(flat)
                        g.Clear(Color.White)
                        g.DrawImage(b, 0, 0, b.Width, b.Height)
                        ' Written in one go: the main window's page watcher loads each new page as
                        ' soon as it appears, and no file lock stops it reading a half-written one.
                        Using ms As New MemoryStream()
                            flat.Save(ms, enc, prm)
                            File.WriteAllBytes(sPath, ms.ToArray())
                        End Using
                    End Using
                Case "png"
                    b.Save(sPath, ImageFormat.Png)
                Case "gif"
                    b.Save(sPath, ImageFormat.Gif)
                Case "tif", "tiff"
                    b.Save(sPath, ImageFormat.Tiff)
                Case Else
                    b.Save(sPath, ImageFormat.Bmp)
            End Select
            Return 1
        End Function

        ''' <summary>
        ''' Makes a Windows path usable here: '\' becomes the local separator, and a part of the path
        ''' that does not exist is matched case-insensitively against its folder (".Jpg" finds ".jpg").
        ''' </summary>
        Friend Shared Function ResolvePath(ByVal sPath As String) As String
            If sPath Is Nothing OrElse Path.DirectorySeparatorChar = "\"c Then Return sPath
            sPath = sPath.Replace("\"c, Path.DirectorySeparatorChar)
            If File.Exists(sPath) OrElse Directory.Exists(sPath) Then Return sPath
            Dim sDir As String = Path.GetDirectoryName(sPath)
            If String.IsNullOrEmpty(sDir) Then Return sPath
            sDir = ResolvePath(sDir)
            Dim sName As String = Path.GetFileName(sPath)
            If Directory.Exists(sDir) Then
                For Each sEntry As String In Directory.GetFileSystemEntries(sDir)
                    If String.Equals(Path.GetFileName(sEntry), sName, StringComparison.OrdinalIgnoreCase) Then Return sEntry
                Next
            End If
            Return Path.Combine(sDir, sName)
        End Function

        Private Shared Function Quote(ByVal s As String) As String
            Return """" & s.Replace("""", "\""") & """"
        End Function

        ''' <summary>Runs a poppler tool and returns its standard output.</summary>
        Private Shared Function RunTool(ByVal sTool As String, ByVal sArgs As String) As String
            Dim psi As New ProcessStartInfo(sTool, sArgs) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
            Using p As Process = Process.Start(psi)
                Dim sErr As Threading.Tasks.Task(Of String) = p.StandardError.ReadToEndAsync()
                Dim sOut As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return sOut
            End Using
        End Function

    End Class

End Namespace
