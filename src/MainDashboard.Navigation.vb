' Runs the main dashboard's navigation and session lifecycle. On load it prepares icons, status
' images, date pickers and the root-only transfer button, then refreshes maintenance state, tab
' data, pending agent approvals and the environment display. Ribbon clicks only change
' MainTabControl's selected page. The SelectedPageChanged handler then calls LoadMainReports,
' which branches on that page and fills its lookups and grids from shared global datasets,
' fetching a dataset only while its global is Nothing. Closing the form either returns straight to
' the login form or asks for confirmation and logs out first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon

Partial Public Class MainDashboard
    Inherits RibbonForm

    ''' <summary>
    ''' When directLogout is True the login form is shown with no prompt and no logout call.
    ''' Otherwise answering No sets e.Cancel, so the dashboard stays open and the session continues.
    ''' </summary>
    Private Sub MainDashboard_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If directLogout = True Then
            frmLogin.Show()
        Else
            If XtraMessageBox.Show("Are you sure you want to logoff your account?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
                ' The logout runs only after a confirmed Yes, and it runs before the login form
                ' reappears.
                Login.ExecuteLogout()
                frmLogin.Show()
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub MainDashboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MainModule.DevloadIcons(Me)
        ' With tab headers hidden, the user cannot pick pages directly. Pages change only when
        ' code sets SelectedTabPage, as the ribbon click handlers below do.
        MainTabControl.ShowTabHeader = DefaultBoolean.[False]
        img_unblock = My.Resources.sub_unblock
        img_block = My.Resources.sub_block
        img_block_user = My.Resources.sub_user_block
        ' All six date pickers start at the current date and time, so each report, result and
        ' sales range begins as a single day.
        txtResultDateFrom.EditValue = Now()
        txtResultDateTo.EditValue = Now()
        txtReportDateFrom.EditValue = Now()
        txtReportDateTo.EditValue = Now()
        txtSalesDateFrom.EditValue = Now()
        txtSalesDateTo.EditValue = Now()

        ' Only the exact username "root" sees the operator bet transfer button. Every other
        ' account has it hidden.
        If globalUsername = "root" Then
            cmdTransferOperatorBets.Visible = True
        Else
            cmdTransferOperatorBets.Visible = False
        End If

        ' FilterMaintenance sets the maintenance button and banner first. LoadMainReports then
        ' loads data for whichever tab is selected when the form opens.
        FilterMaintenance()
        LoadMainReports()
        LoadForApprovalAgent()
        Login.LoadEnvironment(txtEnvironment)
    End Sub

    ''' <summary>
    ''' Each permission flag toggles a ribbon group together with its separator. The admin,
    ''' operator, agent, games, draw, result, reports and sales flags also toggle the matching tab
    ''' page. Tools and area have no tab here, so their flags only affect the ribbon.
    ''' </summary>
    Public Sub FilterAdminAccess()
        If globalSuperAdmin = True Then
            separator_admin.Visible = True
            main_admin.Visible = True
            tabAdmin.PageVisible = True
        Else
            separator_admin.Visible = False
            main_admin.Visible = False
            tabAdmin.PageVisible = False
        End If

        If globalAllowTools = True Then
            separator_tools.Visible = True
            main_tools.Visible = True
        Else
            separator_tools.Visible = False
            main_tools.Visible = False
        End If

        If globalAllowOperator = True Then
            separator_operator.Visible = True
            main_operator.Visible = True
            tabOperators.PageVisible = True
        Else
            separator_operator.Visible = False
            main_operator.Visible = False
            tabOperators.PageVisible = False
        End If

        If globalAllowArea = True Then
            separator_area.Visible = True
            main_area.Visible = True
        Else
            separator_area.Visible = False
            main_area.Visible = False
        End If

        If globalAllowAgent = True Then
            separator_agent.Visible = True
            main_agent.Visible = True
            tabAgent.PageVisible = True
        Else
            separator_agent.Visible = False
            main_agent.Visible = False
            tabAgent.PageVisible = False
        End If

        If globalAllowGames = True Then
            separator_game.Visible = True
            main_game.Visible = True
            tabGames.PageVisible = True
        Else
            separator_game.Visible = False
            main_game.Visible = False
            tabGames.PageVisible = False
        End If

        If globalAllowDraw = True Then
            separator_draw.Visible = True
            main_draw.Visible = True
            tabDraw.PageVisible = True
        Else
            separator_draw.Visible = False
            main_draw.Visible = False
            tabDraw.PageVisible = False
        End If

        If globalAllowResult = True Then
            separator_result.Visible = True
            main_result.Visible = True
            tabResult.PageVisible = True
        Else
            separator_result.Visible = False
            main_result.Visible = False
            tabResult.PageVisible = False
        End If

        If globalAllowReports = True Then
            separator_reports.Visible = True
            main_reports.Visible = True
            tabReports.PageVisible = True
        Else
            separator_reports.Visible = False
            main_reports.Visible = False
            tabReports.PageVisible = False
        End If

        If globalAllowSales = True Then
            separator_sales.Visible = True
            main_sales.Visible = True
            tabSales.PageVisible = True
        Else
            separator_sales.Visible = False
            main_sales.Visible = False
            tabSales.PageVisible = False
        End If
    End Sub

    Public Sub FilterMaintenance()
        ' The button text names the action a click would take. While maintenance is on it reads
        ' "Disable Maintenance" in red, and the txtMaintenance banner is shown only in that state.
        If GlobalMaintainanceMode = True Then
            cmdEmergencyDisableApp.Text = "Disable Maintenance"
            cmdEmergencyDisableApp.ForeColor = Color.Red
            txtMaintenance.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            cmdEmergencyDisableApp.Text = "Enable Maintenance"
            cmdEmergencyDisableApp.ForeColor = Color.Black
            txtMaintenance.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' These click handlers only switch the page. The data for the new page is loaded by
    ''' tabcontrolMain_SelectedPageChanged.
    ''' </summary>
    Private Sub main_operators_Click(sender As Object, e As EventArgs) Handles main_operator.Click
        MainTabControl.SelectedTabPage = tabOperators
    End Sub

    Private Sub sub_agent_management_Click(sender As Object, e As EventArgs) Handles sub_agent_management.Click
        MainTabControl.SelectedTabPage = tabAgent
    End Sub

    Private Sub main_game_Click(sender As Object, e As EventArgs) Handles main_game.Click
        MainTabControl.SelectedTabPage = tabGames
    End Sub

    Private Sub main_draw_Click(sender As Object, e As EventArgs) Handles main_draw.Click
        MainTabControl.SelectedTabPage = tabDraw
    End Sub

    Private Sub main_result_Click(sender As Object, e As EventArgs) Handles main_result.Click
        MainTabControl.SelectedTabPage = tabResult
    End Sub

    Private Sub main_reports_Click(sender As Object, e As EventArgs) Handles main_reports.Click
        MainTabControl.SelectedTabPage = tabReports
    End Sub

    Private Sub tabcontrolMain_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles MainTabControl.SelectedPageChanged
        ' Every page switch reloads through LoadMainReports, so the data for a tab is refreshed
        ' each time it is shown.
        LoadMainReports()  'load data specific to selected tab
    End Sub

    ''' <summary>
    ''' The loading indicator is raised at the start and lowered at the end. Each branch fills only
    ''' the controls of the current tab, and the selectedOperator, selectedgame and selectedreport
    ''' values carry the user's choices across tabs.
    ''' </summary>
    Public Sub LoadMainReports()
        showLoading()
        ' bs_games is shared by several tabs and keeps its Filter when re-bound, so the games search
        ' is cleared on leaving the games tab.
        If MainTabControl.SelectedTabPage IsNot tabGames Then txtGameSearch.Text = ""
        ' The operator list is fetched once and then reused by the draw, reports and sales
        ' lookups. hideLoading runs here after the fetch and runs again at the end of the method.
        If DataSelectOperator Is Nothing Then
            Operators.FetchSelectOperator()
            hideLoading()
        End If
        If MainTabControl.SelectedTabPage Is tabAdmin Then
            LoadAdminAccount(True)
        ElseIf MainTabControl.SelectedTabPage Is tabOperators Then
            LoadOperators(True)
            '----------------------------AGENT SECTION---------------------------------
        ElseIf MainTabControl.SelectedTabPage Is tabAgent Then
            ' LoadAgents receives True only while DataAgents is still Nothing. On later visits it
            ' receives False.
            LoadAgents(DataAgents Is Nothing)
            '----------------------------GAME LIST SECTION---------------------------------
        ElseIf MainTabControl.SelectedTabPage Is tabGames Then
            LoadGames(True)
            '----------------------------DRAW SECTION---------------------------------
        ElseIf MainTabControl.SelectedTabPage Is tabDraw Then
            ' The editor value is set to the shared operator before the lookup is bound, and
            ' LoadToLookupEdit is given the same selectedOperator.
            txtDrawOperator.EditValue = selectedOperator
            LoadToLookupEdit(DataSelectOperator, "companyname", "Operator", selectedOperator, txtDrawOperator, grid_draw_operator)
            txtDrawGame.EditValue = selectedgame
            ' The game list is shared by the draw, result, reports and sales tabs. Whichever of
            ' them is opened first performs the single fetch.
            If DataGameList Is Nothing Then
                Games.FetchGames()
            End If
            LoadToLookupEdit(DataGameList, "gamename", "Game Name", selectedgame, txtDrawGame, grid_draw_game)
            ' Draw details are loaded for the game currently held in selectedgame, which other
            ' tabs may have set.
            LoadDrawInfo(selectedgame)
            '----------------------------RESULT SECTION---------------------------------
        ElseIf MainTabControl.SelectedTabPage Is tabResult Then
            txtResultGame.EditValue = selectedgame
            If DataGameList Is Nothing Then
                Games.FetchGames()
            End If
            LoadToLookupEdit(DataGameList, "gamename", "Game Name", selectedgame, txtResultGame, grid_result_game)
            '----------------------------REPORTS SECTION---------------------------------
        ElseIf MainTabControl.SelectedTabPage Is tabReports Then
            txtReportOperator.EditValue = selectedOperator
            txtReportTemplate.EditValue = selectedreport
            LoadToLookupEdit(DataSelectOperator, "companyname", "Operator", selectedOperator, txtReportOperator, grid_report_operator)
            If DataReportTemplate Is Nothing Then
                ' Report templates are fetched only the first time the reports tab needs them
                ' while DataReportTemplate is Nothing.
                Reports.FetchReportTemplate()
            End If
            LoadToLookupEdit(DataReportTemplate, "reportname", "Report Name", selectedreport, txtReportTemplate, grid_report_template)
            txtReportGame.EditValue = selectedgame
            If DataGameList Is Nothing Then
                Games.FetchGames()
            End If
            LoadToLookupEdit(DataGameList, "gamename", "Game Name", selectedgame, txtReportGame, grid_report_game)
            ' The draw schedule follows the shared selectedgame, so opening reports with a game
            ' already chosen on another tab shows that game's schedule.
            LoadDrawSched(selectedgame)
        ElseIf MainTabControl.SelectedTabPage Is tabSales Then
            ' The sales tab binds the same shared operator and game lookups as the draw tab but
            ' loads no extra detail here.
            txtSalesOperator.EditValue = selectedOperator
            LoadToLookupEdit(DataSelectOperator, "companyname", "Operator", selectedOperator, txtSalesOperator, grid_sales_operator)
            txtSalesGame.EditValue = selectedgame
            If DataGameList Is Nothing Then
                Games.FetchGames()
            End If
            LoadToLookupEdit(DataGameList, "gamename", "Game Name", selectedgame, txtSalesGame, grid_sales_game)
        End If
        hideLoading()
    End Sub

    Private Sub cmdAccountProfile_Click(sender As Object, e As EventArgs) Handles cmdAccountProfile.Click
        ' The profile dialog is modal and owned by the dashboard, so the dashboard is blocked
        ' until the dialog closes.
        frmAccountInfo.ShowDialog(Me)
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        frmPassword.ShowDialog(Me)
    End Sub

    Private Sub SignOutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SignOutToolStripMenuItem.Click
        ' Close goes through MainDashboard_FormClosing, so signing out shows the same logoff
        ' confirmation unless directLogout is set.
        Me.Close()
    End Sub

End Class
