' Lets the user block an agent or admin account by entering a reason, and sends that block request
' to the server. The caller must set the public fields before showing the form: `fullname` fills
' the name box, `mode` chooses which block call runs, and `accountid` (plus `operatorid` for
' admins) is sent with it. On an "OK" status the matching dashboard list is reloaded and the form
' closes; otherwise the server's message is shown and the form stays open.
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq

Public Class frmBlockAccount

    Public accountid, fullname, operatorid, mode As String

    ''' <summary>
    ''' Escape closes the form; every other key still goes through the base handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means each block action needs a new instance of this form.
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        DevloadIcons(Me)
        txtName.Text = fullname

    End Sub

    Private Sub btnConfirmBlock_Click(sender As Object, e As EventArgs) Handles btnConfirmBlock.Click
        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            If IsConnectionAvailable() Then

                ' Only "agent" and "admin" are handled; any other mode does nothing after the user
                ' confirms.
                If mode = "agent" Then
                    Dim jTokens As JObject = Agents.setBlockAgent(accountid, fullname, txtBlockDesc.Text)
                    hideLoading()
                    ' A Nothing reply shows no message and leaves the form open.
                    If jTokens IsNot Nothing Then
                        hideLoading()
                        If JsonToken(jTokens, "status") = "OK" Then
                            MainDashboard.LoadAgents(False)
                            XtraMessage(JsonToken(jTokens, "message"), MessageBoxIcon.Information)
                            Me.Close()
                        Else
                            XtraMessage(JsonToken(jTokens, "message"), MessageBoxIcon.Error)
                        End If
                    End If
                ElseIf mode = "admin" Then
                    Dim jTokens As JObject = Admin.setBlockAdmin(accountid, fullname, operatorid, txtBlockDesc.Text)
                    hideLoading()

                    If jTokens IsNot Nothing Then
                        hideLoading()
                        If JsonToken(jTokens, "status") = "OK" Then
                            MainDashboard.LoadAdminAccount(False)
                            XtraMessage(JsonToken(jTokens, "message"), MessageBoxIcon.Information)
                            Me.Close()
                        Else
                            XtraMessage(JsonToken(jTokens, "message"), MessageBoxIcon.Error)
                        End If
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If

    End Sub


End Class
