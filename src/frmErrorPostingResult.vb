''' <summary>
''' Displays game results for one chosen game and date range in a grid, colours the profit column,
''' and opens a restore window for the selected row. On load, both date pickers are set to now and
''' the game lookup is filled from DataGameList, which is fetched first if it is Nothing. The form
''' then runs LoadResult(True). The refresh menu item and the load button call the same LoadResult
''' path. The restore button passes the focused row's id to frmErrorRestoreBets and shows that form.
''' </summary>
Public Class frmErrorPostingResult

    ''' <summary>
    ''' Pressing Escape anywhere on the form closes it.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Private Sub XtraForm1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The closed form is disposed, so an instance is not reused once closed.
        Me.Dispose()
    End Sub
    Private Sub XtraForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = ico

        txtResultDateFrom.EditValue = Now()
        txtResultDateTo.EditValue = Now()

        ' Games.FetchGames is called only when the game list has not been loaded yet.
        If DataGameList Is Nothing Then
            Games.FetchGames()
        End If

        LoadToLookupEdit(DataGameList, "gamename", "Game Name", "", txtResultGame, grid_result_game)

        LoadResult(True)

    End Sub

    Sub LoadResult(fetch As Boolean)
        ' With no game selected there is nothing to query, so the grid keeps its current contents
        ' and no loading indicator is shown.
        If txtResultGame.Text = "" Then
            Exit Sub
        End If

        showLoading()
        Try
            ' When fetch is True, results are queried by the selected game and the two
            ' ConvertDate-converted dates. When it is False, the DataGameResult already held is
            ' used. Every caller in this form passes True.
            Dim dt_game As DataTable = If(fetch, Result.FetchGameResult(txtResultGame.EditValue(), ConvertDate(txtResultDateFrom.EditValue), ConvertDate(txtResultDateTo.EditValue)), DataGameResult)

            ' A Nothing table and an empty table both end in the same no-record view.
            If dt_game IsNot Nothing Then
                If dt_game.Rows.Count > 0 Then

                    LoadXtraGrid(dt_game, em_result, grid_result)

                    XtraFormatColumn("gameid", "Game ID", grid_result)
                    XtraFormatColumn("datedraw", "Date Draw", grid_result)
                    XtraFormatColumn("draw", "Draw Sched", grid_result)
                    XtraFormatColumn("result", "Result", grid_result)
                    XtraFormatColumn("totalstraight", "Total Straight", grid_result)
                    XtraFormatColumn("totalrumble", "Total Rumble", grid_result)
                    XtraFormatColumn("totalbet", "Total Bet", grid_result)
                    XtraFormatColumn("totalwin", "Total Hits", grid_result)
                    XtraFormatColumn("profit", "Total Profit", grid_result)
                    ' These alignment and currency lists also name fields such as wintarget that
                    ' get no caption above.
                    XgridColAlign(New String() {"gameid", "datedraw", "draw", "result", "countwintarget", "countwinrumble"}, grid_result, DevExpress.Utils.HorzAlignment.Center)
                    XgridColCurrency(New String() {"totalstraight", "totalrumble", "totalbet", "wintarget", "winrumble", "totalwin", "profit"}, grid_result)
                    XgridGeneralSummaryCurrency(New String() {"totalstraight", "totalrumble", "totalbet", "wintarget", "winrumble", "totalwin", "profit"}, grid_result)

                    grid_result.BestFitColumns()
                Else
                    XtragridNoRecord(NoDataRecords(), em_result, grid_result)
                End If
            Else
                XtragridNoRecord(NoDataRecords(), em_result, grid_result)
            End If

        Catch ex As Exception
            hideLoading()
            ' Shows the full exception text, stack trace included, to the user.
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub
    Private Sub grid_result_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grid_result.RowCellStyle
        Try
            Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim columnName As String = "profit"
            ' The loop only confirms that a profit column exists before its value is read.
            For i As Integer = 0 To (gridView.Columns.Count - 1)
                If columnName = gridView.Columns(i).FieldName Then
                    ' The profit is read from the cell's display text through CC and Val. If that
                    ' gives -150.5, the cell turns red; a result of 0 keeps the default colour.
                    Dim cellValue As Double = Val(CC(gridView.GetRowCellDisplayText(e.RowHandle, gridView.Columns(columnName))))
                    If e.Column.FieldName = columnName Then
                        If cellValue > 0 Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        ElseIf cellValue < 0 Then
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
    Private Sub cmdRestorBets_Click(sender As Object, e As EventArgs) Handles cmdRestorBets.Click

        ' If the focused row yields no id, nothing is opened.
        If grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "id") Is Nothing Then Exit Sub
        ' The id is set before LoadReportInfo, so the restore form loads data for this row before
        ' it is shown or focused.
        frmErrorRestoreBets.id = grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "id").ToString
        frmErrorRestoreBets.LoadReportInfo()
        If frmErrorRestoreBets.Visible = True Then
            frmErrorRestoreBets.Focus()
        Else
            frmErrorRestoreBets.Show()
        End If

    End Sub
    ''' <summary>
    ''' Re-queries using the game and dates currently selected.
    ''' </summary>
    Private Sub cmdResultLoadReports_Click(sender As Object, e As EventArgs) Handles cmdResultLoadReports.Click
        LoadResult(True)
    End Sub

End Class
