''' <summary>
''' Shows ColorPickerCanvas when this form loads, and closes both ColorPickerCanvas and this form
''' when Quit is clicked.
''' </summary>
Public Class ColorPicker
    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        ColorPickerCanvas.Close()
        Me.Close()
    End Sub

    Private Sub ColorPicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ColorPickerCanvas.Show()
    End Sub
End Class
