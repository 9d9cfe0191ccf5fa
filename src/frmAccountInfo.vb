' Lets the user view and edit their own profile. On load, the form fills four text boxes from
' global profile values. Save checks the fields, asks for confirmation and checks connectivity. It
' then sends the fields through Admin.UpdateAccountProfile and, on an "OK" status, passes the
' reply to Login.LoadProfileInformation. Escape closes the form, and closing disposes it.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq

Public Class frmAccountInfo
    ''' <summary>
    ''' Escape closes the form even when a child control has focus, because this runs before that
    ''' control handles the key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ico

        txtFullname.Text = globalFullname
        txtEmail.Text = globalEmailAddress
        txtMobile.Text = globalMobileNumber
        txtUsername.Text = globalUsername
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The checks run in this order and stop at the first failure, which focuses the failing
        ' box. For example, the username "abc" is not empty, but its length of 3 fails the under-4
        ' check.
        If txtFullname.Text = "" Then
            XtraMessageBox.Show("Please enter fullname", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtFullname.Focus()
        ElseIf txtMobile.Text = "" Then
            XtraMessageBox.Show("Please enter mobile number", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtMobile.Focus()
        ElseIf txtEmail.Text = "" Then
            XtraMessageBox.Show("Please enter email address", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtEmail.Focus()
        ElseIf txtUsername.Text = "" Then
            XtraMessageBox.Show("Please enter username", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtUsername.Focus()
        ElseIf txtUsername.Text.Length < 4 Then
            XtraMessageBox.Show("Please enter username at least 4 character", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txtUsername.Focus()
        Else
            If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The loading indicator is hidden on both the connected and disconnected paths
                ' before any message box appears.
                showLoading()
                If IsConnectionAvailable() = True Then

                    Dim json As JObject = Admin.UpdateAccountProfile(txtFullname.Text, txtMobile.Text, txtEmail.Text, txtUsername.Text)
                    hideLoading()
                    ' A Nothing reply shows no message. Otherwise the reply's "message" is shown
                    ' with an information icon when "status" is "OK", and with an error icon when
                    ' it is not.
                    If json IsNot Nothing Then
                        If JsonToken(json, "status") = "OK" Then
                            Login.LoadProfileInformation(json)
                            XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Asterisk)
                        Else
                            XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End If
                    End If
                Else
                    hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If
            End If
        End If
    End Sub
End Class
