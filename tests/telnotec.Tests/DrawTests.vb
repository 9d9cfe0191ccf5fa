''' <summary>Draw monitoring tab (J46-J53): the current draw, the bets reports and their row actions.</summary>
Public Class DrawTests

    ''' <summary>The draw tab with an operator (Nothing = view all) and a game chosen.</summary>
    Private Shared Function DrawTab(op As String, game As String) As MainDashboard
        Dim d = OpenTab(Function(x) x.main_draw)
        If op Is Nothing Then d.cb_draw_viewall.Checked = True Else d.txtDrawOperator.EditValue = op
        d.txtDrawGame.EditValue = game
        Return d
    End Function

    ''' <summary>
    ''' Selects the report by its index in the type list and runs it. As the tests below read them,
    ''' 0 gives one row per bet with straight and total columns, 1 gives tickets by transaction
    ''' number, and 2 gives totals per combination. The same grid view comes back for every type, so
    ''' a view fetched earlier shows whichever report ran last.
    ''' </summary>
    Private Shared Function Report(d As MainDashboard, type As Integer) As DevExpress.XtraGrid.Views.Grid.GridView
        d.txtDrawReportType.SelectedIndex = type
        d.cmdDrawReport.PerformClick()
        Return d.grid_draw
    End Function

    ''' <summary>
    ''' Clears the selection before selecting the given row indices, so a call with no rows leaves
    ''' nothing selected. The refusal tests rely on that to reach the empty-selection errors.
    ''' </summary>
    Private Shared Sub SelectRows(d As MainDashboard, ParamArray rows As Integer())
        Dim g = Grid(d.em_draw)
        g.ClearSelection()
        For Each r In rows
            g.Rows(r).Selected = True
        Next
    End Sub

    ''' <summary>Root creates an admin with the draw right but not super admin, who then signs in.</summary>
    Private Shared Sub SignInClerk()
        SignInRoot()
        ' The last argument grants only the games and draw rights. The sign-in that follows loads
        ' this account's profile, so later actions are checked against it rather than against
        ' root.
        Admin.setAdminAccount(False, "", "Draw Clerk", "09170000001", "clerk@example.com", "clerk", "clerk1", False, True, True, True, "allow_games=1,allow_draw=1")
        Login.LoadProfileInformation(Login.LoginRequest("clerk", "clerk1"))
    End Sub

    <Fact>
    Public Sub ChoosingAGameShowsItsDrawDateScheduleAndDraws()
        SignInRoot()
        OnUi(Sub()
                 ' The current-draw dialog leaves only its game's schedule in the shared cache.
                 Dim c = telnotec.My.MyProject.Forms.frmCurrentDraw
                 c.gameid = "2D"
                 c.Show()
                 c.Close()
                 Dim d = DrawTab("OP1", "2D")
                 ' For 2D the test expects today's date, the 4PM draw chosen and three draws
                 ' listed.
                 Assert.Equal(ProperDate(Today), d.txtDrawDate.Text)
                 Assert.Equal("4PM", d.txtDrawSchedule.EditValue)
                 Assert.Equal({"11AM", "4PM", "9PM"}, d.txtDrawSchedule.Properties.Items.Cast(Of Object).Select(Function(x) x.ToString()).ToArray())
                 d.txtDrawGame.EditValue = "3D"
                 ' Changing the game alone reloads both the chosen draw and the draw list, here to
                 ' 5PM from the 3D schedule.
                 Assert.Equal("5PM", d.txtDrawSchedule.EditValue)
                 Assert.Equal({"2PM", "5PM", "9PM"}, d.txtDrawSchedule.Properties.Items.Cast(Of Object).Select(Function(x) x.ToString()).ToArray())
                 Assert.Equal("Betting Details", d.txtDrawReportType.Text)
                 ' Ticking view all disables the operator box and clears its value.
                 d.cb_draw_viewall.Checked = True
                 Assert.False(d.txtDrawOperator.Enabled)
                 Assert.Null(d.txtDrawOperator.EditValue)
             End Sub)
    End Sub

    <Fact>
    Public Sub EachReportTypeHasItsColumnsTotalsAndRowMenu()
        SignInRoot()
        OnUi(Sub()
                 Dim d = DrawTab("OP2", "3D")
                 ' For OP2 the bet report lists the rows in entry order. The straight and total
                 ' bet footers are summaries over those rows, 30.00 and 40.00.
                 Dim v = Report(d, 0)
                 Assert.Equal({"6-6-6", "9-7-0", "8-7-7", "7-1-8"}, Cells(v, "combination"))
                 Assert.Equal({"Straight", "30.00", "Total Bet", "40.00"}, {v.Columns("straight").Caption, v.Columns("straight").SummaryText, v.Columns("totalbet").Caption, v.Columns("totalbet").SummaryText})
                 ' Each report type shows only its own row action: transfer for bet rows, cancel
                 ' for tickets and the export submenu for combinations.
                 Assert.True(d.cmdTransferBets.Available And Not d.cmdCancelTicket.Available And Not d.sub_export_text.Available)
                 v = Report(d, 1)
                 ' Report 1 lists OP2's three tickets. Their total of 40.00 matches the bet total
                 ' of report 0, which groups the same bets differently.
                 Assert.Equal({"TN000143", "TN000145", "TN000146"}, Cells(v, "transactionno"))
                 Assert.Equal({"Total Bet", "40.00"}, {v.Columns("totalamount").Caption, v.Columns("totalamount").SummaryText})
                 Assert.True(d.cmdCancelTicket.Available And Not d.cmdTransferBets.Available)
                 v = Report(d, 2)
                 ' Report 2 groups the bets by combination and sorts them in ascending order,
                 ' unlike the entry order of report 0.
                 Assert.Equal({"6-6-6", "7-1-8", "8-7-7", "9-7-0"}, Cells(v, "combination"))
                 Assert.Equal({"Total Amount", "40.00"}, {v.Columns("totalamount").Caption, v.Columns("totalamount").SummaryText})
                 Assert.True(d.sub_export_text.Available And d.cmdExportSelectedText.Available And Not d.cmdCancelTicket.Available)
                 ' After view all is ticked and the report re-runs, v still reads the new rows,
                 ' because Report returns the one shared grid view. All operators together give 7
                 ' combinations totalling 115.00.
                 d.cb_draw_viewall.Checked = True
                 d.cmdDrawReport.PerformClick()
                 Assert.Equal(7, v.RowCount)
                 Assert.Equal("115.00", v.Columns("totalamount").SummaryText)
             End Sub)
    End Sub

    <Fact>
    Public Sub CancelTicketAsksByNumberAndReloadsTheTickets()
        SignInRoot()
        OnUi(Sub()
                 Dim d = DrawTab("OP2", "3D")
                 Dim v = Report(d, 1)
                 ' Row handle 1 is the second ticket, TN000145. Cancel acts on the focused row,
                 ' not on a selection.
                 v.FocusedRowHandle = 1
                 d.cmdCancelTicket.PerformClick()
                 ' The test expects a confirmation that names the ticket, then a success message.
                 ' The ticket list reloads with that row marked CANCELLED rather than removed.
                 Assert.Equal({"Confirmation: Are you sure you want to cancel ticket No TN000145?", "Message: Ticket TN000145 has been cancelled."}, Messages)
                 Assert.Equal({"ACTIVE", "CANCELLED", "ACTIVE"}, Cells(v, "status"))
                 ' The cancelled ticket's combinations, 8-7-7 and 9-7-0, drop out of the
                 ' combination summary, leaving two.
                 Assert.Equal({"6-6-6", "7-1-8"}, Cells(Report(d, 2), "combination"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TransferMovesTheSelectedBetsToThePickedOperator()
        SignInRoot()
        OnUi(Sub()
                 Dim d = DrawTab("OP2", "3D")
                 Dim v = Report(d, 0)
                 ' Rows 0 and 2 of the bet report are 6-6-6 and 8-7-7.
                 SelectRows(d, 0, 2)
                 d.cmdTransferBets.PerformClick()
                 Dim s = telnotec.My.MyProject.Forms.frmSelectOperator
                 ' The transfer opens the operator picker, which leaves out OP2, the operator that
                 ' owns the bets.
                 Assert.True(s.Visible)
                 Assert.DoesNotContain("OP2", Cells(s.grid_operator, "companyid"))
                 s.txtOperator.EditValue = "OP1"
                 s.cmdSave.PerformClick()
                 s.Close()
                 ' The message counts the bets moved and names the target operator by its company
                 ' name. The bet report then reloads without those bets.
                 Assert.Equal("Message: 2 bet(s) transferred to Northern Star Gaming Corp.", LastMessage())
                 Assert.Equal({"9-7-0", "7-1-8"}, Cells(v, "combination"))
             End Sub)
        ' Outside the UI block, the test reads OP1's betting details for today's 5PM 3D draw
        ' directly from the server to confirm that both bets arrived.
        Dim op1 = Bets.FetchCurrentDrawBets("OP1", "3D", "betting_details", Today.ToString("yyyy-MM-dd"), "5PM")
        Assert.Equal(2, op1.Select("combination in ('6-6-6','8-7-7')").Length)
    End Sub

    <Fact>
    Public Sub PostResultChecksTheRangeAndPostsForTheCurrentDraw()
        SignInRoot()
        OnUi(Sub()
                 Dim d = DrawTab("OP1", "2D")
                 Dim f = telnotec.My.MyProject.Forms.frmPostResult
                 ' The dialog takes its game from the draw tab. For 2D it shows today's 4PM draw
                 ' and hides the third combination box.
                 f.gameid = d.txtDrawGame.EditValue
                 f.Show()
                 Assert.Equal(Today.ToString("yyyy-MM-dd") & " - 4PM", f.txtDateDraw.Text)
                 Assert.False(f.txtCombi3.Visible)
                 ' 32 is outside the allowed 1 to 31 range and is refused before anything is
                 ' posted.
                 f.txtCombi1.Text = "32"
                 f.txtCombi2.Text = "5"
                 f.cmdConfirm.PerformClick()
                 Assert.Equal("Message: Please enter digit from 1 to 31 only!", LastMessage())
                 f.txtCombi1.Text = "12"
                 ' The second number, 5, is posted zero-padded as 05. A successful post closes and
                 ' disposes the form.
                 f.cmdConfirm.PerformClick()
                 Assert.Equal("Message: Result 12-05 posted for " & Today.ToString("yyyy-MM-dd") & " 4PM. It waits for confirmation.", LastMessage())
                 Assert.True(f.IsDisposed)
                 ' A fresh dialog for the same draw is refused because a result is already pending
                 ' for it. The check after the UI block finds exactly one pending 12-05 row.
                 Dim again = telnotec.My.MyProject.Forms.frmPostResult
                 again.gameid = "2D"
                 again.Show()
                 again.txtCombi1.Text = "1"
                 again.txtCombi2.Text = "2"
                 again.cmdConfirm.PerformClick()
                 Assert.Equal("Message: A result for " & Today.ToString("yyyy-MM-dd") & " 4PM has already been posted.", LastMessage())
                 again.Close()
             End Sub)
        Assert.Single(Result.FetchPendingResult().Select("gameid='2D' and draw='4PM' and result='12-05'"))
    End Sub

    <Fact>
    Public Sub LiveDrawVideoIsStoredOnTheGame()
        SignInRoot()
        OnUi(Sub()
                 Dim d = DrawTab("OP1", "2D")
                 Dim f = telnotec.My.MyProject.Forms.frmPostLiveDraw
                 f.gameid = d.txtDrawGame.EditValue
                 f.Show()
                 f.video_title.Text = "2D 4PM draw"
                 ' Saving with a title but no video ID is refused.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter youtube video ID", LastMessage())
                 ' Typed without EditValueChanged: its thumbnail preview would fetch from the internet.
                 f.txtYoutubeID.Properties.BeginInit()
                 f.txtYoutubeID.Text = "dQw4w9WgXcQ"
                 f.txtYoutubeID.Properties.EndInit()
                 ' A valid save disposes the form. Afterwards the game row holds the ID, the title
                 ' and an image URL built from that ID.
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Live draw video posted.", LastMessage())
                 Assert.True(f.IsDisposed)
             End Sub)
        Dim g = Games.FetchGames().Select("gameid='2D'")(0)
        Assert.Equal({"dQw4w9WgXcQ", "2D 4PM draw", "https://img.youtube.com/vi/dQw4w9WgXcQ/maxresdefault.jpg"}, {g("videoid").ToString(), g("video_title").ToString(), g("video_image_url").ToString()})
    End Sub

    <Fact>
    Public Sub LiveTrendsShowsTheSessionLinkOfTheGame()
        SignInRoot()
        OnUi(Sub()
                 Dim d = DrawTab("OP1", "3D")
                 d.sub_live_trends.PerformClick()
                 Dim f = telnotec.My.MyProject.Forms.frmLiveTrends
                 Assert.True(f.Visible)
                 ' The link joins the server URL with the current session id and the game id as
                 ' query parameters.
                 Assert.Equal(Server.Url & "/auth?sessionid=" & globalSessionid & "&gameid=3D", f.txtUrl.Text)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub LiveDrawReceiptListsAllOrTheSelectedCombinationsWithTotals()
        SignInRoot()
        OnUi(Sub()
                 Dim d = DrawTab(Nothing, "3D")
                 ' Report 2 with view all supplies the seven combinations the receipt prints. The
                 ' tail is the separator and draw line printed before the totals.
                 Report(d, 2)
                 Dim tail = "--------------------------- " & vbLf & "Draw: " & ProperDate(Today) & " - 5PM" & vbLf
                 ' No telnotec.printer file: the default printer (a CUPS PDF queue, or a "No printers" message).
                 d.sub_export_text.PerformClick()
                 ' Each combination prints without hyphens, followed by its straight and rumble
                 ' amounts. The totals work out as straight 50+10+10+5+5+10+5 = 95, rumble 10+5+5
                 ' = 20, and amount 95+20 = 115.
                 Assert.Equal("436 - S50 R10" & vbLf & "528 - S10 R0" & vbLf & "666 - S10 R5" & vbLf & "718 - S5 R0" & vbLf & "764 - S5 R0" & vbLf &
                              "877 - S10 R0" & vbLf & "970 - S5 R5" & vbLf & tail & "Total Straight: 95.00" & vbLf & "Total Rumble: 20.00" & vbLf & "Total Amount: 115.00" & vbLf, String.Join(vbLf, Receipt()))
                 ' Rows 0 and 2 are 436 and 666, so the receipt for the selection totals straight
                 ' 50+10 = 60, rumble 10+5 = 15 and amount 75.
                 SelectRows(d, 0, 2)
                 d.cmdExportSelectedText.PerformClick()
                 Assert.Equal("436 - S50 R10" & vbLf & "666 - S10 R5" & vbLf & tail & "Total Straight: 60.00" & vbLf & "Total Rumble: 15.00" & vbLf & "Total Amount: 75.00" & vbLf, String.Join(vbLf, Receipt()))
             End Sub)
    End Sub

    <Fact>
    Public Sub DrawActionsRefuseMissingChoicesEmptySelectionsAndNonSuperAdmins()
        SignInRoot()
        OnUi(Sub()
                 Dim d = DrawTab(Nothing, "3D")
                 ' Unticking view all leaves the operator box empty, so running the report is
                 ' refused.
                 d.cb_draw_viewall.Checked = False
                 d.cmdDrawReport.PerformClick()
                 Assert.Equal("Error Message: Please select operator", LastMessage())
                 d.txtDrawOperator.EditValue = "OP2"
                 Report(d, 0)
                 ' With the selection cleared, the transfer is refused before any dialog opens.
                 SelectRows(d)
                 d.cmdTransferBets.PerformClick()
                 Assert.Equal("Error Message: No item selected! please select atleast one bet to proceed transfer", LastMessage())
                 Report(d, 2)
                 SelectRows(d)
                 ' With nothing selected, both export actions are refused, each with its own
                 ' message.
                 d.sub_export_text.PerformClick()
                 Assert.Equal("Error Message: No entries to be exported", LastMessage())
                 d.cmdExportSelectedText.PerformClick()
                 Assert.Equal("Error Message: Please select entries to export", LastMessage())
             End Sub)
        ' The clerk has the draw right but is not a super admin. Cancel and transfer are both
        ' refused with the same access message.
        SignInClerk()
        OnUi(Sub()
                 Dim d = DrawTab("OP2", "3D")
                 Report(d, 1)
                 d.cmdCancelTicket.PerformClick()
                 Assert.Equal("Error Message: Access not allowed", LastMessage())
                 Report(d, 0)
                 d.cmdTransferBets.PerformClick()
                 Assert.Equal("Error Message: Access not allowed", LastMessage())
             End Sub)
        ' All three OP2 tickets are still active, so none of the refused actions changed data.
        Assert.Equal(3, Bets.FetchCurrentDrawBets("OP2", "3D", "cancelled_ticket_details", Today.ToString("yyyy-MM-dd"), "5PM").Select("status='ACTIVE'").Length)
    End Sub
End Class
