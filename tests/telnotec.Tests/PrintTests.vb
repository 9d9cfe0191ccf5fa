' Print of the dashboard's lists (J17, J27, J38, J45, J58, J63): each toolbar's Print button opens the
' print preview of its own grid under its own title (the preview is modeless, so nothing waits on it).
Public Class PrintTests
    <Fact>
    Public Sub EachListPrintsItsOwnGridUnderItsTitle()
        SignInRoot()
        OnUi(Sub()
                 Dim d = Shown()
                 Dim screens As (Open As ToolStripItem, Print As ToolStripItem, Title As String, View As GridView)() = {(d.cmdAdminDashboard, d.sub_print_admin, "ADMIN ACCOUNTS", d.grid_admin),
                                (d.main_operator, d.sub_print, "OPERATORS", d.grid_operators),
                                (d.sub_agent_management, d.sub_print1, "AGENT ACCOUNTS", d.grid_agents),
                                (d.main_game, d.sub_game_print, "GAMES", d.grid_games),
                                (d.main_result, d.sub_result_print, "GAME RESULTS", d.grid_result),
                                (d.cmdSalesByMunicipal, d.sub_sales_print, "SALES REPORT", d.grid_sales)}
                 For Each s In screens
                     s.Open.PerformClick()
                     s.Print.PerformClick()
                     Dim preview = Application.OpenForms.OfType(Of PrintPreviewDialog)().Single()
                     Assert.Equal(s.Title, preview.Text)
                     Assert.Same(d, preview.Owner)
                     Dim page = PrintGridLayout(s.Title, "", "", s.View, (From c In s.View.Columns Order By c.VisibleIndex Select c.Name).ToArray)
                     Assert.Equal(s.View.RowCount + 1, page.Rows.Count - If(page.HasTotals, 1, 0))
                     preview.Close()
                 Next
             End Sub)
    End Sub
End Class
