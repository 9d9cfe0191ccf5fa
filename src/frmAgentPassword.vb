' Dialog for resetting the password of the account whose id the caller puts in accountid before
' showing it; username only fills the text box on load. Saving checks the length, asks for
' confirmation, checks connectivity and sends the reset, closing the form only on an OK status.
' Escape closes the form, and closing disposes it.
Imports DevExpress.XtraEditors

Public Class frmAgentPassword
   
    Public accountid As String = ""
    Public username As String = ""
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        DevloadIcons(Me)

        txtUsername.Text = username
    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Fewer than 6 characters, e.g. a five-character password, stops here before any prompt or
        ' network call.
        If txtPassword.Text.Length < 6 Or txtPassword.Text.Length < 6 Then
            XtraMessage("Password too short, minimum of 6 digit required", MessageBoxIcon.Error)
            Exit Sub
        End If
        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() Then

                Dim response = Agents.ResetAgentPassword(accountid, txtPassword.Text)

                ' The loading indicator is hidden first; a Nothing response shows no message and
                ' leaves the form open.
                hideLoading()
                If response IsNot Nothing Then
                    ' Only status "OK" closes the form; otherwise the server's message is shown
                    ' and the user can retry.
                    If JsonToken(response, "status") = "OK" Then
                        XtraMessage(JsonToken(response, "message"), MessageBoxIcon.Information)
                        Me.Close()
                    Else
                        XtraMessage(JsonToken(response, "message"), MessageBoxIcon.Error)

                    End If

                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End If

    End Sub
    Private Sub tbConfirmPassword_KeyPress(sender As Object, e As KeyPressEventArgs)

        ' Enter runs the same path as clicking Save.
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdSave.PerformClick()

        End If

    End Sub
End Class
