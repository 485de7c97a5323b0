' Takes a screenshot of the desktop window and saves it to a file in the given image format.
' CaptureScr gets the desktop's device context and creates a matching memory context and bitmap.
' It copies the screen pixels into that bitmap with BitBlt, then passes the bitmap handle to
' SaveImageAs. Cleanup then frees the three GDI handles. The handles are held as Integer and
' passed between these three methods.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

Public Class mrCapture
    Private Class User32
        <DllImport("User32.dll")> _
        Public Shared Function GetDesktopWindow() As Integer
        End Function
        <DllImport("User32.dll")> _
        Public Shared Function GetWindowDC(ByVal hWnd As Integer) As Integer
        End Function
        <DllImport("User32.dll")> _
        Public Shared Function ReleaseDC(ByVal hWnd As Integer, ByVal hDC As Integer) As Integer
        End Function
    End Class

    Private Class GDI32
        <DllImport("GDI32.dll")> _
        Public Shared Function CreateCompatibleDC(ByVal hdc As Integer) As Integer
        End Function
        <DllImport("GDI32.dll")> _
        Public Shared Function CreateCompatibleBitmap(ByVal hdc As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
        End Function
        <DllImport("GDI32.dll")> _
        Public Shared Function SelectObject(ByVal hdc As Integer, ByVal hgdiobj As Integer) As Integer
        End Function
        <DllImport("GDI32.dll")> _
        Public Shared Function BitBlt(ByVal hdcDest As Integer, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As Integer, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
        End Function
        <DllImport("GDI32.dll")> _
        Public Shared Function DeleteDC(ByVal hdc As Integer) As Boolean
        End Function
        <DllImport("GDI32.dll")> _
        Public Shared Function DeleteObject(ByVal hObject As Integer) As Boolean
        End Function
        <DllImport("GDI32.dll")> _
        Public Shared Function GetDeviceCaps(ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
        End Function
    End Class

    ''' <summary>
    ''' Any error from Bitmap.Save, such as a bad path, still reaches the caller, but only after
    ''' Cleanup has run.
    ''' </summary>
    Public Sub CaptureScr(ByVal fileName As String, ByVal imageFormat As System.Drawing.Imaging.ImageFormat)
        Dim hdcSrc, hdcDest, hBitmap As Integer

        hdcSrc = User32.GetWindowDC(User32.GetDesktopWindow())
        hdcDest = GDI32.CreateCompatibleDC(hdcSrc)
        ' Both the bitmap and the BitBlt area are sized by the same two GetDeviceCaps queries on
        ' the source context, so the copy fills the bitmap exactly.
        hBitmap = GDI32.CreateCompatibleBitmap(hdcSrc, GDI32.GetDeviceCaps(hdcSrc, 8), GDI32.GetDeviceCaps(hdcSrc, 10))
        ' The bitmap must be selected into the memory context, or BitBlt has nothing to draw into.
        GDI32.SelectObject(hdcDest, hBitmap)
        GDI32.BitBlt(hdcDest, 0, 0, GDI32.GetDeviceCaps(hdcSrc, 8), GDI32.GetDeviceCaps(hdcSrc, 10), hdcSrc, 0, 0, &HCC0020)
        ' The bitmap handle must still be valid here, so saving runs before Cleanup, which also
        ' runs when saving fails.
        Try
            SaveImageAs(hBitmap, fileName, imageFormat)
        Finally
            Cleanup(hBitmap, hdcSrc, hdcDest)
        End Try
    End Sub

    ''' <summary>
    ''' The memory context is deleted before the bitmap, so the bitmap is no longer selected into
    ''' any context when DeleteObject runs.
    ''' </summary>
    Private Sub Cleanup(ByVal hBitmap As Integer, ByVal hdcSrc As Integer, ByVal hdcDest As Integer)
        ' GetDesktopWindow is called again here and returns the same window whose context
        ' CaptureScr obtained.
        User32.ReleaseDC(User32.GetDesktopWindow(), hdcSrc)
        GDI32.DeleteDC(hdcDest)
        GDI32.DeleteObject(hBitmap)
    End Sub

    Private Sub SaveImageAs(ByVal hBitmap As Integer, ByVal fileName As String, ByVal imageFormat As ImageFormat)
        Using screen As System.Drawing.Bitmap = System.Drawing.Bitmap.FromHbitmap(New IntPtr(hBitmap))
            ' This second Bitmap is drawn from the first at the same width and height, and it is
            ' the one written to the file; both Using blocks dispose their bitmaps when they end.
            Using bitmap As New System.Drawing.Bitmap(screen, screen.Width, screen.Height)
                bitmap.Save(fileName, imageFormat)
            End Using
        End Using
    End Sub

End Class
