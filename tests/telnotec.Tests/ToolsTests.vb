' J64-J66: the Tools menu: the maintenance switch, repairing a wrongly posted result, and moving a
' whole draw's bets to another operator. The dialogs the menu opens with ShowDialog are shown here
' without blocking, as the menu sets them up.
Public Class ToolsTests

    <Fact>
    Public Sub TheMaintenanceSwitchWarnsThenTurnsTheBannerAndCaptionOnAndOff()
        ' LoadGeneralSettings reads the settings from the login reply, so the maintenance state
        ' starts as the server reports it.
        Login.LoadGeneralSettings(SignInRoot())
        Dim d = Shown()
        OnUi(Sub()
                 ' One string combines the button caption, the banner's visibility and the global
                 ' flag; it reads "Enable Maintenance/Never/False" when maintenance is off.
                 Dim state = Function() d.cmdEmergencyDisableApp.Text & "/" & d.txtMaintenance.Visibility.ToString() & "/" & GlobalMaintainanceMode
                 Assert.Equal("Enable Maintenance/Never/False", state())
                 Answer = DialogResult.No
                 d.cmdEmergencyDisableApp.PerformClick()
                 ' The whole Messages list is compared, so answering No must show only this one
                 ' question and change nothing.
                 Assert.Equal({"Confirmation: Are you sure you want to continue app maintenance?" & Environment.NewLine & Environment.NewLine & "NOTE: This will disable all mobile app access"}, Messages)
                 Assert.Equal("Enable Maintenance/Never/False", state())
                 Answer = DialogResult.Yes
                 d.cmdEmergencyDisableApp.PerformClick()
                 Assert.Equal("Message: Mobile app access has been disabled.", LastMessage())
                 Assert.Equal("Disable Maintenance/Always/True", state())
                 ' Cleared so that turning maintenance off can be checked as exactly two messages:
                 ' the question, then the confirmation.
                 Messages.Clear()
                 d.cmdEmergencyDisableApp.PerformClick()
                 Assert.Equal({"Confirmation: Are you sure you want to continue?", "Message: Mobile app access has been enabled."}, Messages)
                 Assert.Equal("Enable Maintenance/Never/False", state())
             End Sub)
    End Sub

    <Fact>
    Public Sub AWronglyPostedResultIsRemovedAndItsBetsRestored()
        SignInRoot()
        Shown()
        ' Yesterday in yyyy-MM-dd form, the text the grids and the server use for a draw date.
        Dim day = Today.AddDays(-1).ToString("yyyy-MM-dd")
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmErrorPostingResult
                 Dim r As frmErrorRestoreBets = Nothing
                 Try
                     f.Show()
                     f.txtResultGame.EditValue = "3D"
                     f.txtResultDateFrom.EditValue = Today.AddDays(-3)
                     ' Loading 3D results from three days ago gives the server's 10 result rows.
                     f.cmdResultLoadReports.PerformClick()
                     Dim g = f.grid_result
                     Assert.Equal(10, g.RowCount)
                     ' Cells returns the ids as text, so IndexOf finds the row handle of result 8,
                     ' which carries wins.
                     g.FocusedRowHandle = Array.IndexOf(Cells(g, "id"), "8")
                     Assert.True(CDbl(g.GetRowCellValue(g.FocusedRowHandle, "totalwin")) > 0)
                     ' Opens the restore window as a default instance without blocking and lists
                     ' that draw's bets, all for yesterday's 5PM draw.
                     f.cmdRestorBets.PerformClick()
                     r = telnotec.My.MyProject.Forms.frmErrorRestoreBets
                     Assert.True(r.Visible AndAlso r.Gridview1.RowCount > 1)
                     Assert.All(Cells(r.Gridview1, "datedraw"), Sub(x) Assert.Equal(day, x))
                     Assert.All(Cells(r.Gridview1, "draw"), Sub(x) Assert.Equal("5PM", x))
                     Answer = DialogResult.No
                     r.cmdRestoreBets.PerformClick()
                     ' Answering No keeps the result, so all 10 rows remain.
                     Assert.Equal(10, g.RowCount)
                     Answer = DialogResult.Yes
                     r.cmdRestoreBets.PerformClick()
                     Assert.Equal("Message: Bets of " & day & " 5PM restored; the result 0-1-4 was removed.", LastMessage())
                     Assert.True(r.IsDisposed)
                     ' The result grid reloads without result 8, one row fewer.
                     Assert.Equal(9, g.RowCount)
                     Assert.DoesNotContain("8", Cells(g, "id"))
                 Finally
                     ' Both windows are closed even after a failure, so the default instances
                     ' start fresh in later tests.
                     If r IsNot Nothing AndAlso Not r.IsDisposed Then r.Close()
                     f.Close()
                 End Try
             End Sub)
        ' The draw's bets carry no wins any more.
        Dim lines = Bets.FetchResultBets("3D", day, "5PM")
        ' Read back from the server: the draw still has its bets, and every one has a totalwin of
        ' 0.
        Assert.True(lines.Rows.Count > 1)
        Assert.All(lines.Rows.Cast(Of DataRow), Sub(b) Assert.Equal(0.0, CDbl(b("totalwin"))))
    End Sub

    <Fact>
    Public Sub OnlyRootMovesADrawsBetsToAnotherOperator()
        SignInRoot()
        ' Adds a second admin account, clerk1, which is used at the end to check who is offered
        ' the tool.
        Assert.Equal("OK", JsonToken(Admin.setAdminAccount(False, "", "Clerk One", "09170000001", "clerk@example.com", "clerk1", "clerkpass", True, True, True, True, ""), "status"))
        Dim d = Shown()
        Dim day = Today.AddDays(-1).ToString("yyyy-MM-dd")
        OnUi(Sub()
                 Assert.True(d.cmdTransferOperatorBets.Available)
                 Dim t = telnotec.My.MyProject.Forms.frmTransferOperatorBets
                 Dim s As frmSelectOperator = Nothing
                 Try
                     t.Show()
                     t.txtGame.EditValue = "3D"
                     t.txtOperator.EditValue = "OP1"
                     t.txtResultDateFrom.EditValue = Today.AddDays(-3)
                     t.cmdResultLoadReports.PerformClick()
                     Dim g = t.grid_result
                     ' Each row is keyed by draw date and draw, such as yesterday's date followed
                     ' by "5PM"; the keys must be unique so that IndexOf picks a single row.
                     Dim draws = Cells(g, "drawdate").Zip(Cells(g, "draw"), Function(x, y) x & " " & y).ToList()
                     Assert.Contains(day & " 5PM", draws)
                     Assert.Equal(draws.Count, draws.Distinct().Count())
                     g.FocusedRowHandle = draws.IndexOf(day & " 5PM")

                     t.cmdSelectOperator.PerformClick()
                     s = telnotec.My.MyProject.Forms.frmSelectOperator
                     ' The operator list leaves out the current operator OP1 and offers OP2, OP3
                     ' and OP4 in that order.
                     Assert.Equal({"OP2", "OP3", "OP4"}, CType(s.txtOperator.Properties.DataSource, DataTable).AsEnumerable().Select(Function(x) CStr(x("companyid"))))
                     s.cmdSave.PerformClick()
                     ' Saving without choosing an operator is refused.
                     Assert.Equal("Error Message: Please select operator", LastMessage())
                     s.txtOperator.EditValue = "OP2"
                     s.cmdSave.PerformClick()
                     ' The message gives the number of bets moved, followed by the names of the
                     ' source and target operators.
                     Assert.Matches("^Message: \d+ bet\(s\) transferred from Northern Star Gaming Corp to Bayside Amusement Inc\.$", LastMessage())
                     Assert.DoesNotContain(day & " 5PM", Cells(g, "drawdate").Zip(Cells(g, "draw"), Function(x, y) x & " " & y))
                     ' The moved draw leaves OP1's list, which is now exactly one row shorter.
                     Assert.Equal(draws.Count - 1, g.RowCount)
                     t.txtOperator.EditValue = "OP2"
                     t.cmdResultLoadReports.PerformClick()
                     ' Reloading as OP2 shows the moved draw under its new operator.
                     Assert.Contains(day & " 5PM", Cells(g, "drawdate").Zip(Cells(g, "draw"), Function(x, y) x & " " & y))
                 Finally
                     If s IsNot Nothing AndAlso Not s.IsDisposed Then s.Close()
                     t.Close()
                 End Try
                 ' Another admin, even a super admin, is not offered the tool.
                 telnotec.My.MyProject.Forms.MainDashboard = Nothing
             End Sub)
        ' Signs in as the second admin and loads its profile; the dashboard's default instance was
        ' cleared, so Shown creates a new one for this account.
        Login.LoadProfileInformation(Login.LoginRequest("clerk1", "clerkpass"))
        d = Shown()
        ' The new dashboard must hide the transfer tool from this account.
        OnUi(Sub() Assert.False(d.cmdTransferOperatorBets.Available))
    End Sub
End Class
