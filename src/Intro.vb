''' <summary>
''' Start-up splash shown by SplashScreenManager while the configuration and licence are checked.
''' It is also the default main form, which stays when check_license answers no known status.
''' </summary>
Public Class Intro
    Private Sub Intro_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblVersion.Text = "Version " & fversion
    End Sub
End Class
