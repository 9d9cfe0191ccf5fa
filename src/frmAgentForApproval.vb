' Lists agents awaiting approval in a DevExpress grid and lets the user approve or decline the
' focused agent. On load and on refresh the list is fetched from the server through
' Agents.FetchForApprovalAgents. After a successful approve or decline, the grid is rebuilt from
' DataForApprovalAgents instead of fetching again, and the main dashboard's approval list is
' reloaded as well. Status cells are coloured as the grid paints them, and the grid can be printed
' or exported. Calls to showLoading and hideLoading bracket the server work.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json.Linq

Public Class frmAgentForApproval
    Public gameid As String = ""

    ''' <summary>
    ''' Escape closes the form. No return value is assigned, so the function returns the default
    ''' False and reports every key as not handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close releases the form and its controls, so a closed instance cannot be
        ' shown again.
        Me.Dispose()
    End Sub
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ico
        LoadPendingApproval(True)
    End Sub
    ''' <summary>
    ''' When fetch is True the rows come from the server; when it is False the DataForApprovalAgents
    ''' table is reused. A Nothing or empty table shows the no-record view instead of columns.
    ''' </summary>
    Sub LoadPendingApproval(fetch As Boolean)
        showLoading()
        Try
            Dim fetchData As DataTable = If(fetch, Agents.FetchForApprovalAgents(), DataForApprovalAgents)
            If fetchData IsNot Nothing Then
                If fetchData.Rows.Count > 0 Then
                    ' Captions, the currency format and alignment are applied after the data is
                    ' bound because they look up columns by field name.
                    LoadXtraGrid(fetchData, em, gridview1)
                    XtraFormatColumn("status", "Status", gridview1)
                    XtraFormatColumn("accountid", "Account No.", gridview1)
                    XtraFormatColumn("username", "Username", gridview1)
                    XtraFormatColumn("fullname", "Account Name", gridview1)
                    XtraFormatColumn("mobilenumber", "Mobile Number", gridview1)
                    XtraFormatColumn("commission", "Commission", gridview1)
                    XtraFormatColumn("winning3D", "Win (3D)", gridview1)
                    XtraFormatColumn("accountype", "Account Type", gridview1)
                    XtraFormatColumn("coordinator", "Coordinator", gridview1)
                    XtraFormatColumn("gencoorname", "General Coordinator", gridview1)
                    XtraFormatColumn("operatorname", "Operator", gridview1)
                    XtraFormatColumn("municipal", "Municipal", gridview1)
                    XtraFormatColumn("barangay", "Barangay", gridview1)
                    XgridColCurrency({"commission"}, gridview1)
                    ' Every listed column is centred; fullname is the only captioned column left
                    ' out.
                    XgridColAlign({"accountid", "commission", "winning3D", "username", "status", "mobilenumber", "operatorname", "gencoorname", "coordinator", "accountype", "municipal", "barangay"}, gridview1, HorzAlignment.Center)
                    gridview1.BestFitColumns()
                Else
                    XtragridNoRecord(NoDataRecords(), em, gridview1)
                End If
            Else
                XtragridNoRecord(NoDataRecords(), em, gridview1)
            End If
        Catch ex As Exception
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        ' This line also runs after the Catch, so on an error hideLoading is called twice.
        hideLoading()
    End Sub
    ''' <summary>
    ''' The handler runs once for each painted cell. It checks that a "status" column exists before
    ''' reading its display text. Only the status cell is restyled: green with white text for
    ''' "Active", orange with white text for "For Approval". Any other value keeps the default look.
    ''' </summary>
    Private Sub gridview1_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gridview1.RowCellStyle
        Try
            Dim view As GridView = CType(sender, GridView)
            Dim currentColumn = "status"
            For i As Integer = 0 To view.Columns.Count - 1
                If currentColumn = view.Columns.Item(i).FieldName Then
                    Dim currStatus As String = view.GetRowCellDisplayText(e.RowHandle, view.Columns(currentColumn))
                    If e.Column.FieldName = currentColumn Then
                        If currStatus = "Active" Then
                            e.Appearance.BackColor = ColorTranslator.FromHtml("#38a848")
                            e.Appearance.ForeColor = Color.White
                        ElseIf currStatus = "For Approval" Then
                            e.Appearance.BackColor = Color.Orange
                            e.Appearance.ForeColor = Color.White
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub context_refresh_Click(sender As Object, e As EventArgs) Handles context_refresh.Click
        ' Sends the context-menu refresh through the sub_refresh button, so both run the same
        ' server fetch.
        sub_refresh.PerformClick()
    End Sub

    Private Sub sub_close_window_Click(sender As Object, e As EventArgs) Handles sub_close_window.Click
        Me.Close()
    End Sub

    Private Sub sub_refresh_Click(sender As Object, e As EventArgs) Handles sub_refresh.Click
        LoadPendingApproval(True)
    End Sub

    Private Sub context_decline_agent_Click(sender As Object, e As EventArgs) Handles context_decline_agent.Click
        ' Without a focused row, or with no accountid in it, the decline does nothing.
        If gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid") Is Nothing Then Exit Sub
        Dim xMessage As DialogResult = XtraMessageBox.Show("Are you sure you want to continue Decline?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If xMessage = Windows.Forms.DialogResult.Yes Then
            showLoading()
            ' The connection is checked before the server call. Both branches hide the loading
            ' indicator before any dialog appears.
            If IsConnectionAvailable() Then
                Dim xAgentid As String = gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid").ToString
                ' False marks the agent as declined. The call returns the server's JSON reply, or
                ' Nothing.
                Dim serverResponse As JObject = Agents.setAgentApproval(xAgentid, False)
                hideLoading()
                If serverResponse IsNot Nothing Then
                    ' On "OK" the grid and the dashboard are refreshed, and then the server's
                    ' message is shown. A Nothing reply shows no message at all.
                    If JsonToken(serverResponse, "status") = "OK" Then
                        LoadPendingApproval(False)
                        MainDashboard.LoadForApprovalAgent()
                        XtraMessage(JsonToken(serverResponse, "message"), MessageBoxIcon.Information)
                    Else
                        XtraMessage(JsonToken(serverResponse, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub


    Private Sub context_approve_agent_Click(sender As Object, e As EventArgs) Handles context_approve_agent.Click
        ' Follows the same steps as decline, except that True is passed to setAgentApproval.
        If gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid") Is Nothing Then Exit Sub
        Dim xMessage As DialogResult = XtraMessageBox.Show("Are you sure you want to continue Approve?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If xMessage = Windows.Forms.DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() Then
                Dim xAgentid As String = gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid").ToString
                Dim serverResponse As JObject = Agents.setAgentApproval(xAgentid, True)
                hideLoading()
                If serverResponse IsNot Nothing Then
                    If JsonToken(serverResponse, "status") = "OK" Then
                        LoadPendingApproval(False)
                        MainDashboard.LoadForApprovalAgent()
                        XtraMessage(JsonToken(serverResponse, "message"), MessageBoxIcon.Information)
                    Else
                        XtraMessage(JsonToken(serverResponse, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub sub_print_Click(sender As Object, e As EventArgs) Handles sub_print.Click
        showLoading()
        ' Column names are ordered by VisibleIndex so the printout follows the on-screen order.
        ' Hidden columns have VisibleIndex -1 and sort first.
        Dim col = gridview1.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).OrderBy(Function(column) column.VisibleIndex).Select(Function(column) column.Name).ToArray
        PrintDXDatagridview("AGENTS FOR APPROVAL", "Transaction Records", "", gridview1, col, Me)
        hideLoading()
    End Sub
    Private Sub sub_export_Click(sender As Object, e As EventArgs) Handles sub_export.Click
        ' Exports the grid under the same title that is used for printing.
        ExportGridToExcel("AGENTS FOR APPROVAL", gridview1)
    End Sub

End Class
