' Adds or edits an app admin account in one form. The caller sets mode ("add" or "edit") and
' accountid before showing it. In edit mode, loading fills the fields from the matching row of the
' shared DataAppAdmin table. Confirm validates the input, asks for confirmation and checks the
' connection, then sends the fields through Admin.setAppAdminInfo. On an "OK" status it refreshes
' the account list on frmAppAdminAccount and closes.
Imports DevExpress.XtraEditors

Public Class frmAppAdminInfo
    Public mode As String
    Public accountid As String = ""
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Escape closes the form; other keys are not acted on here.
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        DevloadIcons(Me)

        ' Any mode other than "edit" gets the "Password" label, so an unset mode behaves like add
        ' at load time.
        If mode = "edit" Then
            If DataAppAdmin.Rows.Count > 0 Then
                For n As Integer = 0 To DataAppAdmin.Rows.Count - 1
                    ' Rows are matched by comparing accountid as text, and only the first match is
                    ' used; if none matches, the fields stay empty.
                    If DataAppAdmin.Rows(n)("accountid").ToString = accountid Then
                        txtFullname.Text = DataAppAdmin.Rows(n)("fullname").ToString
                        txtMobile.Text = DataAppAdmin.Rows(n)("mobilenumber").ToString
                        txtUsername.Text = DataAppAdmin.Rows(n)("username").ToString
                        Exit For
                    End If
                Next
            End If

            lblPassword.Text = "Change Password"
        Else
            lblPassword.Text = "Password"
        End If
    End Sub

    Private Sub cmdConfirm_Click(sender As Object, e As EventArgs) Handles cmdConfirm.Click
        ' Checks run in order and stop at the first failure, focusing that field; for example,
        ' username "ab" passes the empty check but fails the length check.
        If txtFullname.Text = "" Then
            XtraMessageBox.Show("Please enter fullname", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFullname.Focus()
        ElseIf txtUsername.Text = "" Then
            XtraMessageBox.Show("Please enter username", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
        ElseIf txtUsername.Text.Length < 3 Then
            XtraMessageBox.Show("Please enter username at least 3 character", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
        ElseIf txtUsername.Text.Contains(" ") Then
            XtraMessageBox.Show("Please enter valid username! Space character is not valid", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsername.Focus()
        ElseIf mode = "add" And txtPassword.Text = "" Then
            XtraMessageBox.Show("Please enter password!", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
        ElseIf txtPassword.Text.Length > 0 And txtPassword.Text.Length < 6 Then
            XtraMessageBox.Show("Please enter password at least 6 character", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
        Else
            Dim x = XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If x = DialogResult.Yes Then
                showLoading()
                If IsConnectionAvailable() = True Then
                    ''send data
                    Dim results = Admin.setAppAdminInfo(mode, accountid, txtFullname.Text, txtMobile.Text, txtUsername.Text, txtPassword.Text)
                    hideLoading()
                    If results IsNot Nothing Then
                        hideLoading()
                        ' Success depends only on the "status" token being "OK"; the "message"
                        ' token is shown in both outcomes.
                        If JsonToken(results, "status") = "OK" Then
                            ' Reloads the list that DataAppAdmin rows come from, so a later edit
                            ' sees the saved values.
                            frmAppAdminAccount.LoadAppAdmin(False)
                            XtraMessage(JsonToken(results, "message"), MessageBoxIcon.Information)
                            Me.Close()
                        Else
                            XtraMessage(JsonToken(results, "message"), MessageBoxIcon.Error)
                        End If
                    End If
                Else
                    hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub
End Class
