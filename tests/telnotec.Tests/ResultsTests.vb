Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

' J55-J58: the result tab, the bets of one result, confirming or declining pending results; and the
' print and export helpers behind every list screen, through the result tab's grid.
Public Class ResultsTests

    ''' <summary>Root signed in, the dashboard shown, the result tab loaded for 3D over the last four days.</summary>
    Private Shared Function ResultTab() As MainDashboard
        SignInRoot()
        Dim d As MainDashboard = Nothing
        OnUi(Sub()
                 d = Dashboard()
                 d.Show()
                 d.main_result.PerformClick()
                 d.txtResultGame.EditValue = "3D"
                 d.txtResultDateFrom.EditValue = Today.AddDays(-3)
                 d.txtResultDateTo.EditValue = Today
                 d.cmdResultLoadReports.PerformClick()
             End Sub)
        Return d
    End Function

    Friend Shared Function RowOf(view As GridView, field As String, value As String) As Integer
        For r = 0 To view.RowCount - 1
            If CStr(view.GetRowCellValue(r, field)) = value Then Return r
        Next
        Throw New Exception(field & " " & value & " not in the grid")
    End Function

    ''' <summary>The style the grid paints a cell with, after the form's RowCellStyle handler.</summary>
    Friend Shared Function CellStyle(grid As GridControl, row As Integer, field As String) As DataGridViewCellStyle
        Dim dgv = grid.Controls.OfType(Of DataGridView).First()
        Dim col = dgv.Columns.Cast(Of DataGridViewColumn).First(Function(c) CType(c.Tag, Columns.GridColumn).FieldName = field)
        Dim style As DataGridViewCellStyle = Nothing
        Dim look As DataGridViewCellFormattingEventHandler = Sub(s, e) If e.RowIndex = row AndAlso e.ColumnIndex = col.Index Then style = e.CellStyle
        AddHandler dgv.CellFormatting, look
        Dim shown = dgv(col.Index, row).FormattedValue
        RemoveHandler dgv.CellFormatting, look
        Return style
    End Function

    Friend Shared Function Total(view As GridView, field As String) As String
        Dim sum As Double = 0
        For r = 0 To view.RowCount - 1
            sum += CDbl(view.GetRowCellValue(r, field))
        Next
        Return String.Format("{0:n2}", sum)
    End Function

    <Fact>
    Public Sub GameResultsOfADateRangeShowWithStatusColoursAndTotals()
        Dim d = ResultTab()
        OnUi(Sub()
                 Dim g = d.grid_result
                 Assert.Same(d.tabResult, d.MainTabControl.SelectedTabPage)
                 Assert.Equal(10, g.RowCount)
                 Assert.Equal(Today.ToString("yyyy-MM-dd"), g.GetRowCellValue(0, "datedraw"))
                 Assert.Equal("Total Hits", g.Columns("totalwin").Caption)
                 Dim confirmed = RowOf(g, "id", "8"), pending = RowOf(g, "id", "9")
                 Assert.Equal(ColorTranslator.FromHtml("#38a848"), CellStyle(d.em_result, confirmed, "status").BackColor)
                 Assert.Equal(ColorTranslator.FromHtml("#ff8e1c"), CellStyle(d.em_result, pending, "status").BackColor)
                 Dim losing = Enumerable.Range(0, g.RowCount).First(Function(r) CDbl(g.GetRowCellValue(r, "profit")) < 0)
                 Assert.Equal(Color.Red, CellStyle(d.em_result, losing, "profit").ForeColor)
                 Assert.Equal(Color.ForestGreen, CellStyle(d.em_result, pending, "profit").ForeColor)
                 For Each f In {"totalbet", "totalwin", "profit"}
                     Assert.Equal(Total(g, f), g.Columns(f).SummaryText)
                 Next
                 ' Another game, or a range with no draw, shows the one-row placeholder.
                 d.txtResultDateFrom.EditValue = Today.AddDays(5)
                 d.txtResultDateTo.EditValue = Today.AddDays(6)
                 d.sub_result_refresh.PerformClick()
                 Assert.Equal(1, g.RowCount)
                 Assert.Equal("No record found!", g.GetRowCellValue(0, "Message"))
             End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub TheBetsOfOneResultShowItsWinsUnderTheirOwnNames()
        Dim d = ResultTab()
        OnUi(Sub()
                 Dim g = d.grid_result
                 Dim row = RowOf(g, "id", "8")
                 g.FocusedRowHandle = row
                 d.ToolStripMenuItem1.PerformClick()
                 Dim v = telnotec.My.MyProject.Forms.frmViewResultbets
                 Try
                     Assert.True(v.Visible)
                     Dim b = v.Gridview1
                     Assert.True(b.RowCount > 1)
                     For r = 0 To b.RowCount - 1
                         Assert.Equal(g.GetRowCellValue(row, "datedraw"), b.GetRowCellValue(r, "datedraw"))
                         Assert.Equal("5PM", b.GetRowCellValue(r, "draw"))
                     Next
                     Assert.Equal("Win Straight", b.Columns("straightwin").Caption)
                     Assert.True(b.Columns("straightwin").Visible)
                     ' The draw's own totals, summed by the server per result, match the bets' footer.
                     Assert.Equal(String.Format("{0:n2}", g.GetRowCellValue(row, "winstraight")), b.Columns("straightwin").SummaryText)
                     Assert.Equal(String.Format("{0:n2}", g.GetRowCellValue(row, "winrumble")), b.Columns("rumblewin").SummaryText)
                     Assert.Equal(String.Format("{0:n2}", g.GetRowCellValue(row, "totalbet")), b.Columns("totalbet").SummaryText)
                 Finally
                     v.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>The lines POSPrint last sent to the receipt printer (kept by POSPrinterSetup for its PrintPage).</summary>
    Private Shared Function Receipt() As List(Of String)
        Return CType(GetType(MainModule).Assembly.GetType("telnotec.POSPrinterSetup").GetField("printLines", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), List(Of String))
    End Function

    Private Shared Function Ids(view As GridView) As String()
        Return Enumerable.Range(0, view.RowCount).Select(Function(r) CStr(view.GetRowCellValue(r, "id"))).ToArray()
    End Function

    <Fact>
    Public Sub PendingResultsAreDeclinedOrConfirmedWithAWinningBetsReceipt()
        Dim d = ResultTab()
        Dim printerFile = file_PrinterSettings
        OnUi(Sub()
                 ' The toolbar opens the list with ShowDialog; it is shown the same way without blocking.
                 Dim p = telnotec.My.MyProject.Forms.frmResultsForConfirmation
                 Dim c As frmConfirmResult = Nothing
                 Try
                     p.Show()
                     Dim g = p.grid_result
                     Assert.Equal({"9", "10", "19"}, Ids(g))
                     Assert.Equal("Total Straight", g.Columns("totaltarget").Caption)
                     Assert.Equal(Total(g, "totaltarget"), g.Columns("totaltarget").SummaryText)

                     Answer = DialogResult.No
                     g.FocusedRowHandle = RowOf(g, "id", "19")
                     p.context_delete_admin.PerformClick()
                     Assert.Equal(3, g.RowCount)
                     Answer = DialogResult.Yes
                     p.context_delete_admin.PerformClick()
                     Assert.Equal("Message: Result 31-28 declined.", LastMessage())
                     Assert.Equal({"9", "10"}, Ids(g))

                     ' "Confirm Result" opens frmConfirmResult with ShowDialog; shown here as it sets it up.
                     g.FocusedRowHandle = RowOf(g, "id", "9")
                     c = telnotec.My.MyProject.Forms.frmConfirmResult
                     c.id = CInt(g.GetRowCellValue(g.FocusedRowHandle, "id"))
                     c.Show()
                     Assert.Equal({"1", "7", "4"}, {c.txtCombi1.Text, c.txtCombi2.Text, c.txtCombi3.Text})
                     Assert.Equal("9PM", c.txtDrawSched.Text)
                     Messages.Clear()
                     For Each typed In {"", "confirm", "CONFIRM "}
                         c.txtConfirm.Text = typed
                         c.cmdConfirm.PerformClick()
                     Next
                     Assert.Empty(Messages)
                     c.txtConfirm.Text = "CONFIRM"
                     Assert.True(c.cmdConfirm.Enabled)
                     ' A receipt printer named but not installed: the receipt is laid out, the print refused.
                     IO.File.WriteAllText(printerFile, "No Such Receipt Printer" & vbLf)
                     Messages.Clear()
                     c.cmdConfirm.PerformClick()
                     Assert.Equal("Message: Printer No Such Receipt Printer was not found.", Messages(1))
                     Dim done = LastMessage()
                     Assert.StartsWith("Message: Result 1-7-4 confirmed. ", done)
                     Dim winners = done.Split(" "c)(4)
                     Assert.True(c.IsDisposed)
                     Assert.Equal({"10"}, Ids(g))

                     Dim lines = Receipt()
                     Assert.Equal("Winning Bets Summary", lines(2).Trim())
                     Assert.Contains("Game: 3D Lotto", lines)
                     Assert.Contains("Draw Schedule: 9PM", lines)
                     Assert.Contains("Result: 1-7-4", lines)
                     Assert.Contains("Total No. of Winners: " & winners, lines)
                     Assert.Equal(CInt(winners), lines.Where(Function(l) l.Contains(" S") AndAlso l.Contains(" R") AndAlso Not l.StartsWith("Account #")).Count())
                 Finally
                     IO.File.Delete(printerFile)
                     If c IsNot Nothing AndAlso Not c.IsDisposed Then c.Close()
                     telnotec.My.MyProject.Forms.frmResultsForConfirmation.Close()
                 End Try
             End Sub)
    End Sub
End Class
