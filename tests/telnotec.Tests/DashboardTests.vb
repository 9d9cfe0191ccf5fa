' The dashboard shell (J6-J9): opening it after sign-in, menus limited by rights, moving between
' screens and editing one's own profile.
Public Class DashboardTests

    Private Shared Function SignInRootDashboard() As MainDashboard
        Begin()
        ' The root account is created before signing in, and on the UI thread like the other form
        ' calls.
        OnUi(Sub() Login.AddRootAccount("Root Admin", "Town Hall", "09171234567", "root@example.com", "rootpass"))
        SignIn("root", "rootpass")
        Return Dashboard()
    End Function

    <Fact>
    Public Sub RootOpensTheDashboardWithItsStartState()
        Dim d = SignInRootDashboard()
        OnUi(Sub()
                 Assert.True(d.Visible)
                 ' Tab headers are hidden, so only the menus move between tabs.
                 Assert.Equal(DevExpress.Utils.DefaultBoolean.False, d.MainTabControl.ShowTabHeader)
                 For Each e In {d.txtResultDateFrom, d.txtResultDateTo, d.txtReportDateFrom, d.txtReportDateTo, d.txtSalesDateFrom, d.txtSalesDateTo}
                     ' All six date editors start on today; the time part is dropped before
                     ' comparing.
                     Assert.Equal(Today, CDate(e.EditValue).Date)
                 Next
                 ' Root sees the transfer command, which the clerk below does not.
                 Assert.True(d.cmdTransferOperatorBets.Available)
                 Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, d.txtMaintenance.Visibility)
                 Assert.Equal("Enable Maintenance", d.cmdEmergencyDisableApp.Text)
                 Assert.NotNull(DataSelectOperator)
                 ' Four operators are loaded for the operator pickers once the dashboard opens.
                 Assert.Equal(4, DataSelectOperator.Rows.Count)
                 ' Two agents awaiting approval put a count and a colour on both the agent menu
                 ' and its sub-menu.
                 Assert.Equal("Agents (2)", d.main_agent.Text)
                 Assert.Equal(Color.Gold, d.main_agent.ForeColor)
                 Assert.Equal("For Approval Agent (2)", d.sub_agent_for_approval.Text)
                 Assert.Equal(Color.Red, d.sub_agent_for_approval.ForeColor)
                 Assert.Equal("Local test (stand-in server)", d.txtEnvironment.Caption)
                 Assert.Equal(Color.Orange, d.txtEnvironment.ItemAppearance.Normal.BackColor)
                 Assert.Equal("Username: root", d.Lbl_Username.Caption)
             End Sub)
    End Sub

    <Fact>
    Public Sub BannerEnvironmentColourAndApprovalBadgeFollowTheirState()
        Dim d = SignInRootDashboard()
        OnUi(Sub()
                 GlobalMaintainanceMode = True
                 ' FilterMaintenance reads the global flag, shows the maintenance banner and turns
                 ' the button into its disable form.
                 d.FilterMaintenance()
                 Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, d.txtMaintenance.Visibility)
                 Assert.Equal("Disable Maintenance", d.cmdEmergencyDisableApp.Text)
                 ' Both environment names give the green banner.
                 For Each env In {"Production", "LIVE server"}
                     GlobalServerEnvironment = env
                     Login.LoadEnvironment(d.txtEnvironment)
                     Assert.Equal(Color.Green, d.txtEnvironment.ItemAppearance.Normal.BackColor)
                 Next
                 DataForApprovalAgents = New DataTable()
                 ' With an empty approval table the counts drop from both labels.
                 d.LoadForApprovalAgent()
                 Assert.Equal("Agents", d.main_agent.Text)
                 Assert.Equal("For Approval Agent", d.sub_agent_for_approval.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AnAdminSeesOnlyTheMenusAndTabsOfItsRights()
        Dim d = SignInRootDashboard()
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmAdminInfo
                 ' Edit off and an empty id make the default instance open as a new account.
                 f.edit = False
                 f.id = ""
                 f.Show()
                 f.txtFullname.Text = "Clerk One"
                 f.txtUsername.Text = "clerk"
                 f.txtPassword.Text = "clerkpass"
                 For i = 0 To f.checklistbox.Items.Count - 1
                     Dim item = f.checklistbox.Items(i).ToString()
                     ' Only the operator, games and reports rights are checked, and every other
                     ' item is unchecked.
                     f.checklistbox.SetItemChecked(i, item = "Access Operator" OrElse item = "Access Games" OrElse item = "Access Reports")
                 Next
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Account added.", LastMessage())
                 f.Close()
                 ' Answer is set to Yes before signing out, and signing out disposes the
                 ' dashboard.
                 Answer = DialogResult.Yes
                 d.SignOutToolStripMenuItem.PerformClick()
                 Assert.True(d.IsDisposed)
             End Sub)
        SignIn("clerk", "clerkpass")
        d = Dashboard()
        OnUi(Sub()
                 Assert.Equal("clerk", globalUsername)
                 Assert.False(d.cmdTransferOperatorBets.Available)
                 Dim shown As ToolStripItem() = {d.main_operator, d.main_game, d.main_reports}
                 For Each m As ToolStripItem In {d.main_admin, d.main_tools, d.main_operator, d.main_area, d.main_agent, d.main_game, d.main_draw, d.main_result, d.main_reports, d.main_sales}
                     ' Each menu is available exactly when the clerk holds its right.
                     Assert.Equal(shown.Contains(m), m.Available)
                 Next
                 For Each s As ToolStripItem In {d.separator_admin, d.separator_tools, d.separator_area, d.separator_agent, d.separator_draw, d.separator_result, d.separator_sales}
                     ' Separators of menus without a right are hidden, while those of the three
                     ' granted menus stay.
                     Assert.False(s.Available)
                 Next
                 Assert.True(d.separator_operator.Available AndAlso d.separator_game.Available AndAlso d.separator_reports.Available)
                 Dim pages = d.MainTabControl.TabPages.Cast(Of TabPage)().ToList()
                 ' Tabs of menus without a right are removed, leaving the dashboard tab and three
                 ' others in that order.
                 Assert.Equal({"tabDashboard", "tabOperators", "tabGames", "tabReports"}, pages.Select(Function(p) p.Name).ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub MenuButtonsSelectATabAndReloadIt()
        Dim d = SignInRootDashboard()
        OnUi(Sub()
                 d.cmdAdminDashboard.PerformClick()
                 Assert.Same(d.tabAdmin, d.MainTabControl.SelectedTabPage)
                 Assert.Equal("root", d.grid_admin.GetRowCellValue(0, "username"))
                 d.main_operator.PerformClick()
                 Assert.Same(d.tabOperators, d.MainTabControl.SelectedTabPage)
                 Assert.Equal(4, d.grid_operators.RowCount)
                 d.sub_agent_management.PerformClick()
                 Assert.Same(d.tabAgent, d.MainTabControl.SelectedTabPage)
                 Dim agents = d.grid_agents.RowCount
                 Assert.True(agents > 0)
                 d.main_game.PerformClick()
                 Assert.Same(d.tabGames, d.MainTabControl.SelectedTabPage)
                 Assert.True(d.grid_games.RowCount > 0)
                 d.main_draw.PerformClick()
                 Assert.Same(d.tabDraw, d.MainTabControl.SelectedTabPage)
                 Assert.NotNull(d.txtDrawOperator.Properties.DataSource)
                 Assert.NotNull(d.txtDrawGame.Properties.DataSource)
                 d.main_result.PerformClick()
                 Assert.Same(d.tabResult, d.MainTabControl.SelectedTabPage)
                 Assert.NotNull(d.txtResultGame.Properties.DataSource)
                 d.main_reports.PerformClick()
                 Assert.Same(d.tabReports, d.MainTabControl.SelectedTabPage)
                 Assert.NotNull(d.txtReportTemplate.Properties.DataSource)
                 d.cmdSalesByMunicipal.PerformClick()
                 Assert.Same(d.tabSales, d.MainTabControl.SelectedTabPage)
                 Assert.NotNull(d.txtSalesGame.Properties.DataSource)
                 ' Admin and operator lists are fetched again on each visit.
                 Admin.setAdminAccount(False, "", "Clerk Two", "", "", "clerk2", "clerkpass", False, False, False, False, "")
                 DataAdmins = Nothing
                 d.cmdAdminDashboard.PerformClick()
                 Assert.Equal(2, d.grid_admin.RowCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub EditingMyProfileUpdatesTheSignedInUser()
        SignInRootDashboard()
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmAccountInfo
                 f.Show()
                 Assert.Equal("Root Admin", f.txtFullname.Text)
                 f.txtUsername.Text = "abc"
                 f.cmdSave.PerformClick()
                 ' "abc" is shorter than four characters, so the save is refused before the empty
                 ' email is reached.
                 Assert.Equal("Error Message: Please enter username at least 4 character", LastMessage())
                 f.txtEmail.Text = ""
                 f.cmdSave.PerformClick()
                 Assert.Equal("Error Message: Please enter email address", LastMessage())
                 ' The session id is kept so the check after the update can show that the update
                 ' did not change it.
                 Dim session = globalSessionid
                 f.txtEmail.Text = "mayor@example.com"
                 f.txtFullname.Text = "Root Mayor"
                 ' The username goes back to root, so only the full name and the email change.
                 f.txtUsername.Text = "root"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Profile updated.", LastMessage())
                 Assert.Equal("Root Mayor", globalFullname)
                 Assert.Equal("mayor@example.com", globalEmailAddress)
                 Assert.Equal(session, globalSessionid)
                 ' The root rights stay after the update, and the admin grid shows the new full
                 ' name.
                 Assert.True(Dashboard().main_admin.Available)
                 Dashboard().cmdAdminDashboard.PerformClick()
                 Assert.Equal("Root Mayor", Dashboard().grid_admin.GetRowCellValue(0, "fullname"))
                 f.Close()
             End Sub)
    End Sub
End Class
