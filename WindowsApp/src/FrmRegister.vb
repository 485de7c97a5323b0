''' <summary>
''' Registration form that loads the saved name, email and license key, checks the key against
''' CreateKey's result for the name followed by the email, and saves all three to user settings. A
''' check also sets the shared TrialVersion flag and clears IsPrepared.
''' </summary>
Public Class FrmRegister

    Private Sub FrmWelcomeText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If TrialVersion = False Then
            Me.PctOk.Visible = True
        End If

        Me.TxtName.Text = My.Settings.UserName
        Me.Txtemail.Text = My.Settings.UserEmail
        Me.TxtKey.Text = My.Settings.UserLicense

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()

    End Sub

    Private Sub BtnMakeKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMakeKey.Click

        If Len(Txtemail.Text + Txtemail.Text) = 0 Then Exit Sub
        ' The name and email are joined with no separator before being passed as the key input.
        If TxtKey.Text = CreateKey("DGFFHZ6782GTGZFFTT668YTFS", TxtName.Text & Txtemail.Text, "&&&&-&&&&-&&&&-&&&&", "0123456789") Then
            Me.PctOk.Visible = True
            Me.LblCodeError.Visible = False
            TrialVersion = False
        Else
            Me.PctOk.Visible = False
            Me.LblCodeError.Visible = True
            TrialVersion = True
        End If

        'Save Key
        My.Settings.UserLicense = TxtKey.Text
        ' Saving happens whether or not the key matched, so an invalid key is shown again on the
        ' next load.
        My.Settings.UserName = TxtName.Text
        My.Settings.UserEmail = Txtemail.Text
        My.Settings.Save()
        IsPrepared = False

    End Sub
End Class
