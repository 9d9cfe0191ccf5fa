Imports DevExpress.XtraGrid.Views.Grid

' J59-J62: template reports, an account's bets from a report row, the sales report; and the print and
' export helpers behind every list screen (J17 ... J63), through the report tab's grid.
Public Class ReportsTests

    ''' <summary>Root signed in, the dashboard shown on the report tab with the filters of a 3D report over four days.</summary>
    Private Shared Function ReportTab(template As String) As MainDashboard
        SignInRoot()
        Dim d As MainDashboard = Nothing
        OnUi(Sub()
                 d = Dashboard()
                 d.Show()
                 d.main_reports.PerformClick()
                 d.txtReportTemplate.EditValue = template
                 d.cb_reports_viewall.Checked = True
                 d.txtReportGame.EditValue = "3D"
                 d.txtReportDateFrom.EditValue = Today.AddDays(-3)
                 d.txtReportDateTo.EditValue = Today
             End Sub)
        Return d
    End Function

    Private Shared Function Shown(view As GridView) As String()
        Return view.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).Select(Function(c) c.Caption).ToArray()
    End Function

    <Fact>
    Public Sub ATemplateReportShowsOnlyTheTemplatesColumnsWithTotalsOnMoney()
        Dim d = ReportTab("winning_bets_report")
        OnUi(Sub()
                 Assert.Equal("Winning Bets", d.txtReportTemplate.Text)
                 Assert.Equal("2PM, 5PM, 9PM", d.txtReportDraw.Text)
                 d.cmdLoadReport.PerformClick()
                 Dim g = d.grid_report
                 Assert.Equal({"Account ID", "Account Name", "Operator", "Date Draw", "Draw", "Transaction No", "Combination", "Straight", "Rumble", "Prize", "Status"}, Shown(g))
                 Assert.False(g.Columns("userid").Visible)
                 Assert.True(g.RowCount > 1)
                 Assert.IsType(Of Double)(g.GetRowCellValue(0, "Prize"))
                 Assert.Equal(ResultsTests.Total(g, "Prize"), g.Columns("Prize").SummaryText)
                 Assert.Equal("", g.Columns("Combination").SummaryText)
                 Dim claimed = Enumerable.Range(0, g.RowCount).First(Function(r) CStr(g.GetRowCellValue(r, "Status")) = "Claimed")
                 Dim unclaimed = Enumerable.Range(0, g.RowCount).First(Function(r) CStr(g.GetRowCellValue(r, "Status")) = "Unclaimed")
                 Assert.Equal(Color.ForestGreen, ResultsTests.CellStyle(d.em_report, claimed, "Status").ForeColor)
                 Assert.Equal(Color.Red, ResultsTests.CellStyle(d.em_report, unclaimed, "Status").ForeColor)
                 ' One draw only: fewer rows, all of that draw.
                 Dim all = g.RowCount
                 d.txtReportDraw.Text = "5PM"
                 d.sub_report_refresh.PerformClick()
                 Assert.InRange(g.RowCount, 1, all - 1)
                 Assert.All(Enumerable.Range(0, g.RowCount), Sub(r) Assert.Equal("5PM", g.GetRowCellValue(r, "Draw")))
             End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub AReportNeedsATemplateAnOperatorOrViewAllAGameAndADraw()
        Dim d = ReportTab("agent_sales_report")
        OnUi(Sub()
                 d.cb_reports_viewall.Checked = False
                 Assert.True(d.txtReportOperator.Enabled)
                 d.cmdLoadReport.PerformClick()
                 Assert.Equal("Error Message: Please select operator", LastMessage())
                 d.txtReportOperator.EditValue = "OP1"
                 d.cb_reports_viewall.Checked = True
                 Assert.False(d.txtReportOperator.Enabled)
                 Assert.Null(d.txtReportOperator.EditValue)
                 d.txtReportDraw.Text = ""
                 d.cmdLoadReport.PerformClick()
                 Assert.Equal("Error Message: Please select draw schedule", LastMessage())
                 d.txtReportTemplate.EditValue = Nothing
                 d.cmdLoadReport.PerformClick()
                 Assert.Equal("Error Message: Please select report type", LastMessage())
                 Assert.Equal(0, d.grid_report.RowCount)
                 ' The sales template colours the profit of each row.
                 d.txtReportTemplate.EditValue = "agent_sales_report"
                 d.txtReportDraw.CheckAll()
                 d.cmdLoadReport.PerformClick()
                 Dim g = d.grid_report
                 Assert.Equal(3, Messages.Count)
                 Assert.Contains("Profit", Shown(g))
                 Dim loss = Enumerable.Range(0, g.RowCount).First(Function(r) CDbl(g.GetRowCellValue(r, "Profit")) < 0)
                 Dim gain = Enumerable.Range(0, g.RowCount).First(Function(r) CDbl(g.GetRowCellValue(r, "Profit")) > 0)
                 Assert.Equal(Color.Red, ResultsTests.CellStyle(d.em_report, loss, "Profit").ForeColor)
                 Assert.Equal(Color.ForestGreen, ResultsTests.CellStyle(d.em_report, gain, "Profit").ForeColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub AReportRowOpensThatAccountsBetsOfItsDrawDate()
        Dim d = ReportTab("winning_bets_report")
        OnUi(Sub()
                 d.cmdLoadReport.PerformClick()
                 Dim g = d.grid_report
                 g.FocusedRowHandle = 0
                 d.ToolStripMenuItem1.PerformClick()
                 Dim v = telnotec.My.MyProject.Forms.frmViewAccountBets
                 Try
                     Assert.True(v.Visible)
                     Assert.Equal(g.GetRowCellValue(0, "Account Name"), v.txtAccountName.Text)
                     Dim b = v.Gridview1
                     Dim tickets = Enumerable.Range(0, b.RowCount).Select(Function(r) CStr(b.GetRowCellValue(r, "transactionno"))).ToList()
                     Assert.Contains(CStr(g.GetRowCellValue(0, "Transaction No")), tickets)
                     For r = 0 To b.RowCount - 1
                         Assert.Equal(g.GetRowCellValue(0, "Date Draw"), b.GetRowCellValue(r, "datedraw"))
                         Assert.Equal(g.GetRowCellValue(0, "Draw"), b.GetRowCellValue(r, "draw"))
                     Next
                     Assert.Equal(ResultsTests.Total(b, "totalbet"), b.Columns("totalbet").SummaryText)
                     Assert.Equal(ResultsTests.Total(b, "winstraight"), b.Columns("winstraight").SummaryText)
                     ' The dates can be widened and the bets reloaded.
                     Dim one = b.RowCount
                     v.txtReportDateFrom.EditValue = Today.AddDays(-3)
                     v.txtReportDateTo.EditValue = Today
                     v.cmdReportRefresh.PerformClick()
                     Assert.True(b.RowCount > one)
                 Finally
                     v.Close()
                 End Try
             End Sub)
    End Sub
End Class
