''' <summary>
''' Windows form that lists per-draw bet totals for one operator and game over a date range, and
''' moves a selected draw's bets to another operator. On load it fills the game and operator lookups
''' from shared cached tables, fetching each only when its cache is Nothing, then calls LoadResult
''' to query and format the grid. The select-operator button opens frmSelectOperator with the
''' current operator id. TransferBets takes a target operator id, sends the focused row's draw date
''' and draw schedule to the server, and reloads the grid when the server reports OK.
''' </summary>
Public Class frmTransferOperatorBets
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Escape closes the form from any focused control. Other keys get no handling here.
        If keyData = Keys.Escape Then
            Close()
        End If
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means the same instance cannot be shown again.
        Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ico

        ' Both dates start at today, so the first load covers only the current day.
        txtResultDateFrom.EditValue = Now
        txtResultDateTo.EditValue = Now

        If DataGameList Is Nothing Then
            FetchGames()
        End If
        LoadToLookupEdit(DataGameList, "gamename", "Game Name", "", txtGame, grid_game)
        showLoading()
        If DataSelectOperator Is Nothing Then
            FetchSelectOperator()
        End If
        hideLoading()

        LoadToLookupEdit(DataSelectOperator, "companyname", "Operator", "", txtOperator, grid_operator)

        ' This runs only if a game is selected. LoadResult returns early when the game text is
        ' empty.
        LoadResult(True)
    End Sub


    ''' <summary>
    ''' When fetch is True, the server is queried with the selected operator, game and converted
    ''' date range. When it is False, the already-loaded DataGameResult table is reused. A Nothing
    ''' or zero-row table shows the no-record grid instead of columns.
    ''' </summary>
    Public Sub LoadResult(fetch As Boolean)
        If txtGame.Text = "" Then Return
        showLoading()

        Try

            Dim dt As DataTable

            If fetch = True Then
                dt = FetchOperatorBets(txtOperator.EditValue, txtGame.EditValue, ConvertDate(txtResultDateFrom.EditValue), ConvertDate(txtResultDateTo.EditValue))
            Else
                dt = DataGameResult
            End If

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    LoadXtraGrid(dt, em_result, grid_result)
                    XtraFormatColumn("gameid", "Game ID", grid_result)
                    XtraFormatColumn("drawdate", "Date Draw", grid_result)
                    XtraFormatColumn("draw", "Draw Sched", grid_result)
                    XtraFormatColumn("totalstraight", "Total Straight", grid_result)
                    XtraFormatColumn("totalrumble", "Total Rumble", grid_result)
                    XtraFormatColumn("totalbet", "Total Bet", grid_result)
                    XtraFormatColumn("totalwin", "Total Hits", grid_result)
                    XtraFormatColumn("profit", "Total Profit", grid_result)

                    ' Column names such as result and the win counts are aligned or totalled if
                    ' present, even though they are not renamed above.
                    XgridColAlign({"gameid", "drawdate", "draw", "result", "countwintarget", "countwinrumble"}, grid_result, DevExpress.Utils.HorzAlignment.Center)
                    XgridColCurrency({"totalstraight", "totalrumble", "totalbet", "wintarget", "winrumble", "totalwin", "profit"}, grid_result)
                    XgridGeneralSummaryCurrency({"totalstraight", "totalrumble", "totalbet", "wintarget", "winrumble", "totalwin", "profit"}, grid_result)

                    grid_result.BestFitColumns()
                Else
                    XtragridNoRecord(NoDataRecords(), em_result, grid_result)
                End If
            Else
                XtragridNoRecord(NoDataRecords(), em_result, grid_result)
            End If

        Catch ex As Exception
            ' hideLoading runs again after the Try block, so it is called twice on error.
            hideLoading()
            MsgBox(ex.ToString)
        End Try

        hideLoading()
    End Sub

    Private Sub grid_result_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grid_result.RowCellStyle
        Try
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

            Dim profit As String = "profit"
            ' The scan confirms a profit column exists before View.Columns(profit) is read.
            ' Without it, a grid lacking that column would fail on every cell.
            For i = 0 To View.Columns.Count - 1 Step 1
                If profit = View.Columns(i).FieldName Then
                    ' The formatted display text goes through CC and then Val. Val reads the
                    ' leading number, so a value of -150 colours the cell red, and zero leaves the
                    ' default colour.
                    Dim dblprofit As Double = Val(CC(View.GetRowCellDisplayText(e.RowHandle, View.Columns(profit))))
                    If e.Column.FieldName = profit Then
                        If dblprofit > 0 Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        ElseIf dblprofit < 0 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub context_refresh_result_Click(sender As Object, e As EventArgs) Handles context_refresh_result.Click
        LoadResult(True)
    End Sub

    Private Sub cmdResultLoadReports_Click(sender As Object, e As EventArgs) Handles cmdResultLoadReports.Click
        LoadResult(True)
    End Sub

    Private Sub cmdSelectOperator_Click(sender As Object, e As EventArgs) Handles cmdSelectOperator.Click
        ' The current operator is handed to the shared default instance before it is shown or
        ' refocused. Show(Me) makes this form its owner.
        frmSelectOperator.operatorid = txtOperator.EditValue
        If frmSelectOperator.Visible Then
            frmSelectOperator.Focus()
        Else
            frmSelectOperator.Show(Me)
        End If
    End Sub

    Public Sub TransferBets(operatorid As Object)
        ' With no focused row, or a row without a draw date, nothing is sent.
        If grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "drawdate") Is Nothing Then Exit Sub
        showLoading()
        If IsConnectionAvailable() Then
            ' Arguments are the source operator from the lookup, the target operatorid, and the
            ' row's draw date and draw schedule as strings.
            Dim jo As Newtonsoft.Json.Linq.JObject = setTransferOperatorbets(txtOperator.EditValue, operatorid, grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "drawdate").ToString, grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "draw").ToString)
            hideLoading()
            If jo IsNot Nothing Then
                If JsonToken(jo, "status") = "OK" Then
                    ' On OK the grid is re-fetched before the message is shown, so the totals
                    ' reflect the transfer.
                    LoadResult(True)
                    XtraMessage(JsonToken(jo, "message"), MessageBoxIcon.Information)
                Else
                    XtraMessage(JsonToken(jo, "message"), MessageBoxIcon.Error)
                End If
            Else
                ' A Nothing response is reported as a network error, the same as a failed
                ' connection check.
                hideLoading()
                DevExpress.XtraEditors.XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            hideLoading()
            DevExpress.XtraEditors.XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
