''' <summary>
''' Hooks the base class Load event to a handler that does nothing.
''' </summary>
Public Class WebbookMDI

    Private Sub WebbookMDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
