' Picks the application's first form at startup, showing a splash screen while it reads the local
' config file and the status returned by the license check.
Namespace My
    Partial Class MyApplication
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(GetType(Intro))
            ' If the file at appconfig is missing, startup skips the connection and license check
            ' and opens the config file form instead.
            If System.IO.File.Exists(appconfig) Then
                If OpenConnectionFile() Then
                    Dim obj As Newtonsoft.Json.Linq.JObject

                    obj = CheckLicense()


                    ' The status token chooses the form: ROOT, UPDATE or OK.
                    If JsonToken(obj, "status") = "ROOT" Then
                        Me.MainForm = New frmRootAccount()
                    ElseIf JsonToken(obj, "status") = "UPDATE" Then
                        Dim updateForm As New frmUpdater
                        ' The updater form gets its update address and version from the same
                        ' license response.
                        updateForm.txtUpdateUrl = JsonToken(obj, "dashboardupdateurl")
                        updateForm.txtversion = JsonToken(obj, "version")
                        Me.MainForm = updateForm

                    ElseIf JsonToken(obj, "status") = "OK" Then

                        ' The login form opens only when the general settings load from the
                        ' license response.
                        If LoadGeneralSettings(obj) Then
                            Me.MainForm = My.Forms.frmLogin
                        End If

                    End If
                Else
                    End
                End If
            Else
                Dim ConfigFile As New frmConfigFile
                Me.MainForm = ConfigFile

            End If
            ' This runs on both the config-file path and the connected path, after the main form
            ' is chosen.
            hideLoading()
        End Sub

    End Class
End Namespace
