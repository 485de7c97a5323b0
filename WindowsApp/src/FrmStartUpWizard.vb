''' <summary>
''' Start-up wizard window. Nothing in the program shows it; FrmMain_GotFocus only brings it to the
''' front while it is visible.
''' </summary>
Public Class FrmStartUpWizard

End Class
