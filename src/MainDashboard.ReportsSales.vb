' Drives the dashboard's report and sales tabs. Editor change handlers copy the chosen operator,
' game and report template into shared form fields, and picking a game reloads that game's draw
' list. Each sales button switches to the sales tab, sets filtermode, refills the draws and calls
' LoadSales. LoadSales checks the editors, gets a sales table (fetched, or the cached
' DataGameSales), binds it to grid_sales and sets its columns by filtermode and the consolidated
' box. Other handlers colour profit and remittance cells by sign and send the grid to print or
' Excel under a title built from the editors' text.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Public Class MainDashboard
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub sub_report_excel_Click(sender As Object, e As EventArgs) Handles sub_report_excel.Click
        ' The export title follows the pattern "operator template (game draw) from - to", taken
        ' from each editor's display text rather than its value.
        ExportGridToExcel(txtReportOperator.Text & " " & txtReportTemplate.Text & " (" & txtReportGame.Text & " " & txtReportDraw.Text & ") " & txtReportDateFrom.Text & " - " & txtReportDateTo.Text, grid_report)
    End Sub

    Private Sub txtReportTemplate_EditValueChanged(sender As Object, e As EventArgs) Handles txtReportTemplate.EditValueChanged
        ' A cleared editor leaves selectedreport on its last value rather than resetting it.
        If txtReportTemplate.EditValue = Nothing Then Exit Sub
        selectedreport = txtReportTemplate.EditValue
    End Sub

    Private Sub txtReportGame_EditValueChanged(sender As Object, e As EventArgs) Handles txtReportGame.EditValueChanged
        ' The lookup's focused row is checked, not EditValue, so an edit with no focused game row
        ' changes neither selectedgame nor the draw list.
        Dim lookupView = txtReportGame.Properties.View
        If lookupView.GetFocusedRowCellValue("gameid") Is Nothing Then
            Return
        Else
            selectedgame = txtReportGame.EditValue
            LoadDrawSched(selectedgame)
        End If
    End Sub

    Private Sub txtReportOperator_EditValueChanged(sender As Object, e As EventArgs) Handles txtReportOperator.EditValueChanged
        selectedOperator = txtReportOperator.EditValue
    End Sub

    Private Sub LoadSalesDraw(gameid As String)
        ' The schedule is fetched only when none of this game's rows is loaded yet; other screens
        ' may have left one game's rows. The Select below narrows them to this game.
        If DataGameSchedule Is Nothing OrElse DataGameSchedule.Select("gameid ='" & gameid & "'").Length = 0 Then
            Games.FetchGameSchedule(gameid)
        End If
        ' The old draw items are cleared only when the schedule has rows, so an empty schedule
        ' leaves the previous game's draws in the picker.
        If DataGameSchedule.Rows.Count > 0 Then
            txtSalesDraw.Properties.Items.Clear()
            ' The filter text is built by concatenation; for gameid "G1" it reads gameid ='G1',
            ' and only those rows become draw items.
            Dim filteredRows As DataRow() = DataGameSchedule.Select("gameid ='" & gameid & "'")
            For Each row As DataRow In filteredRows
                txtSalesDraw.Properties.Items.Add(row("drawname").ToString)
            Next
            ' Checking every draw makes txtSalesDraw.Text non-empty, so the draw check in
            ' LoadSales passes unless the user unchecks all of them.
            txtSalesDraw.CheckAll()
        End If
    End Sub

    Private Sub cb_sales_viewall_CheckedChanged(sender As Object, e As EventArgs) Handles cb_sales_viewall.CheckedChanged
        ' With view-all on, LoadSales skips its operator check, and the cleared operator value
        ' (Nothing) is what goes to FetchGameSales.
        If cb_sales_viewall.Checked = True Then
            txtSalesOperator.Enabled = False
            txtSalesOperator.EditValue = Nothing
        Else
            txtSalesOperator.Enabled = True
        End If
    End Sub

    Private Sub cmdSalesByBarangay_Click(sender As Object, e As EventArgs) Handles cmdSalesByBarangay.Click
        MainTabControl.SelectedTabPage = tabSales
        LoadSalesFilter("barangay")
    End Sub

    Private Sub cmdSalesByMunicipal_Click(sender As Object, e As EventArgs) Handles cmdSalesByMunicipal.Click
        MainTabControl.SelectedTabPage = tabSales
        LoadSalesFilter("municipal")
    End Sub

    Private Sub cmdSalesByTeller_Click(sender As Object, e As EventArgs) Handles cmdSalesByTeller.Click
        MainTabControl.SelectedTabPage = tabSales
        LoadSalesFilter("teller")
    End Sub

    Private Sub cmdSalesByCoordinator_Click(sender As Object, e As EventArgs) Handles cmdSalesByCoordinator.Click
        MainTabControl.SelectedTabPage = tabSales
        LoadSalesFilter("coordinator")
    End Sub

    Private Sub cmdSalesByGenCoor_Click(sender As Object, e As EventArgs) Handles cmdSalesByGenCoor.Click
        MainTabControl.SelectedTabPage = tabSales
        LoadSalesFilter("gencoor")
    End Sub
    Public Sub LoadSalesFilter(filter As String)
        ' filtermode is kept at form level because LoadSales reads it both for the fetch and to
        ' pick which columns to label.
        filtermode = filter
        ' selectedgame is read with Length, so it must already hold a string; an empty one skips
        ' the draw reload but still runs LoadSales.
        If selectedgame.Length > 0 Then
            LoadSalesDraw(selectedgame)
        End If
        LoadSales(True)
    End Sub
    Public Sub LoadSales(fetch As Boolean)
        ' The checks run in order and only the first failing one is reported and focused; the
        ' operator check applies only when view-all is off.
        If cb_sales_viewall.Checked = False And txtSalesOperator.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select operator", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSalesOperator.Focus()
        ElseIf txtSalesGame.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select game", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSalesGame.Focus()
        ElseIf txtSalesDateFrom.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select date from", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSalesDateFrom.Focus()
        ElseIf txtSalesDateTo.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select date to", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSalesDateTo.Focus()
        ElseIf txtSalesDraw.Text = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select draw schedule", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSalesDraw.Focus()
        Else
            Try
                showLoading()
                ' With fetch False no query runs and the cached DataGameSales is shown again, so
                ' the current editor values are ignored.
                Dim sales_report As DataTable = If(fetch, Sales.FetchGameSales(txtSalesOperator.EditValue, filtermode, txtSalesGame.EditValue,
                                                                               ConvertDate(txtSalesDateFrom.EditValue),
                                                                               ConvertDate(txtSalesDateTo.EditValue),
                                                                               txtSalesDraw.EditValue,
                                                                               cb_consolidated.CheckState), DataGameSales)
                If sales_report IsNot Nothing Then
                    ' A missing table and a table with no rows both end in the same no-record
                    ' display.
                    If sales_report.Rows.Count > 0 Then
                        bs_games.DataSource = sales_report
                        LoadXtraGrid(sales_report, em_sales, grid_sales)
                        XtraFormatColumn("gameid", "Game ID", grid_sales)
                        ' Consolidated results carry no per-draw rows, so the date and draw
                        ' columns are labelled only when the box is unchecked.
                        If cb_consolidated.Checked = False Then
                            XtraFormatColumn("datedraw", "Date Draw", grid_sales)
                            XtraFormatColumn("draw", "Draw", grid_sales)
                        End If
                        If filtermode.Equals("barangay") Then
                            XtraFormatColumn("Municipal", "Municipal", grid_sales)
                        End If
                        ' Hierarchy modes show commission, share and remittance, and each level
                        ' adds its parents: teller adds coordinator and gen coor, coordinator adds
                        ' gen coor. Barangay and municipal modes show profit instead.
                        If filtermode.Equals("gencoor") Or filtermode.Equals("coordinator") Or filtermode.Equals("teller") Then
                            ' ProperCase gives the filter header from the mode name, e.g. "teller"
                            ' becomes "Teller" and "gencoor" becomes "Gencoor".
                            XtraFormatColumn("filter", StrConv(filtermode, VbStrConv.ProperCase), grid_sales)
                            If filtermode.Equals("teller") Then
                                XtraFormatColumn("coordinator", "Coordinator", grid_sales)
                                XtraFormatColumn("gencoor", "Gen Coor", grid_sales)
                            ElseIf filtermode.Equals("coordinator") Then
                                XtraFormatColumn("gencoor", "Gen Coor", grid_sales)
                            End If
                            XtraFormatColumn("totalstraight", "Total Straight", grid_sales)
                            XtraFormatColumn("totalrumble", "Total Rumble", grid_sales)
                            XtraFormatColumn("totalbet", "Total Gross", grid_sales)
                            XtraFormatColumn("commission", "Commission", grid_sales)
                            XtraFormatColumn("share", "Total Share", grid_sales)
                            XtraFormatColumn("totalwin", "Total Hits", grid_sales)
                            XtraFormatColumn("remittance", "Total Remittance", grid_sales)
                        Else
                            XtraFormatColumn("filter", StrConv(filtermode, VbStrConv.ProperCase), grid_sales)
                            XtraFormatColumn("totalstraight", "Total Straight", grid_sales)
                            XtraFormatColumn("totalrumble", "Total Rumble", grid_sales)
                            XtraFormatColumn("totalbet", "Total Gross", grid_sales)
                            XtraFormatColumn("totalwin", "Total Hits", grid_sales)
                            XtraFormatColumn("profit", "Total Profit", grid_sales)
                        End If
                        XgridColAlign({"gameid", "datedraw", "draw", "Municipal", "commission"}, grid_sales, HorzAlignment.Center)
                        ' The same seven money fields get currency format, group summaries and
                        ' grand totals, although each mode shows only some of them.
                        XgridColCurrency({"totalstraight", "totalrumble", "totalbet", "share", "totalwin", "profit", "remittance"}, grid_sales)
                        XgridGroupSummaryCurrency({"totalstraight", "totalrumble", "totalbet", "share", "totalwin", "profit", "remittance"}, grid_sales)
                        XgridGeneralSummaryCurrency({"totalstraight", "totalrumble", "totalbet", "share", "totalwin", "profit", "remittance"}, grid_sales)
                        grid_sales.BestFitColumns()
                    Else
                        XtragridNoRecord(NoDataRecords(), em_sales, grid_sales)
                    End If
                Else
                    XtragridNoRecord(NoDataRecords(), em_sales, grid_sales)
                End If
            Catch ex As Exception
                ' The hideLoading after the Try also runs on this path, so the loading indicator
                ' is hidden on success and on error alike.
                hideLoading()
                MsgBox(ex.ToString)
            End Try
            hideLoading()
        End If
    End Sub

    Private Sub grid_sales_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grid_sales.RowCellStyle
        Try
            Dim View As GridView = DirectCast(sender, GridView)
            Dim column_desired As String = "profit"
            Dim column_desired2 As String = "remittance"
            ' The loop only checks that the grid has a profit or remittance column; colour is
            ' applied only when the cell being painted belongs to that column.
            For i As Integer = 0 To View.Columns.Count - 1
                If column_desired = View.Columns(i).FieldName Then
                    ' The display text goes through CC and then Val. Val reads only a leading
                    ' number and gives 0 otherwise, so zero or unparsable cells keep the default
                    ' colour, while -250 turns red and 250 green.
                    Dim value As Double = Val(CC(View.GetRowCellDisplayText(e.RowHandle, View.Columns(column_desired))))
                    If e.Column.FieldName = column_desired Then
                        If value > 0 Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        ElseIf value < 0 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                End If
                If column_desired2 = View.Columns(i).FieldName Then
                    Dim value As Double = Val(CC(View.GetRowCellDisplayText(e.RowHandle, View.Columns(column_desired2))))
                    If e.Column.FieldName = column_desired2 Then
                        If value > 0 Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        ElseIf value < 0 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtSalesOperator_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesOperator.EditValueChanged
        selectedOperator = txtSalesOperator.EditValue
    End Sub

    Private Sub txtSalesGame_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesGame.EditValueChanged
        Dim lookupView = txtSalesGame.Properties.View
        ' Same focused-row guard as the report tab, but here the draw list is filled by
        ' LoadSalesDraw into txtSalesDraw.
        If lookupView.GetFocusedRowCellValue("gameid") Is Nothing Then
            Return
        Else
            selectedgame = txtSalesGame.EditValue
            LoadSalesDraw(selectedgame)
        End If
    End Sub

    Private Sub cmdSalesLoadReport_Click(sender As Object, e As EventArgs) Handles cmdSalesLoadReport.Click
        ' Both the load button and the refresh item always refetch, so they pick up edited
        ' filters; only callers passing False reuse the cache.
        LoadSales(True)
    End Sub

    Private Sub sub_sales_refresh_Click(sender As Object, e As EventArgs) Handles sub_sales_refresh.Click
        LoadSales(True)
    End Sub

    Private Sub sub_sales_print_Click(sender As Object, e As EventArgs) Handles sub_sales_print.Click
        showLoading()
        ' Header names are ordered by VisibleIndex, so the print follows the on-screen column
        ' order; hidden columns have index -1 and sort first.
        Dim headers As String() = grid_sales.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().OrderBy(Function(column) column.VisibleIndex).Select(Function(column) column.Name).ToArray()
        ' The subtitle uses HTML breaks to put operator, game type and date range on separate
        ' lines.
        PrintDXDatagridview("SALES REPORT", "DATABASE RECORD", "Operator: " & txtSalesOperator.Text & "<br/>Game Type: " & txtSalesGame.Text & "</br>Date Draw: " & txtSalesDateFrom.Text & " - " & txtSalesDateTo.Text, grid_sales, headers, Me)
        hideLoading()
    End Sub

    Private Sub sub_sales_excel_Click(sender As Object, e As EventArgs) Handles sub_sales_excel.Click
        ' Unlike the report export, this title includes no draw, because several draws may be
        ' checked at once.
        ExportGridToExcel("SALES REPORT " & txtSalesOperator.Text & " " & txtSalesGame.Text & " " & txtSalesDateFrom.Text & " - " & txtSalesDateTo.Text, grid_sales)
    End Sub

End Class
