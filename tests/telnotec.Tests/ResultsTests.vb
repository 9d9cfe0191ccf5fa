' J55-J57: the result tab, the bets of one result, confirming or declining pending results.
Public Class ResultsTests

    ''' <summary>Root signed in, the dashboard shown, the result tab loaded for 3D over the last four days.</summary>
    Private Shared Function ResultTab() As MainDashboard
        SignInRoot()
        Dim d = OpenTab(Function(x) x.main_result)
        OnUi(Sub()
                 d.txtResultGame.EditValue = "3D"
                 d.txtResultDateFrom.EditValue = Today.AddDays(-3)
                 ' The results are loaded here, so each test starts on a filled grid.
                 d.cmdResultLoadReports.PerformClick()
             End Sub)
        Return d
    End Function

    <Fact>
    Public Sub GameResultsOfADateRangeShowWithStatusColoursAndTotals()
        Dim d = ResultTab()
        OnUi(Sub()
                 Dim g = d.grid_result
                 ' The seeded range holds ten results, listed by id from 10 down to 1.
                 Assert.Equal({"10", "9", "8", "7", "6", "5", "4", "3", "2", "1"}, Cells(g, "id"))
                 Assert.Equal("Total Hits", g.Columns("totalwin").Caption)
                 ' Rows 2 and 1 carry different status colours.
                 Assert.Equal(ColorTranslator.FromHtml("#38a848"), CellStyle(d.em_result, 2, "status").BackColor)
                 Assert.Equal(ColorTranslator.FromHtml("#ff8e1c"), CellStyle(d.em_result, 1, "status").BackColor)
                 ' The first losing row is found by its sign rather than by position.
                 Dim losing = Array.FindIndex(Cells(g, "profit"), Function(v) CDbl(v) < 0)
                 Assert.Equal(Color.Red, CellStyle(d.em_result, losing, "profit").ForeColor)
                 Assert.Equal(Color.ForestGreen, CellStyle(d.em_result, 1, "profit").ForeColor)
                 ' Each money column's footer must equal the sum of its cells.
                 For Each f In {"totalbet", "totalwin", "profit"}
                     Assert.Equal(Total(g, f), g.Columns(f).SummaryText)
                 Next
                 ' A range with no draw shows the one-row placeholder.
                 d.txtResultDateFrom.EditValue = Today.AddDays(5)
                 d.txtResultDateTo.EditValue = Today.AddDays(6)
                 d.sub_result_refresh.PerformClick()
                 ' An empty range still shows one row, which holds the text in a Message column.
                 Assert.Equal({"No record found!"}, Cells(g, "Message"))
             End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub TheBetsOfOneResultShowItsWinsUnderTheirOwnNames()
        Dim d = ResultTab()
        OnUi(Sub()
                 Dim g = d.grid_result
                 ' Row 2 is the 5PM draw checked below.
                 g.FocusedRowHandle = 2
                 d.context_view_bets.PerformClick()
                 Dim v = telnotec.My.MyProject.Forms.frmViewResultbets
                 Try
                     Dim b = v.Gridview1
                     Assert.True(v.Visible AndAlso b.RowCount > 1)
                     Assert.All(Cells(b, "datedraw"), Sub(x) Assert.Equal(g.GetRowCellValue(2, "datedraw"), x))
                     Assert.All(Cells(b, "draw"), Sub(x) Assert.Equal("5PM", x))
                     Assert.True(b.Columns("straightwin").Visible)
                     Assert.Equal("Win Straight", b.Columns("straightwin").Caption)
                     ' The draw's totals, summed by the server per result, match the bets' footer.
                     For Each f In {"winstraight:straightwin", "winrumble:rumblewin", "totalbet:totalbet"}
                         Assert.Equal(CDbl(g.GetRowCellValue(2, f.Split(":"c)(0))).ToString("n2"), b.Columns(f.Split(":"c)(1)).SummaryText)
                     Next
                 Finally
                     v.Close()
                 End Try
                 ' A result no longer in the list opens with no bets.
                 Dim w As New frmViewResultbets With {.id = "999"}
                 w.Show()
                 Assert.Equal({"No record found!"}, Cells(w.Gridview1, "Message"))
                 w.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub PendingResultsAreDeclinedOrConfirmedWithAWinningBetsReceipt()
        ' Only the sign-in and loading matter here; the returned dashboard is not needed.
        ResultTab()
        OnUi(Sub()
                 ' The toolbar and "Confirm Result" open these with ShowDialog; they are shown without blocking.
                 Dim p = telnotec.My.MyProject.Forms.frmResultsForConfirmation
                 Dim c As frmConfirmResult = Nothing
                 Try
                     p.Show()
                     Dim g = p.grid_result
                     Assert.Equal({"9", "10", "19"}, Cells(g, "id"))
                     Assert.Equal("Total Straight", g.Columns("totaltarget").Caption)
                     Assert.Equal(Total(g, "totaltarget"), g.Columns("totaltarget").SummaryText)

                     g.FocusedRowHandle = 2
                     ' Answer supplies the reply to the yes/no prompt. With No, row 2 (id 19)
                     ' stays, and with Yes it is removed.
                     Answer = DialogResult.No
                     p.context_decline_result.PerformClick()
                     Assert.Equal(3, g.RowCount)
                     Answer = DialogResult.Yes
                     p.context_decline_result.PerformClick()
                     Assert.Equal("Message: Result 31-28 declined.", LastMessage())
                     Assert.Equal({"9", "10"}, Cells(g, "id"))

                     g.FocusedRowHandle = 0
                     c = telnotec.My.MyProject.Forms.frmConfirmResult
                     ' The id must be set before Show, which loads that result's combination and
                     ' draw.
                     c.id = CInt(g.GetRowCellValue(g.FocusedRowHandle, "id"))
                     c.Show()
                     Assert.Equal({"1", "7", "4", "9PM"}, {c.txtCombi1.Text, c.txtCombi2.Text, c.txtCombi3.Text, c.txtDrawSched.Text})
                     Messages.Clear()
                     ' Empty text, lowercase text and a trailing space are all ignored without any
                     ' message. Only the exact word "CONFIRM" goes through.
                     For Each typed In {"", "confirm", "CONFIRM "}
                         c.txtConfirm.Text = typed
                         c.cmdConfirm.PerformClick()
                     Next
                     Assert.Empty(Messages)
                     c.txtConfirm.Text = "CONFIRM"
                     ' A receipt printer named but not installed: the receipt is laid out, the print refused.
                     IO.File.WriteAllText(file_PrinterSettings, "No Such Receipt Printer" & vbLf)
                     c.cmdConfirm.PerformClick()
                     ' The printer refusal is the second message since the clear, and the
                     ' confirmation is the last.
                     Assert.Equal("Message: Printer No Such Receipt Printer was not found.", Messages(1))
                     ' Word 4 of "Message: Result 1-7-4 confirmed. N winner(s)." is the winner
                     ' count N.
                     Dim winners = LastMessage().Split(" "c)(4)
                     Assert.Equal("Message: Result 1-7-4 confirmed. " & winners & " winner(s).", LastMessage())
                     ' A successful confirm disposes the form, and the confirmed id 9 leaves the
                     ' pending list.
                     Assert.True(c.IsDisposed)
                     Assert.Equal({"10"}, Cells(g, "id"))

                     Dim lines = Receipt()
                     Assert.Equal("Winning Bets Summary", lines(2).Trim())
                     Assert.Equal({"Game: 3D Lotto", "Draw Schedule: 9PM", "Result: 1-7-4"}, lines.Skip(5).Take(3))
                     Assert.Contains("Total No. of Winners: " & winners, lines)
                     ' The receipt lists one line per winner between the "Account #" header and
                     ' the first blank line, so that count must equal N.
                     Assert.Equal(CInt(winners), lines.SkipWhile(Function(l) Not l.StartsWith("Account #")).Skip(1).TakeWhile(Function(l) l <> "").Count())
                 Finally
                     ' The printer file is removed and both windows are closed even if an
                     ' assertion fails, so later tests start clean.
                     IO.File.Delete(file_PrinterSettings)
                     If c IsNot Nothing AndAlso Not c.IsDisposed Then c.Close()
                     telnotec.My.MyProject.Forms.frmResultsForConfirmation.Close()
                 End Try
             End Sub)
    End Sub
End Class
