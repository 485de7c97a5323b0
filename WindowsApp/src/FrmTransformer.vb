''' <summary>
''' Rewrites each page image in place. For pages 1 through LastPage it reads the file named in
''' column 1 of Pagina from ZoomPath and scales it onto a fixed 348×480 canvas. It then overlays a
''' ring-binding image, adds a border and a line of text, and saves the result as JPEG under the
''' same name.
''' </summary>
Public Class FrmTransformer

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim bm As Bitmap = Nothing
        Dim g As Graphics = Nothing
        Dim Brush As System.Drawing.SolidBrush
        Dim Kleur As Color = Color.FromArgb(200, 200, 200)
        Dim Font1 As System.Drawing.Font
        Dim bm_temp1 As Bitmap = Nothing
        Const width As Integer = 348
        Const height As Integer = 480
        ' With LastPage at its default of 0, the loop body never runs.
        For h = 1 To LastPage
            bm_temp1 = New Bitmap(ZoomPath & "\" & System.IO.Path.GetFileName(Pagina(h, 1)))
            Dim bm_temp_wire = New Bitmap(Application.StartupPath & "\Attributes\" & "ringband_left.png")
            bm = New Bitmap(width, height)
            g = Graphics.FromImage(bm)
            g.DrawImage(bm_temp1, New Rectangle(0, 0, width, height), 0, 0, bm_temp1.Width, bm_temp1.Height, GraphicsUnit.Pixel)
            g.DrawImage(bm_temp_wire, 0, 0, bm_temp_wire.Width, bm_temp_wire.Height)
            bm_temp_wire.Dispose()

            g.DrawRectangle(Pens.DarkGray, 0, 0, bm.Width - 1, bm.Height - 1)
            ' A bitmap built from a file keeps that file locked until disposed, so the source is
            ' released here, before the canvas is saved over the same path.
            bm_temp1.Dispose()
            bm_temp1 = bm
            Brush = New Drawing.SolidBrush(System.Drawing.Color.Black)
            Font1 = New Drawing.Font("Arial", 8)
            g.DrawString("Some text to write", Font1, Brush, 10, 10)
            g.Dispose()
            Font1.Dispose()
            Brush.Dispose()
            bm_temp1.Save(ZoomPath & "\" & System.IO.Path.GetFileName(Pagina(h, 1)), Drawing.Imaging.ImageFormat.Jpeg)
            bm_temp1.Dispose()
        Next

    End Sub

    Private Sub FrmTransformer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
End Class
