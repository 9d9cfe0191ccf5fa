' Lets the user pick another operator and passes the choice on to another form. Callers set
' operatorid (the current operator, which is left out of the list) and mode before the form loads.
' Save routes the selected EditValue by mode and by whether frmTransferOperatorBets is showing.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors.Repository
Public Class frmSelectOperator
    Public mode As String = ""
    Public operatorid As String = ""

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ico
        ' An empty table when no operator passes this filter.
        Dim operators As DataTable = New DataView(DataSelectOperator, "companyid <>'" & operatorid & "' " & If(mode = "agent", " and spillover=0 ", ""), "", DataViewRowState.CurrentRows).ToTable

        LoadToLookupEdit(operators, "companyname", "Operator", "", txtOperator, grid_operator)

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If txtOperator.Text = "" Then
            XtraMessageBox.Show("Please select operator", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtOperator.Focus()
        Else
            If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Agent mode changes the agent's operator; every other mode, including the default
                ' empty string, transfers bets, sending them to the transfer form when it is
                ' visible and to MainDashboard otherwise.
                If mode = "agent" Then
                    MainDashboard.ChangeAgentOperator(txtOperator.EditValue)
                Else
                    If frmTransferOperatorBets.Visible Then
                        frmTransferOperatorBets.TransferBets(txtOperator.EditValue)
                    Else
                        MainDashboard.TransferBets(txtOperator.EditValue)
                    End If

                End If
            End If
        End If
    End Sub
End Class
