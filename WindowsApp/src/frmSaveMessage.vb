''' <summary>
''' Shows a progress bar that the timer, started on load, advances by 10 per tick. On the first tick
''' after the bar reaches its Maximum, the timer stops and the form closes and disposes itself.
''' </summary>
Public Class frmSaveMessage

    Private Sub frmSaveMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Savetimer.Enabled = True
        Savetimer.Start()

    End Sub

    Private Sub Savetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Savetimer.Tick
        If SaveBar.Value <> SaveBar.Maximum Then
            SaveBar.Value += 10
        Else
            Savetimer.Stop()
            Savetimer.Enabled = False
            Me.Close() : Me.Dispose()
        End If

    End Sub
End Class
