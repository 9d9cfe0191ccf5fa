' Collects details for a root account, pre-filled from global values on load, and validates them
' field by field. After the user confirms and a connection check passes, it submits them through
' Login.AddRootAccount and acts on the returned JSON status. Escape closes the form, and closing
' disposes it.
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq

Public Class frmRootAccount

    ''' <summary>
    ''' Pressing Escape closes the form from any focused control, because command keys reach this
    ''' override before the child controls handle them.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If (keyData = Keys.Escape) Then
            Me.Close()
        End If
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Address has no global value to copy, so it always starts empty and must be typed in.
    ''' </summary>
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load

        DevloadIcons(Me)
        txtFullname.Text = globalFullname
        txtEmail.Text = globalEmailAddress
        txtMobile.Text = globalMobileNumber

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        ' Checks run top to bottom and stop at the first failure, which gets the message and the
        ' focus; with both address and mobile empty, only address is reported.
        If txtFullname.Text = "" Then
            XtraMessageBox.Show("Please enter fullname", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFullname.Focus()
            Exit Sub

        ElseIf txtAddress.Text = "" Then
            XtraMessageBox.Show("Please enter complete address", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAddress.Focus()
            Exit Sub

        ElseIf txtMobile.Text = "" Then
            XtraMessageBox.Show("Please enter mobile number", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMobile.Focus()
            Exit Sub

        ElseIf txtEmail.Text = "" Then
            XtraMessageBox.Show("Please enter email address", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtEmail.Focus()
            Exit Sub

        ElseIf tbNewPassword.Text.Length < 6 Or tbNewPassword.Text.Contains(" ") Then

            ' Needs at least six characters and no space: "abc12" fails on length and "abc 123"
            ' fails on the space.
            XtraMessageBox.Show("Please enter password. of 6 digit required and space character not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbNewPassword.Focus()

        ElseIf tbConfirmPassword.Text.Length < 6 Or tbNewPassword.Text.Contains(" ") Then

            XtraMessageBox.Show("Please enter password. of 6 digit required and space character not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbConfirmPassword.Focus()

        ElseIf tbNewPassword.Text <> tbConfirmPassword.Text Then

            ' Reached only when both password fields pass the length checks, so this compares two
            ' values of six or more characters.
            XtraMessage("Password mismatched.", MessageBoxIcon.Warning)
            tbConfirmPassword.Focus()

        Else

            ' Answering No leaves the form open with everything entered still in place.
            If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Call showLoading()

                If IsConnectionAvailable() = True Then

                    ' The confirm field is sent, and by this point it equals the new password.
                    Dim info As JObject = Login.AddRootAccount(txtFullname.Text, txtAddress.Text, txtMobile.Text, txtEmail.Text, tbConfirmPassword.Text)
                    Call hideLoading()
                    If info IsNot Nothing Then
                        Call hideLoading()

                        ' "OK" hides this form and shows the login form; any other status shows
                        ' the server's message and closes this form.
                        If JsonToken(info, "status") = "OK" Then

                            XtraMessage(JsonToken(info, "message"), MessageBoxIcon.Information)
                            Me.Hide()
                            frmLogin.Show()

                        Else
                            XtraMessage(JsonToken(info, "message"), MessageBoxIcon.Error)
                            Me.Close()

                        End If
                    End If
                    Return
                Else
                    ' When offline, nothing is sent and the form stays open so the user can try
                    ' again.
                    Call hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If


            End If
            Return
        End If
    End Sub
End Class
