' A form for one operator's settings. On load it fills its controls from the first DataOperators
' row whose companyid matches the public companyid field. On save it checks both names, asks for
' confirmation and checks the connection. It then passes mode, companyid and every field value to
' Operators.setOperatorInfo. An "OK" status reloads the dashboard's operator list and closes the
' form; any other status shows the returned message and keeps the form open.
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq

Public Class frmOperatorInfo
    Public mode As String
    Public companyid As String = ""

    ''' <summary>
    ''' Escape closes the form, and returning False lets every key still go through normal
    ''' processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = (Keys.Escape) Then
            Me.Close()
        End If
        Return False
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing also disposes the form, so showing it again needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        DevloadIcons(Me)
        If DataOperators.Rows.Count > 0 Then
            For x = 0 To DataOperators.Rows.Count - 1
                ' If no row matches, the controls keep their designer values.
                If DataOperators.Rows(x)("companyid").ToString = companyid Then
                    txtCompanyName.Text = DataOperators.Rows(x)("companyname").ToString
                    txtShortName.Text = DataOperators.Rows(x)("shortname").ToString
                    minbet.Text = DataOperators.Rows(x)("minbet").ToString
                    maxbet.Text = DataOperators.Rows(x)("maxbet").ToString
                    straightlimit.Text = DataOperators.Rows(x)("straightlimit").ToString
                    rumblelimit.Text = DataOperators.Rows(x)("rumblelimit").ToString
                    ' The stored text is converted implicitly to Boolean.
                    active.Checked = DataOperators.Rows(x)("active").ToString
                    ' This assignment can raise spillover_CheckedChanged after the limits above
                    ' are loaded, so a spillover operator shows all four limits as 0.
                    spillover.Checked = DataOperators.Rows(x)("spillover").ToString
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub Save_Click(sender As Object, e As EventArgs) Handles cmdSaveInfo.Click
        SaveInformation()
    End Sub

    Private Sub SaveInformation()
        ' Only the first missing name is reported and focused.
        If txtCompanyName.Text = "" Then
            XtraMessageBox.Show("Please enter company name", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCompanyName.Focus()
        ElseIf txtShortName.Text = "" Then
            XtraMessageBox.Show("Please enter company short name", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtShortName.Focus()
        Else
            If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                showLoading()
                If IsConnectionAvailable() Then
                    ' The CheckState values are sent for the two flags, and the raw EditValue for
                    ' the limits.
                    Dim GetInfo As JObject = Operators.setOperatorInfo(mode, companyid, txtCompanyName.Text, txtShortName.Text, minbet.EditValue, maxbet.EditValue, straightlimit.EditValue, rumblelimit.EditValue, active.CheckState, spillover.CheckState)
                    hideLoading()
                    If GetInfo IsNot Nothing Then
                        hideLoading()
                        If JsonToken(GetInfo, "status") = "OK" Then
                            ' The dashboard list is reloaded before closing so it shows the saved
                            ' values.
                            MainDashboard.LoadOperators(False)
                            XtraMessage(JsonToken(GetInfo, "message"), MessageBoxIcon.Information)
                            Me.Close()
                        Else
                            XtraMessage(JsonToken(GetInfo, "message"), MessageBoxIcon.Error)
                        End If
                    End If
                Else
                    hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    Private Sub spillover_CheckedChanged(sender As Object, e As EventArgs) Handles spillover.CheckedChanged
        If spillover.Checked = True Then
            minbet.Enabled = False
            maxbet.Enabled = False
            straightlimit.Enabled = False
            rumblelimit.Enabled = False
            ' While spillover is on, these zeros are what SaveInformation sends.
            minbet.EditValue = "0"
            maxbet.EditValue = "0"
            straightlimit.EditValue = "0"
            rumblelimit.EditValue = "0"
        Else
            ' Unchecking re-enables the fields but leaves their zeros until edited.
            minbet.Enabled = True
            maxbet.Enabled = True
            straightlimit.Enabled = True
            rumblelimit.Enabled = True
        End If
    End Sub
End Class
