''' <summary>
''' Lets the user pick one of eight preview resolutions for FrmMain. On load it hides FrmMain's
''' PnlAchtergrondKleur panel and checks the radio button that matches the current MonitorWidth. On
''' save it writes the chosen width and height back and shows the panel again. It then recomputes
''' the two scale ratios from the panel size and calls Positioneer_Paginas before closing.
''' </summary>
Public Class FrmMonitorSettings

    Private Sub PctSaveAndExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PctSaveAndExit.Click
        ' If no button is checked, MonitorWidth and MonitorHeight keep their previous values.
        If Radio800x600.Checked = True Then
            MonitorWidth = 800
            MonitorHeight = 600
        End If

        If Radio1024x768.Checked = True Then
            MonitorWidth = 1024
            MonitorHeight = 768
        End If

        If Radio1280x960.Checked = True Then
            MonitorWidth = 1280
            MonitorHeight = 960
        End If

        If Radio1400x1050.Checked = True Then
            MonitorWidth = 1400
            MonitorHeight = 1050
        End If

        If Radio1600x1200.Checked = True Then
            MonitorWidth = 1600
            MonitorHeight = 1200
        End If

        If Radio1680x1050.Checked = True Then
            MonitorWidth = 1680
            MonitorHeight = 1050
        End If

        If Radio1920x1200.Checked = True Then
            MonitorWidth = 1920
            MonitorHeight = 1200
        End If

        If Radio2560x1600.Checked = True Then
            MonitorWidth = 2560
            MonitorHeight = 1600
        End If


        FrmMain.PnlAchtergrondKleur.Visible = True
        FrmMain.LblResolutie.Text = MonitorWidth & " x " & MonitorHeight
        ' Ratios of panel pixels to monitor pixels, with 2 added to the panel height; a
        ' 640-pixel-wide panel at width 1280 gives HSchermverhouding 0.5.
        VSchermVerhouding = (FrmMain.PnlAchtergrondKleur.Height + 2) / (MonitorHeight)
        HSchermverhouding = (FrmMain.PnlAchtergrondKleur.Width) / (MonitorWidth)
        Positioneer_Paginas()

        Me.Close()
    End Sub


    Private Sub FrmMonitorSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FrmMain.PnlAchtergrondKleur.Visible = False
        LblTitle.Text = "Current preview resolution " & MonitorWidth & " x " & MonitorHeight

        ' Only the width is compared, so a width outside these eight values leaves no button
        ' checked by this code.
        If MonitorWidth = 800 Then
            Radio800x600.Checked = True
        End If

        If MonitorWidth = 1024 Then
            Radio1024x768.Checked = True
        End If

        If MonitorWidth = 1280 Then
            Radio1280x960.Checked = True
        End If

        If MonitorWidth = 1400 Then
            Radio1400x1050.Checked = True
        End If

        If MonitorWidth = 1600 Then
            Radio1600x1200.Checked = True
        End If
        If MonitorWidth = 1680 Then
            Radio1680x1050.Checked = True
        End If
        If MonitorWidth = 1920 Then
            Radio1920x1200.Checked = True
        End If
        If MonitorWidth = 2560 Then
            Radio2560x1600.Checked = True
        End If
    End Sub
End Class
