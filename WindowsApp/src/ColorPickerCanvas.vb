''' <summary>
''' Full-screen picture of the screen, taken when the canvas loads, on which the user picks a
''' colour. Moving the pointer shows the colour under it in ColorPicker; a click hands it to
''' PickerControl, the colour selector whose pick button opened ColorPicker, and closes both
''' windows. Escape closes both without picking.
''' </summary>
Public Class ColorPickerCanvas

    Private Sub ColorPickerCanvas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The screen is copied before the canvas is shown, so the picture does not contain it.
        Dim ScreenBounds As Rectangle = SystemInformation.VirtualScreen
        pic = New Bitmap(ScreenBounds.Width, ScreenBounds.Height)
        Using g As Graphics = Graphics.FromImage(pic)
            g.CopyFromScreen(ScreenBounds.Location, Point.Empty, ScreenBounds.Size)
        End Using

        Me.Bounds = ScreenBounds
        Me.BackgroundImage = pic

    End Sub

    Private Sub ColorPickerCanvas_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        If e.X < 0 Or e.Y < 0 Or e.X >= pic.Width Or e.Y >= pic.Height Then Exit Sub
        c = pic.GetPixel(e.X, e.Y)

        ColorPicker.PctPreviewColor.BackColor = c
        ColorPicker.LblRGB.Text = "RGB " & c.R & ", " & c.G & ", " & c.B
        ColorPicker.lblHtml.Text = ColorTranslator.ToHtml(Color.FromArgb(c.R, c.G, c.B))

    End Sub

    Private Sub ColorPickerCanvas_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

        If e.X < 0 Or e.Y < 0 Or e.X >= pic.Width Or e.Y >= pic.Height Then Exit Sub
        c = pic.GetPixel(e.X, e.Y)

        ' ToArgb, as the colour dialog gives it; the selector's change handler keeps the last six
        ' hex digits.
        If Not PickerControl Is Nothing Then
            PickerControl.EditValue = c.ToArgb
        End If

        ColorPicker.Close()
        Me.Close()

    End Sub

    Private Sub ColorPickerCanvas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            ColorPicker.Close()
            Me.Close()
        End If

    End Sub

End Class
