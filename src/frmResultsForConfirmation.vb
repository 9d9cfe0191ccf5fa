Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json.Linq

Public Class frmResultsForConfirmation
    Public gameid As String = ""
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Escape closes the form. The function returns False, so the key is not marked as handled.
        If keyData = Keys.Escape Then Me.Close()

    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself once closed, so this instance cannot be shown again.
        Me.Dispose()
    End Sub
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ico
        LoadPendingResult(True)
    End Sub
    ''' <summary>
    ''' When fetch is True, the rows come from FetchPendingResult. When False, the form reuses
    ''' DataPendingResult. A null or empty table shows the no-record placeholder instead of the grid
    ''' columns.
    ''' </summary>
    Public Sub LoadPendingResult(fetch As Boolean)
        Call showLoading()
        Try
            Dim d As DataTable
            If fetch = True Then
                d = FetchPendingResult()
            Else
                d = DataPendingResult
            End If
            If Not d Is Nothing Then
                If d.Rows.Count > 0 Then
                    Call LoadXtraGrid(d, em_result, grid_result)

                    Call XtraFormatColumn("status", "Status", grid_result)
                    Call XtraFormatColumn("gameid", "Game ID", grid_result)
                    Call XtraFormatColumn("datedraw", "Date Draw", grid_result)
                    Call XtraFormatColumn("draw", "Draw Sched", grid_result)
                    Call XtraFormatColumn("result", "Result", grid_result)
                    Call XtraFormatColumn("totaltarget", "Total Straight", grid_result)
                    Call XtraFormatColumn("totalrumble", "Total Rumble", grid_result)
                    Call XtraFormatColumn("totalbet", "Total Bet", grid_result)

                    Call XgridColAlign({"gameid", "status", "datedraw", "draw", "result"}, grid_result, DevExpress.Utils.HorzAlignment.Center)
                    Call XgridColCurrency({"totaltarget", "totalrumble", "totalbet"}, grid_result)

                    Call XgridGeneralSummaryCurrency({"totaltarget", "totalrumble", "totalbet"}, grid_result)

                    grid_result.BestFitColumns()
                Else
                    Call XtragridNoRecord(NoDataRecords(), em_result, grid_result)
                End If
            Else
                Call XtragridNoRecord(NoDataRecords(), em_result, grid_result)
            End If
        Catch ex As Exception
            ' Hides the loading indicator before the modal message box appears.
            Call hideLoading()
            MsgBox(ex.ToString)
        End Try
        Call hideLoading()
    End Sub

    Private Sub grid_result_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grid_result.RowCellStyle
        Try
            Dim view As GridView = CType(sender, GridView)
            Dim search As String = "status"

            ' Only the status cell is coloured, and only when the grid has a status column. Any
            ' other status text keeps the default look.
            For i = 0 To view.Columns.Count - 1
                If search = view.Columns(i).FieldName Then
                    Dim status = view.GetRowCellDisplayText(e.RowHandle, view.Columns(search))
                    If e.Column.FieldName = search Then
                        If status = "CONFIRMED" Then
                            e.Appearance.BackColor = ColorTranslator.FromHtml("#38a848")
                            e.Appearance.ForeColor = Color.White
                        ElseIf status = "PENDING" Then
                            e.Appearance.BackColor = Color.Orange
                            e.Appearance.ForeColor = Color.White
                        End If
                    End If
                End If
            Next i
        Catch ex As Exception

        End Try
    End Sub
    Private Sub context_refresh_result_Click(sender As Object, e As EventArgs) Handles context_refresh_result.Click
        ' Reuses the toolbar button so both refresh paths behave the same.
        sub_refresh_result.PerformClick()
    End Sub
    Private Sub sub_close_window_Click(sender As Object, e As EventArgs) Handles sub_close_window.Click
        Me.Close()
    End Sub

    Private Sub sub_refresh_result_Click(sender As Object, e As EventArgs) Handles sub_refresh_result.Click
        LoadPendingResult(True)
    End Sub

    Private Sub context_decline_result_Click(sender As Object, e As EventArgs) Handles context_decline_result.Click
        If grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "id") Is Nothing Then Exit Sub
        Dim confirm = XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If DialogResult.Yes = confirm Then
            Call showLoading()
            If IsConnectionAvailable() Then
                ' Only the focused row is declined, even though the grid allows selecting several
                ' rows.
                Dim id = grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "id").ToString

                Dim json As JObject = SetDeclineResult(id)
                ' If the service returns nothing, no message is shown.
                Call hideLoading()
                If Not json Is Nothing Then

                    If JsonToken(json, "status") = "OK" Then
                        ' Redraws from DataPendingResult instead of calling FetchPendingResult
                        ' again.
                        LoadPendingResult(False)
                        Call XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Information)
                    Else
                        Call XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                Call hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub context_confirm_result_Click(sender As Object, e As EventArgs) Handles context_confirm_result.Click
        ' CInt throws if the focused row's id is not numeric. The list is not reloaded here after
        ' the dialog closes.
        If grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "id") Is Nothing Then Exit Sub
        frmConfirmResult.id = CInt(grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "id").ToString)
        frmConfirmResult.ShowDialog()
    End Sub

    Private Sub sub_print_result_Click(sender As Object, e As EventArgs) Handles sub_print_result.Click
        Call showLoading()
        ' Columns are passed in on-screen order. Hidden columns have a VisibleIndex of -1, so they
        ' sort to the front.
        Dim columnNames = grid_result.Columns.Cast(Of GridColumn)().OrderBy(Function(column) column.VisibleIndex).Select(Function(column) column.Name).ToArray()
        Call PrintDXDatagridview("RESULT FOR CONFIRMATION", "Transaction Records", "", grid_result, columnNames, Me)

        Call hideLoading()
    End Sub

    Private Sub sub_export_result_Click(sender As Object, e As EventArgs) Handles sub_export_result.Click
        Call ExportGridToExcel("RESULT FOR CONFIRMATION", grid_result)

    End Sub
End Class
