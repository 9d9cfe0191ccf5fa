' J59, J60, J62: template reports, an account's bets from a report row, the sales report; and the print
' and export helpers behind every list screen, through the report tab's grid.
Public Class ReportsTests

    ''' <summary>Root signed in, the report tab with the filters of a 3D report over four days.</summary>
    Private Shared Function ReportTab(template As String) As MainDashboard
        ' The shared selectedgame is left on "2D", while the filter below asks for "3D". The draws
        ' and rows checked later must therefore come from the report tab's own game box.
        selectedgame = "2D" ' the game last chosen on another tab
        SignInRoot()
        ' The filters are set only after the tab is open, so whatever the tab fills in when it
        ' opens cannot overwrite them.
        Dim d = OpenTab(Function(x) x.main_reports)
        OnUi(Sub()
                 d.txtReportTemplate.EditValue = template
                 d.cb_reports_viewall.Checked = True
                 d.txtReportGame.EditValue = "3D"
                 ' Only the start date is set, three days back; the end date keeps the value the
                 ' tab gave it.
                 d.txtReportDateFrom.EditValue = Today.AddDays(-3)
             End Sub)
        Return d
    End Function

    ''' <summary>
    ''' Gives the captions a user sees from left to right. Hidden columns are dropped, and the rest
    ''' are sorted by VisibleIndex, not by data order. The print and export tests compare their
    ''' header rows against this list.
    ''' </summary>
    Private Shared Function ShownCaptions(view As GridView) As String()
        Return view.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).Select(Function(c) c.Caption).ToArray()
    End Function

    <Fact>
    Public Sub ATemplateReportShowsOnlyTheTemplatesColumnsWithTotalsOnMoney()
        Dim d = ReportTab("winning_bets_report")
        OnUi(Sub()
                 Assert.Equal("Winning Bets", d.txtReportTemplate.Text)
                 ' Setting the 3D game ticked all three of its draws, which the box shows joined
                 ' by ", ".
                 Assert.Equal("2PM, 5PM, 9PM", d.txtReportDraw.Text)
                 d.cmdLoadReport.PerformClick()
                 Dim g = d.grid_report
                 Assert.Equal({"Account ID", "Account Name", "Operator", "Date Draw", "Draw", "Transaction No", "Combination", "Straight", "Rumble", "Prize", "Status"}, ShownCaptions(g))
                 ' More than one row is needed so that both a Claimed and an Unclaimed row can be
                 ' found below, and so the one-draw filter can narrow the list.
                 Assert.True(g.RowCount > 1)
                 Assert.Equal(Total(g, "Prize"), g.Columns("Prize").SummaryText)
                 ' Only the money columns get a footer total, so a text column such as Combination
                 ' has an empty summary.
                 Assert.Equal("", g.Columns("Combination").SummaryText)
                 Dim status = Cells(g, "Status")
                 ' IndexOf finds the first row with each status. The seeded rows must hold both
                 ' values, or the index would be -1.
                 Assert.Equal(Color.ForestGreen, CellStyle(d.em_report, Array.IndexOf(status, "Claimed"), "Status").ForeColor)
                 Assert.Equal(Color.Red, CellStyle(d.em_report, Array.IndexOf(status, "Unclaimed"), "Status").ForeColor)
                 ' One draw only.
                 Dim all = g.RowCount
                 d.txtReportDraw.Text = "5PM"
                 ' The refresh reruns the report with the current filters, which now tick only the
                 ' 5PM draw.
                 d.sub_report_refresh.PerformClick()
                 ' The filtered list must be smaller but not empty: with 12 rows before, 1 to 11
                 ' rows pass.
                 Assert.InRange(g.RowCount, 1, all - 1)
                 Assert.All(Cells(g, "Draw"), Sub(x) Assert.Equal("5PM", x))
             End Sub)
        ' Checked outside OnUi, after everything above: no message at all was raised while the
        ' report loaded and filtered.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub AReportNeedsATemplateAnOperatorOrViewAllAndADraw()
        Dim d = ReportTab("agent_sales_report")
        OnUi(Sub()
                 d.cb_reports_viewall.Checked = False
                 ' With view-all off and no operator chosen, the operator check fails first. The
                 ' draw and template checks come after it, in that order.
                 d.cmdLoadReport.PerformClick()
                 Assert.Equal("Error Message: Please select operator", LastMessage())
                 d.txtReportOperator.EditValue = "OP1"
                 d.cb_reports_viewall.Checked = True
                 Assert.False(d.txtReportOperator.Enabled)
                 ' Ticking view-all disables the operator box and clears it, so "OP1", chosen just
                 ' before, is dropped.
                 Assert.Null(d.txtReportOperator.EditValue)
                 d.txtReportDraw.Text = ""
                 d.cmdLoadReport.PerformClick()
                 Assert.Equal("Error Message: Please select draw schedule", LastMessage())
                 d.txtReportTemplate.EditValue = Nothing
                 d.cmdLoadReport.PerformClick()
                 Assert.Equal("Error Message: Please select report type", LastMessage())
                 ' None of the three refused loads put rows in the grid.
                 Assert.Equal(0, d.grid_report.RowCount)
                 ' The sales template colours each row's profit.
                 d.txtReportTemplate.EditValue = "agent_sales_report"
                 ' Ticking every draw restores the draw filter that was cleared above.
                 d.txtReportDraw.CheckAll()
                 d.cmdLoadReport.PerformClick()
                 ' Only the three refusals above were recorded; the load that succeeded adds no
                 ' message.
                 Assert.Equal(3, Messages.Count)
                 Dim profit = Cells(d.grid_report, "Profit")
                 ' The first losing row and the first winning row are looked up. A zero profit is
                 ' not covered.
                 Assert.Equal(Color.Red, CellStyle(d.em_report, Array.FindIndex(profit, Function(v) CDbl(v) < 0), "Profit").ForeColor)
                 Assert.Equal(Color.ForestGreen, CellStyle(d.em_report, Array.FindIndex(profit, Function(v) CDbl(v) > 0), "Profit").ForeColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub AReportRowOpensThatAccountsBetsOfItsDrawDate()
        Dim d = ReportTab("winning_bets_report")
        OnUi(Sub()
                 d.cmdLoadReport.PerformClick()
                 Dim g = d.grid_report
                 g.FocusedRowHandle = 0
                 d.context_view_bets.PerformClick()
                 ' This is the default instance from My.Forms, the same one the context menu
                 ' showed, so its controls can be read here.
                 Dim v = telnotec.My.MyProject.Forms.frmViewAccountBets
                 Try
                     Dim b = v.Gridview1
                     Assert.True(v.Visible)
                     Assert.Equal(g.GetRowCellValue(0, "Account Name"), v.txtAccountName.Text)
                     Assert.Contains(CStr(g.GetRowCellValue(0, "Transaction No")), Cells(b, "transactionno"))
                     ' Every bet shown shares the report row's draw date and draw, so the window
                     ' opens narrowed to that row.
                     Assert.All(Cells(b, "datedraw"), Sub(x) Assert.Equal(g.GetRowCellValue(0, "Date Draw"), x))
                     Assert.All(Cells(b, "draw"), Sub(x) Assert.Equal(g.GetRowCellValue(0, "Draw"), x))
                     Assert.Equal(Total(b, "winstraight"), b.Columns("winstraight").SummaryText)
                     ' The dates can be widened and the bets reloaded.
                     Dim one = b.RowCount
                     v.txtReportDateFrom.EditValue = Today.AddDays(-3)
                     v.txtReportDateTo.EditValue = Today
                     v.cmdReportRefresh.PerformClick()
                     ' Widening the dates to four days must load more bets than the single draw
                     ' date did. The seeded data must therefore hold this account's bets on other
                     ' days too.
                     Assert.True(b.RowCount > one)
                 Finally
                     ' The default instance is closed even on failure, so it does not carry over
                     ' into later tests.
                     v.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' PrintDXDatagridview as sub_report_print calls it, without the preview: the page it lays out.
    ''' </summary>
    <Fact>
    Public Sub PrintLaysOutTheShownColumnsInOrderUnderTheHeadingLines()
        Dim d = ReportTab("winning_bets_report")
        OnUi(Sub()
                 d.cmdLoadReport.PerformClick()
                 Dim g = d.grid_report
                 ' Prize is moved to the front, so the page must follow the visible order and not
                 ' the data's column order.
                 g.Columns("Prize").VisibleIndex = 0
                 Dim captions = ShownCaptions(g)
                 Dim dates = d.txtReportDateFrom.Text & " - " & d.txtReportDateTo.Text
                 ' The third heading argument uses both "<br/>" and "</br>". The expected Heading
                 ' below shows each of them breaking a line: operator, draw and date range.
                 Dim page = PrintGridLayout(d.txtReportTemplate.Text, "Transaction Records",
                                            "Operator: " + d.txtReportOperator.Text + "<br/>Draw: " + d.txtReportDraw.Text + "</br>Date Draw: " + dates,
                                            g, (From column In g.Columns Order By column.VisibleIndex Select column.Name).ToArray)
                 ' The operator line is empty, because view-all cleared the operator box.
                 Assert.Equal({"Winning Bets", "Transaction Records", "Operator: ", "Draw: 2PM, 5PM, 9PM", "Date Draw: " & dates}, page.Heading)
                 Assert.Equal("Prize", captions(0))
                 Assert.Equal(captions, page.Rows(0))
                 ' One header row, one row per grid row, and one totals row: a grid of 5 rows
                 ' gives 7 page rows.
                 Assert.Equal(g.RowCount + 2, page.Rows.Count)
                 ' The page holds each cell's display text, not its raw value. Page row 1 is grid
                 ' row 0.
                 Assert.Equal(g.GetRowCellDisplayText(0, g.Columns("Combination")), page.Rows(1)(Array.IndexOf(captions, "Combination")))
                 ' Prize is now column 0, so the totals row starts with its footer text, followed
                 ' by blanks for the columns without totals.
                 Assert.Equal({g.Columns("Prize").SummaryText, "", ""}, page.Rows.Last().Take(3))
             End Sub)
    End Sub

    ''' <summary>
    ''' ExportGridToExcel as sub_report_excel calls it, without the save dialog: the .xlsx it writes.
    ''' </summary>
    <Fact>
    Public Sub ExportWritesTheShownColumnsRowsAndTotalsToXlsx()
        Dim d = ReportTab("winning_bets_report")
        ' A GUID in the "N" format (32 hex digits) gives each run its own temp file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "telnotec-" & Guid.NewGuid().ToString("N") & ".xlsx")
        ' These values are captured on the UI thread, so the workbook can be read after OnUi
        ' returns.
        Dim captions As String() = Nothing, prizes As String() = Nothing, prizeTotal = ""
        OnUi(Sub()
                 d.cmdLoadReport.PerformClick()
                 Dim g = d.grid_report
                 captions = ShownCaptions(g)
                 prizes = Cells(g, "Prize")
                 prizeTotal = g.Columns("Prize").SummaryText
                 SaveGridToXlsx(file, d.txtReportTemplate.Text & " " & d.txtReportDateFrom.Text & " - " & d.txtReportDateTo.Text, g)
             End Sub)
        Try
            Using book As New ClosedXML.Excel.XLWorkbook(file)
                ' ClosedXML cells are 1-based, hence the +1 on the caption index.
                Dim sheet = book.Worksheet(1), prize = Array.IndexOf(captions, "Prize") + 1
                ' One cell past the captions is read and must be empty. Any extra header cell, or
                ' a missing one, makes the sequences differ.
                Assert.Equal(captions, Enumerable.Range(1, captions.Length + 1).Select(Function(c) sheet.Cell(1, c).GetString()).TakeWhile(Function(t) t <> ""))
                ' Data rows start at sheet row 2 and must hold numbers that equal the grid's Prize
                ' text.
                Assert.Equal(prizes.Select(Function(p) CDbl(p)), Enumerable.Range(2, prizes.Length).Select(Function(r) sheet.Cell(r, prize).GetDouble()))
                ' The total sits in the row right after the data. Formatted "n2", it must equal
                ' the grid's footer text.
                Assert.Equal(prizeTotal, sheet.Cell(prizes.Length + 2, prize).GetDouble().ToString("n2"))
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SalesMenuItemsSetTheModeAndRunTheReportWithTotals()
        selectedgame = "2D"
        SignInRoot()
        Dim d = OpenTab(Function(x) x.cmdSalesByMunicipal)
        OnUi(Sub()
                 ' Opening through cmdSalesByMunicipal selects the sales tab.
                 Assert.Same(d.tabSales, d.MainTabControl.SelectedTabPage)
                 ' Opening the tab already runs the report, and without an operator it is refused.
                 Assert.Equal("Error Message: Please select operator", LastMessage())
                 d.cb_sales_viewall.Checked = True
                 d.txtSalesGame.EditValue = Nothing
                 d.cmdSalesLoadReport.PerformClick()
                 Assert.Equal("Error Message: Please select game", LastMessage())
                 d.txtSalesGame.EditValue = "3D"
                 ' Choosing 3D fills the draw box with its three draws.
                 Assert.Equal("2PM, 5PM, 9PM", d.txtSalesDraw.Text)
                 d.txtSalesDateFrom.EditValue = Today.AddDays(-3)
                 ' The messages are cleared, so the final Assert.Empty covers only the successful
                 ' runs below.
                 Messages.Clear()

                 d.cmdSalesByMunicipal.PerformClick()
                 Dim g = d.grid_sales
                 ' Distinct keeps the order of first appearance, so the municipalities must come
                 ' in this order.
                 Assert.Equal({"San Isidro", "Santa Cruz", "Mabini"}, Cells(g, "filter").Distinct())
                 Assert.Equal({"Municipal", "Total Profit"}, {g.Columns("filter").Caption, g.Columns("profit").Caption})
                 ' The gross total is kept to show that the teller and consolidated views only
                 ' regroup the same bets.
                 Dim gross = g.Columns("totalbet").SummaryText
                 Assert.Equal(Total(g, "totalbet"), gross)
                 Assert.Contains("profit", g.GroupSummary.Select(Function(i) i.FieldName))

                 d.cmdSalesByTeller.PerformClick()
                 Assert.Equal({"Teller", "Coordinator", "Total Remittance"}, {g.Columns("filter").Caption, g.Columns("coordinator").Caption, g.Columns("remittance").Caption})
                 ' Switching to the teller view renames the columns but leaves the gross total as
                 ' it was.
                 Assert.Equal(gross, g.Columns("totalbet").SummaryText)
                 Assert.Equal(Total(g, "remittance"), g.Columns("remittance").SummaryText)
                 ' A negative remittance is drawn in red, as profit is in the other grids.
                 Assert.Equal(Color.Red, CellStyle(d.em_sales, Array.FindIndex(Cells(g, "remittance"), Function(v) CDbl(v) < 0), "remittance").ForeColor)

                 ' Consolidated: one row per teller over the whole range, same totals.
                 Dim perDraw = g.RowCount
                 d.cb_consolidated.Checked = True
                 d.sub_sales_refresh.PerformClick()
                 Assert.InRange(g.RowCount, 1, perDraw - 1)
                 ' Each teller appears exactly once, so the row count equals the number of
                 ' distinct tellers.
                 Assert.Equal(g.RowCount, Cells(g, "filter").Distinct().Count())
                 ' Folding the rows over the whole range must not change the gross total.
                 Assert.Equal(gross, g.Columns("totalbet").SummaryText)
             End Sub)
        Assert.Empty(Messages)
    End Sub
End Class
