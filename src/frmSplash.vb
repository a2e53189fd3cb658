''' <summary>
''' Splash window, shown modally at start and by Aide > À propos de ... It shows the program's
''' name and version and closes by itself after a few seconds, or at once on a click.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitre.Text = My.Application.Info.Title
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString(3)
        TimerFermeture.Start()
    End Sub

    Private Sub Fermeture(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerFermeture.Tick, MyBase.Click, lblTitre.Click, lblVersion.Click
        TimerFermeture.Stop()
        Me.Close()
    End Sub

End Class
