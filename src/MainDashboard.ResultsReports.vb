' Drives the dashboard's draw-bet transfer, game results tab and reports tab. Results are fetched
' by game and date range, or taken from the cached DataGameResult table, then bound to grid_result
' with fixed captions and currency columns. Reports come from a server template whose ColumnList
' decides which columns show, in what order, and which are aligned and formatted as money. Both
' grids colour profit and status cells in their RowCellStyle handlers, and the shared context-menu
' items act on whichever tab is selected. Transferring bets has two stages: the button validates
' and opens frmSelectOperator in "bets" mode, and TransferBets takes a target operator id and
' sends the selected draw rows.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

Partial Public Class MainDashboard
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' The checks run in a fixed order: operator, game, super-admin rights, then at least one
    ''' selected bet. The operator picker opens only when all of them pass, and it is handed the
    ''' draw's current operator id.
    ''' </summary>
    Private Sub cmdTransferBets_Click(sender As Object, e As EventArgs) Handles cmdTransferBets.Click
        If txtDrawOperator.Text = "" Then
            XtraMessageBox.Show("Please select operator", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDrawOperator.Focus()
        ElseIf txtDrawGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDrawGame.Focus()
        Else
            ' The rights check comes after the field checks, so a non-admin with empty fields sees
            ' the field message first.
            If Not globalSuperAdmin Then
                XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If grid_draw.SelectedRowsCount = 0 Then
                XtraMessageBox.Show("No item selected! please select atleast one bet to proceed transfer", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            frmSelectOperator.mode = "bets"
            frmSelectOperator.operatorid = txtDrawOperator.EditValue
            ' One picker instance is reused: if it is already open it only gains focus, otherwise
            ' Show(Me) opens it with this form as owner.
            If frmSelectOperator.Visible Then
                frmSelectOperator.Focus()
            Else
                frmSelectOperator.Show(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The selected grid_draw rows are read when this runs, not when the button was pressed. Their
    ''' ids are joined with a trailing separator, so rows with ids 15 and 22 give "15;22;".
    ''' </summary>
    Sub TransferBets(operatorid)
        Dim list As String = ""
        For x As Integer = 0 To grid_draw.SelectedRowsCount - 1
            list += grid_draw.GetRowCellValue(grid_draw.GetSelectedRows(x), "id").ToString + ";"
        Next
        showLoading()
        ' The loading indicator is hidden on every path before any message appears. A Nothing
        ' response from setTransferbets shows nothing at all.
        If IsConnectionAvailable() Then
            Dim j As Newtonsoft.Json.Linq.JObject = Bets.setTransferbets(operatorid, list)
            hideLoading()
            If j IsNot Nothing Then
                If JsonToken(j, "status") = "OK" Then
                    ' On success the draw bets are reloaded before the server message is shown, so
                    ' the grid already reflects the transfer.
                    LoadDrawBets()
                    XtraMessage(JsonToken(j, "message"), MessageBoxIcon.Information)
                Else
                    XtraMessage(JsonToken(j, "message"), MessageBoxIcon.Error)
                End If
            End If
        Else
            hideLoading()
            XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' With fetch True the server is queried for the selected game between the two dates. With
    ''' False the cached DataGameResult table is rebound instead. An empty game selection returns at
    ''' once without showing the loading indicator.
    ''' </summary>
    Sub LoadResult(fetch As Boolean)
        If txtResultGame.Text = "" Then Exit Sub
        Try
            showLoading()
            Dim data As DataTable
            If fetch Then
                data = Result.FetchGameResult(txtResultGame.EditValue, ConvertDate(txtResultDateFrom.EditValue), ConvertDate(txtResultDateTo.EditValue))
            Else
                data = DataGameResult
            End If

            ' A Nothing table and a table with zero rows both show the same no-record view.
            If data IsNot Nothing Then
                If data.Rows.Count > 0 Then
                    bs_games.DataSource = data
                    LoadXtraGrid(data, em_result, grid_result)
                    XtraFormatColumn("gameid", "Game ID", grid_result)
                    XtraFormatColumn("datedraw", "Date Draw", grid_result)
                    XtraFormatColumn("draw", "Draw Sched", grid_result)
                    XtraFormatColumn("result", "Result", grid_result)
                    XtraFormatColumn("totalstraight", "Total Straight", grid_result)
                    XtraFormatColumn("totalrumble", "Total Rumble", grid_result)
                    XtraFormatColumn("totalbet", "Total Bet", grid_result)
                    XtraFormatColumn("totalwin", "Total Hits", grid_result)
                    XtraFormatColumn("profit", "Total Profit", grid_result)
                    XgridColAlign({"gameid", "datedraw", "draw", "result", "countwinstraight", "countwinrumble"}, grid_result, DevExpress.Utils.HorzAlignment.Center)
                    XgridColCurrency({"totalstraight", "totalrumble", "totalbet", "winstraight", "winrumble", "totalwin", "profit"}, grid_result)
                    ' The money columns that get currency formatting also get general summaries.
                    XgridGeneralSummaryCurrency({"totalstraight", "totalrumble", "totalbet", "winstraight", "winrumble", "totalwin", "profit"}, grid_result)
                    grid_result.BestFitColumns()
                Else
                    XtragridNoRecord(NoDataRecords, em_result, grid_result)
                End If
            Else
                XtragridNoRecord(NoDataRecords, em_result, grid_result)
            End If
        Catch ex As Exception
            ' The full exception text is shown. hideLoading also runs after the Try, so it is
            ' called on both the failure and success paths.
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub
    ''' <summary>
    ''' Runs once per painted cell. The loop over View.Columns checks that a "status" or "profit"
    ''' field exists before reading it by name. Only the cell of that column is restyled: CONFIRMED
    ''' gets a green background with white text, PENDING an orange one with black text.
    ''' </summary>
    Private Sub grid_result_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grid_result.RowCellStyle
        Try
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

            Dim _colstatus As String = "status"
            Dim _colprofit As String = "profit"
            For i As Integer = 0 To View.Columns.Count - 1
                If _colstatus = View.Columns(i).FieldName Then
                    Dim fieldValue As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(_colstatus))
                    If e.Column.FieldName = _colstatus Then
                        If fieldValue = "CONFIRMED" Then
                            e.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#38a848")
                            e.Appearance.ForeColor = Color.White
                        ElseIf fieldValue = "PENDING" Then
                            e.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#ff8e1c")
                            e.Appearance.ForeColor = Color.Black
                        End If
                    End If
                End If

                If _colprofit = View.Columns(i).FieldName Then
                    ' The display text goes through CC before Val, because Val reads only up to
                    ' the first character it cannot parse; Val("1,250.00") alone gives 1. Positive
                    ' values turn green, negative ones red, and zero keeps the default colour.
                    Dim fieldValue As Double = Val(CC(View.GetRowCellDisplayText(e.RowHandle, View.Columns(_colprofit))))

                    If e.Column.FieldName = _colprofit Then
                        If fieldValue > 0 Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        ElseIf fieldValue < 0 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdResultLoadReports_Click(sender As Object, e As EventArgs) Handles cmdResultLoadReports.Click
        LoadResult(True)
    End Sub

    Private Sub sub_result_confirm_click(sender As Object, e As EventArgs) Handles sub_result_confirm.Click
        frmResultsForConfirmation.ShowDialog()
    End Sub

    Private Sub context_view_bets_Click(sender As Object, e As EventArgs) Handles context_view_bets.Click
        ' The menu item depends on the active tab. On results it opens frmViewResultbets for the
        ' focused row's id. On reports it opens frmViewAccountBets for the focused account. Any
        ' other tab does nothing.
        If MainTabControl.SelectedTabPage Is tabResult Then
            ' With no focused row the cell value is Nothing, so the handler exits before opening
            ' any form.
            If grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "id") Is Nothing Then Exit Sub
            frmViewResultbets.id = grid_result.GetRowCellValue(grid_result.FocusedRowHandle, "id").ToString
            ' LoadReportInfo runs before the visibility check, so an already open detail form is
            ' refreshed with the new row rather than only focused.
            frmViewResultbets.LoadReportInfo()
            If frmViewResultbets.Visible Then
                frmViewResultbets.Focus()
            Else
                frmViewResultbets.Show()
            End If
        ElseIf MainTabControl.SelectedTabPage Is tabReports Then
            If grid_report.GetRowCellValue(grid_report.FocusedRowHandle, "userid") Is Nothing Then Exit Sub
            ' The report row must carry the fields "userid", "Account Name", "Date Draw" and
            ' "Draw". Game and operator come from the report filters, not from the row.
            frmViewAccountBets.userid = grid_report.GetRowCellValue(grid_report.FocusedRowHandle, "userid").ToString
            frmViewAccountBets.fullname = grid_report.GetRowCellValue(grid_report.FocusedRowHandle, "Account Name").ToString
            frmViewAccountBets.gameid = txtReportGame.EditValue
            frmViewAccountBets.operatorid = txtReportOperator.EditValue
            ' The row's Date Draw is used as both ends of the range, so the detail covers only
            ' that row's date and draw.
            frmViewAccountBets.date_from = grid_report.GetRowCellValue(grid_report.FocusedRowHandle, "Date Draw").ToString
            frmViewAccountBets.date_to = grid_report.GetRowCellValue(grid_report.FocusedRowHandle, "Date Draw").ToString
            frmViewAccountBets.draw = grid_report.GetRowCellValue(grid_report.FocusedRowHandle, "Draw").ToString

            frmViewAccountBets.LoadReportInfo()
            If frmViewAccountBets.Visible Then
                frmViewAccountBets.Focus()
            Else
                frmViewAccountBets.Show()
            End If
        End If
    End Sub

    Private Sub context_refresh_list_Click(sender As Object, e As EventArgs) Handles context_refresh_list.Click
        ' Refresh always refetches from the server for the active tab, and does nothing on other
        ' tabs.
        If MainTabControl.SelectedTabPage Is tabResult Then
            LoadResult(True)
        ElseIf MainTabControl.SelectedTabPage Is tabReports Then
            LoadReports(True)
        End If

    End Sub

    Private Sub txtResultGame_EditValueChanged(sender As Object, e As EventArgs) Handles txtResultGame.EditValueChanged
        ' Keeps the shared selectedgame value in step with every change of the results game box.
        selectedgame = txtResultGame.EditValue
    End Sub

    Private Sub sub_refresh_result_Click(sender As Object, e As EventArgs) Handles sub_result_refresh.Click
        LoadResult(True)
    End Sub

    Private Sub sub_result_print_Click(sender As Object, e As EventArgs) Handles sub_result_print.Click
        showLoading()
        ' The header joins game and date range with a "<br/>" break. Columns are passed ordered by
        ' VisibleIndex so the print follows the on-screen order.
        PrintDXDatagridview("GAME RESULTS",
                            "Transaction Reports",
                            txtResultGame.Text + "<br/>" + txtResultDateFrom.Text + " - " + txtResultDateTo.Text,
                            grid_result, (From column As GridColumn In grid_result.Columns Order By column.VisibleIndex Select column.Name).ToArray, Me)
        hideLoading()
    End Sub

    Private Sub sub_result_export_Click(sender As Object, e As EventArgs) Handles sub_result_export.Click
        ' The workbook title combines the game name and the date range shown in the filters.
        ExportGridToExcel("GAME RESULTS " + txtResultGame.Text + " " + txtResultDateFrom.Text + " - " + txtResultDateTo.Text, grid_result)
    End Sub
    Private Sub LoadDrawSched(gameid As String)
        ' The schedule is fetched only when the cached table has no draw of this game; the cached
        ' table is then filtered by gameid, so draws from other games are left out.
        If DataGameSchedule Is Nothing OrElse DataGameSchedule.Select("gameid ='" + gameid + "'").Length = 0 Then Games.FetchGameSchedule(gameid)
        ' This count covers the whole cached table, not just this game. When only other games'
        ' draws are cached, the list is cleared and stays empty.
        If DataGameSchedule.Rows.Count > 0 Then
            txtReportDraw.Properties.Items.Clear()
            For Each dr As DataRow In DataGameSchedule.Select("gameid ='" + gameid + "'")
                txtReportDraw.Properties.Items.Add(dr.Item("drawname").ToString)
            Next
            ' Every draw of the game starts checked, so a report covers all draws unless the user
            ' unchecks some.
            txtReportDraw.CheckAll()
        End If
    End Sub

    Private Sub cb_reports_viewall_CheckedChanged(sender As Object, e As EventArgs) Handles cb_reports_viewall.CheckedChanged
        ' View-all disables and clears the operator box, so LoadReports then skips the operator
        ' check and passes Nothing as the operator.
        If cb_reports_viewall.Checked Then
            txtReportOperator.Enabled = False
            txtReportOperator.EditValue = Nothing
        Else
            txtReportOperator.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Inputs are validated in order: template, operator (unless view-all is checked), game, date
    ''' from, then draw schedule. The date-to field is not checked.
    ''' </summary>
    Sub LoadReports(fetch As Boolean)
        If txtReportTemplate.Text = "" Then
            XtraMessageBox.Show("Please select report type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtReportTemplate.Focus()
        ElseIf txtReportOperator.Text = "" And Not cb_reports_viewall.Checked Then
            XtraMessageBox.Show("Please select operator", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtReportOperator.Focus()
        ElseIf txtReportGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtReportGame.Focus()
        ElseIf txtReportDateFrom.Text = "" Then
            XtraMessageBox.Show("Please select date from", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtReportDateFrom.Focus()
        ElseIf txtReportDraw.Text = "" Then
            XtraMessageBox.Show("Please select draw schedule", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtReportDraw.Focus()
        Else
            Try
                showLoading()
                If Not txtReportTemplate.EditValue Is Nothing Then


                    Dim rstringcolumn As String = ""
                    ' The template returns ColumnList, whose rows hold colname, colIndex and
                    ' colalign for each shown column, and RowList with the data rows.
                    Dim template As ClassReport.ReportClass = Reports.FetchReport(txtReportTemplate.EditValue,
                                                       txtReportOperator.EditValue,
                                                       txtReportGame.EditValue,
                                                       ConvertDate(txtReportDateFrom.EditValue),
                                                       ConvertDate(txtReportDateTo.EditValue),
                                                       txtReportDraw.EditValue)

                    If template.ColumnList IsNot Nothing Then
                        If template.ColumnList.Rows.Count > 0 Then

                            ' Right-aligned template columns are treated as money. With ColumnList
                            ' rows Name/left, Bet/right and Win/right, mcol becomes {Bet, Win},
                            ' and only those fields go through ConvertCurrencyColumn before
                            ' binding.
                            Dim mcol As New ArrayList
                            If template.ColumnList.Rows.Count > 0 Then
                                For xx As Integer = 0 To template.ColumnList.Rows.Count - 1
                                    If template.ColumnList.Rows(xx)("colalign").ToString = "right" Then
                                        mcol.Add(template.ColumnList.Rows(xx)("colname").ToString)
                                    End If
                                Next

                            End If

                            Dim _nrows As DataTable



                            If mcol.ToArray.Length > 0 Then
                                _nrows = ConvertCurrencyColumn(mcol, template.RowList)
                            Else
                                _nrows = template.RowList
                            End If

                            If _nrows.Rows.Count > 0 Then

                                LoadXtraGrid(_nrows, em_report, grid_report)
                                ' Every bound column is hidden first, then each template column is
                                ' placed by XtraFormatColumn at its colIndex. Row fields not named
                                ' in the template, such as userid, stay hidden but can still be
                                ' read from the row.
                                For Each col As GridColumn In grid_report.Columns
                                    col.Visible = False
                                Next
                                If template.ColumnList.Rows.Count > 0 Then
                                    For x As Integer = 0 To template.ColumnList.Rows.Count - 1
                                        If template.ColumnList.Rows(x)("colname").ToString <> "" Then
                                            Dim fieldname As String = template.ColumnList.Rows(x)("colname").ToString
                                            Dim index As String = template.ColumnList.Rows(x)("colIndex").ToString
                                            Dim align As String = template.ColumnList.Rows(x)("colalign").ToString
                                            ' colname serves as both field name and caption. A
                                            ' colIndex that CInt cannot convert throws, and the
                                            ' outer Catch reports it.
                                            XtraFormatColumn(fieldname, fieldname, CInt(index), grid_report)
                                            ' "center" centres the column, and "right" aligns it
                                            ' far with currency format and a summary. Any other
                                            ' colalign value keeps the default look.
                                            If align = "center" Then
                                                XgridColAlign({fieldname}, grid_report, DevExpress.Utils.HorzAlignment.Center)
                                            ElseIf align = "right" Then
                                                XgridColAlign({fieldname}, grid_report, DevExpress.Utils.HorzAlignment.Far)
                                                XgridColCurrency({fieldname}, grid_report)
                                                XgridGeneralSummaryCurrency({fieldname}, grid_report)
                                            End If
                                        End If
                                    Next
                                End If

                                grid_report.BestFitColumns()
                                XgridColMemo({rstringcolumn}, grid_report)


                                ' Removing before adding keeps exactly one subscription. Without
                                ' the removal, each report load would add another copy and the
                                ' handler would run several times per popup.
                                RemoveHandler grid_report.PopupMenuShowing, AddressOf gridview_PopupMenuShowing
                                AddHandler grid_report.PopupMenuShowing, AddressOf gridview_PopupMenuShowing


                            Else
                                XtragridNoRecord(NoDataRecords, em_report, grid_report)
                            End If
                        Else
                            XtragridNoRecord(NoDataRecords, em_report, grid_report)
                        End If
                    Else
                        XtragridNoRecord(NoDataRecords, em_report, grid_report)
                    End If

                Else
                    XtragridNoRecord(NoDataRecords, em_report, grid_report)

                End If
            Catch ex As Exception
                hideLoading()
                MsgBox(ex.ToString)
            End Try
            hideLoading()

        End If
    End Sub

    ''' <summary>
    ''' The report grid's menu (cms_menu) acts on one report row, so it opens only over a row,
    ''' and that row is focused first. Over the column headers or empty space it stays closed.
    ''' </summary>
    Private Sub gridview_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        If e.HitInfo.RowHandle >= 0 Then
            grid_report.FocusedRowHandle = e.HitInfo.RowHandle
        Else
            e.Allow = False
        End If
    End Sub
    ''' <summary>
    ''' Same per-cell pattern as the results grid, but with the report's capitalised field names.
    ''' Profit is coloured by sign, Claimed status turns green and Unclaimed red; only the text
    ''' colour changes here.
    ''' </summary>
    Private Sub grid_report_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grid_report.RowCellStyle
        Try
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

            Dim _colprofit As String = "Profit"
            Dim _colstatus As String = "Status"
            For i As Integer = 0 To View.Columns.Count - 1


                If _colprofit = View.Columns(i).FieldName Then
                    Dim fieldValue As Double = Val(CC(View.GetRowCellDisplayText(e.RowHandle, View.Columns(_colprofit))))

                    If e.Column.FieldName = _colprofit Then
                        If fieldValue > 0 Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        ElseIf fieldValue < 0 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                End If

                If _colstatus = View.Columns(i).FieldName Then
                    Dim fieldValue As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(_colstatus))
                    If e.Column.FieldName = _colstatus Then
                        If fieldValue = "Claimed" Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        ElseIf fieldValue = "Unclaimed" Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both load and refresh refetch the report from the server using the current filter values.
    ''' </summary>
    Private Sub cmdLoadReport_Click(sender As Object, e As EventArgs) Handles cmdLoadReport.Click
        LoadReports(True)
    End Sub

    Private Sub sub_report_refresh_Click(sender As Object, e As EventArgs) Handles sub_report_refresh.Click
        LoadReports(True)
    End Sub

    Private Sub sub_report_print_Click(sender As Object, e As EventArgs) Handles sub_report_print.Click
        showLoading()
        ' The selected template name becomes the print title, and the header lists operator, draws
        ' and date range. Columns are ordered by VisibleIndex as on screen.
        PrintDXDatagridview(txtReportTemplate.Text,
                            "Transaction Records",
                            "Operator: " + txtReportOperator.Text + "<br/>Draw: " + txtReportDraw.Text + "</br>Date Draw: " + txtReportDateFrom.Text + " - " + txtReportDateTo.Text,
                            grid_report,
                            (From column As GridColumn In grid_report.Columns Order By column.VisibleIndex Select column.Name).ToArray,
                            Me)
        hideLoading()
    End Sub
End Class
