''' <summary>
''' Sign-in window. Start-up shows its default instance, and a sign-out (or the root account form)
''' shows the same instance again, so one login window serves the whole run.
''' </summary>
Public Class frmLogin

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    ''' <summary>
    ''' Closing the login window ends the program, even while a hidden window (the root account
    ''' form) would otherwise keep it running.
    ''' </summary>
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DevloadIcons(Me)
        lblCompany.Text = GlobalCompanyName
        lblVersion.Text = "Version " & fversion & "  " & GlobalServerEnvironment
    End Sub

    Private Sub cmdLogin_Click(sender As Object, e As EventArgs) Handles cmdLogin.Click
        If txtUsername.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please enter username", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
        ElseIf txtPassword.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please enter password", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
        Else
            showLoading()
            If IsConnectionAvailable() = True Then

                Dim json As Newtonsoft.Json.Linq.JObject = Login.LoginRequest(txtUsername.Text, txtPassword.Text)
                hideLoading()
                ' A null reply shows nothing more (LoginRequest has shown the error).
                If json IsNot Nothing Then
                    If JsonToken(json, "status") = "OK" Then
                        ' A sign-out clears the settings, so they are read again when the reply has them.
                        If json("settings") IsNot Nothing Then
                            LoadGeneralSettings(json)
                        End If
                        Login.LoadProfileInformation(json)

                        MainDashboard.Lbl_Username.Caption = "Username: " & globalUsername
                        MainDashboard.txtDateLogin.Caption = "Date Login: " & ProperDate(Now) & " " & ConvertTime(Now)
                        If JsonToken(json, "message") <> "" Then
                            XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Information)
                        End If
                        txtPassword.Text = ""
                        Me.Hide()
                        MainDashboard.Show()
                    Else
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        txtPassword.Focus()
                    End If
                End If
            Else
                hideLoading()
                DevExpress.XtraEditors.XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
End Class
