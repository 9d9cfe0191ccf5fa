''' <summary>
''' Changes the signed-in user's own password (profile menu). The new password follows the rules
''' of the root account form: at least 6 characters, no spaces, typed twice.
''' </summary>
Public Class frmPassword

    ''' <summary>
    ''' Escape closes the window without saving, whichever control has focus, since the form sees
    ''' command keys before its controls do.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    ''' <summary>
    ''' The form disposes itself on closing, so a closed instance cannot be shown again.
    ''' </summary>
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DevloadIcons(Me)
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The checks run in order and stop at the first failure, focusing the field to correct;
        ' the server is called only after every check passes and the user answers Yes to the
        ' confirmation.
        If txtOldPassword.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please enter old password", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtOldPassword.Focus()

        ElseIf tbNewPassword.Text.Length < 6 Or tbNewPassword.Text.Contains(" ") Then
            ' Reached when the new password is under 6 characters or holds a space: "abc12" (5
            ' characters) and "abc 12" (6, with a space) both stop here.
            DevExpress.XtraEditors.XtraMessageBox.Show("Please enter password. of 6 digit required and space character not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbNewPassword.Focus()

        ElseIf tbConfirmPassword.Text.Length < 6 Or tbConfirmPassword.Text.Contains(" ") Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please enter password. of 6 digit required and space character not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbConfirmPassword.Focus()

        ElseIf tbNewPassword.Text <> tbConfirmPassword.Text Then
            ' Both texts have already passed the length and space rules, and the comparison is
            ' exact, so "Secret1" against "secret1" counts as a mismatch.
            XtraMessage("Password mismatched.", MessageBoxIcon.Warning)
            tbConfirmPassword.Focus()

        ElseIf DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() = True Then

                ' The old and new passwords go to the server together; an OK status shows its
                ' message and closes the form, and any other status shows the server's message and
                ' keeps the entries for another try.
                Dim json As Newtonsoft.Json.Linq.JObject = Admin.ChangeProfilePassword(txtOldPassword.Text, tbNewPassword.Text)
                hideLoading()
                ' A null reply shows nothing and leaves the window open.
                If json IsNot Nothing Then
                    If JsonToken(json, "status") = "OK" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Information)
                        Me.Close()
                    Else
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                DevExpress.XtraEditors.XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub tbConfirmPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbConfirmPassword.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Enter in the confirm field acts as a click on Save, so the same checks and
            ' confirmation run.
            cmdSave.PerformClick()
        End If
    End Sub
End Class
