Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Obsolete>
Partial Class MainDashboard
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.MainMenu = New System.Windows.Forms.ToolStrip()
        Me.main_profile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SignOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.Lbl_Username = New DevExpress.XtraBars.BarStaticItem()
        Me.txtDateLogin = New DevExpress.XtraBars.BarStaticItem()
        Me.cmdAccountProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtEnvironment = New DevExpress.XtraBars.BarStaticItem()
        Me.tabOperators = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.txtOperatorSearch = New DevExpress.XtraEditors.ButtonEdit()
        Me.em_operators = New DevExpress.XtraGrid.GridControl()
        Me.grid_operators = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MenuOperators = New System.Windows.Forms.ToolStrip()
        Me.sub_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_export = New System.Windows.Forms.ToolStripButton()
        Me.cmsOperators = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.main_operator = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_operator_add = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tabAgent = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.txtAgentSearch = New DevExpress.XtraEditors.ButtonEdit()
        Me.em_agents = New DevExpress.XtraGrid.GridControl()
        Me.grid_agents = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MenuAgent = New System.Windows.Forms.ToolStrip()
        Me.sub_refresh1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdaddAgent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_print1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_export1 = New System.Windows.Forms.ToolStripButton()
        Me.cmsAgent = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_edit1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_refresh1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_block_agent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.main_reports = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.tabReports = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl6 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.em_report = New DevExpress.XtraGrid.GridControl()
        Me.grid_report = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.sub_report_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_report_print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_report_excel = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdLoadReport = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.sub_separator_operator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.separator_admin = New System.Windows.Forms.ToolStripSeparator()
        Me.separator_agent = New System.Windows.Forms.ToolStripSeparator()
        Me.separator_reports = New System.Windows.Forms.ToolStripSeparator()
        Me.separator_operator = New System.Windows.Forms.ToolStripSeparator()
        Me.separator_result = New System.Windows.Forms.ToolStripSeparator()
        Me.tabDashboard = New DevExpress.XtraTab.XtraTabPage()
        Me.ToolStripSeparator59 = New System.Windows.Forms.ToolStripSeparator()
        Me.tabAdmin = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl10 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.txtSearchAdmin = New DevExpress.XtraEditors.ButtonEdit()
        Me.em_admin = New DevExpress.XtraGrid.GridControl()
        Me.grid_admin = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.sub_admin_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator63 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_add_admin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator64 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_print_admin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator65 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_export_admin = New System.Windows.Forms.ToolStripButton()
        Me.cms_admin = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_edit_admin = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_block_admin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator68 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_refresh_admin = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_delete_admin = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtReportOperator = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_report_operator = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.context_delete_agent = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtReportTemplate = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_report_template = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.context_agent_reset_password = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator_tools = New System.Windows.Forms.ToolStripSeparator()
        Me.main_tools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdEmergencyDisableApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtMaintenance = New DevExpress.XtraBars.BarStaticItem()
        Me.main_result = New System.Windows.Forms.ToolStripButton()
        Me.separator_game = New System.Windows.Forms.ToolStripSeparator()
        Me.tabGames = New DevExpress.XtraTab.XtraTabPage()
        Me.tabResult = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl4 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.txtResultGame = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_result_game = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.em_result = New DevExpress.XtraGrid.GridControl()
        Me.grid_result = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.sub_result_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_result_print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_result_export = New System.Windows.Forms.ToolStripButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.txtGameSearch = New DevExpress.XtraEditors.ButtonEdit()
        Me.em_games = New DevExpress.XtraGrid.GridControl()
        Me.grid_games = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.sub_game_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_game_add = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_game_print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_game_export = New System.Windows.Forms.ToolStripButton()
        Me.main_game = New System.Windows.Forms.ToolStripButton()
        Me.sub_game_current_draw = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_game_draw_shcedule = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsGame = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_game_edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_game_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_game_refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_draw_schedule = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_current_draw = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtResultDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.txtResultDateFrom = New DevExpress.XtraEditors.DateEdit()
        Me.cmdResultLoadReports = New System.Windows.Forms.Button()
        Me.sub_result_confirm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdErrorPostingResult = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.cms_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_view_bets = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_refresh_list = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator_area = New System.Windows.Forms.ToolStripSeparator()
        Me.main_area = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdAreaBarangay = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAreaMunicipal = New System.Windows.Forms.ToolStripMenuItem()
        Me.main_draw = New System.Windows.Forms.ToolStripButton()
        Me.separator_draw = New System.Windows.Forms.ToolStripSeparator()
        Me.separator_sales = New System.Windows.Forms.ToolStripSeparator()
        Me.main_sales = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdSalesByBarangay = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSalesByMunicipal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSalesByGenCoor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtReportGame = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_report_game = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtReportDraw = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tabDraw = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl5 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.cmdDrawReport = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDrawGame = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_draw_game = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtDrawOperator = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_draw_operator = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.em_draw = New DevExpress.XtraGrid.GridControl()
        Me.grid_draw = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.sub_export_to_text = New System.Windows.Forms.ToolStrip()
        Me.sub_draw_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_post_result = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_draw_print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_draw_export = New System.Windows.Forms.ToolStripButton()
        Me.sub_post_live_draw = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDrawDate = New DevExpress.XtraEditors.TextEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tabSales = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl7 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSalesGame = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_sales_game = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtSalesOperator = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_sales_operator = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdSalesLoadReport = New System.Windows.Forms.Button()
        Me.em_sales = New DevExpress.XtraGrid.GridControl()
        Me.grid_sales = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.sub_sales_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_sales_print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_sales_excel = New System.Windows.Forms.ToolStripButton()
        Me.txtReportDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.txtReportDateFrom = New DevExpress.XtraEditors.DateEdit()
        Me.txtSalesDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.txtSalesDateFrom = New DevExpress.XtraEditors.DateEdit()
        Me.main_agent = New System.Windows.Forms.ToolStripDropDownButton()
        Me.sub_agent_for_approval = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_agent_management = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSalesByCoordinator = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSalesByTeller = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_live_trends = New System.Windows.Forms.ToolStripButton()
        Me.line_export_text = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_export_text = New System.Windows.Forms.ToolStripButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtDrawReportType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtDrawSchedule = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmsDraw = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdCancelTicket = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDrawRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdTransferBets = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdTransferOperatorBets = New System.Windows.Forms.ToolStripMenuItem()
        Me.main_admin = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdAdminApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAdminDashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportSelectedText = New System.Windows.Forms.ToolStripMenuItem()
        Me.cb_consolidated = New DevExpress.XtraEditors.CheckEdit()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSalesDraw = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cb_draw_viewall = New DevExpress.XtraEditors.CheckEdit()
        Me.cb_reports_viewall = New DevExpress.XtraEditors.CheckEdit()
        Me.cb_sales_viewall = New DevExpress.XtraEditors.CheckEdit()
        Me.context_game_limit = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_game_soldout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAgentChangeOperator = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdActivityLogs = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.tabOperators.SuspendLayout()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl3.SuspendLayout()
        CType(Me.txtOperatorSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.em_operators, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_operators, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuOperators.SuspendLayout()
        Me.cmsOperators.SuspendLayout()
        Me.tabAgent.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.txtAgentSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.em_agents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_agents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAgent.SuspendLayout()
        Me.cmsAgent.SuspendLayout()
        Me.tabReports.SuspendLayout()
        CType(Me.SplitContainerControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl6.SuspendLayout()
        CType(Me.em_report, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_report, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.tabDashboard.SuspendLayout()
        Me.tabAdmin.SuspendLayout()
        CType(Me.SplitContainerControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl10.SuspendLayout()
        CType(Me.txtSearchAdmin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.em_admin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_admin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.cms_admin.SuspendLayout()
        CType(Me.txtReportOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_report_operator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_report_template, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGames.SuspendLayout()
        Me.tabResult.SuspendLayout()
        CType(Me.SplitContainerControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl4.SuspendLayout()
        CType(Me.txtResultGame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_result_game, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.em_result, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_result, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.txtGameSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.em_games, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_games, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.cmsGame.SuspendLayout()
        CType(Me.txtResultDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResultDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms_menu.SuspendLayout()
        CType(Me.txtReportGame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_report_game, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportDraw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDraw.SuspendLayout()
        CType(Me.SplitContainerControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl5.SuspendLayout()
        CType(Me.txtDrawGame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_draw_game, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDrawOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_draw_operator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.em_draw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_draw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sub_export_to_text.SuspendLayout()
        CType(Me.txtDrawDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSales.SuspendLayout()
        CType(Me.SplitContainerControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl7.SuspendLayout()
        CType(Me.txtSalesGame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_sales_game, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_sales_operator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.em_sales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_sales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip6.SuspendLayout()
        CType(Me.txtReportDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsDraw.SuspendLayout()
        CType(Me.cb_consolidated.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesDraw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb_draw_viewall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb_reports_viewall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb_sales_viewall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem, Me.BarButtonItem1, Me.BarButtonItem2, Me.Lbl_Username, Me.txtDateLogin, Me.txtEnvironment, Me.txtMaintenance})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 7
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(1280, 30)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Id = 1
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Id = 2
        '
        'Lbl_Username
        '
        Me.Lbl_Username.Id = 3
        '
        'txtDateLogin
        '
        Me.txtDateLogin.Id = 4
        '
        'txtEnvironment
        '
        Me.txtEnvironment.Id = 5
        '
        'txtMaintenance
        '
        Me.txtMaintenance.Caption = "MAINTENANCE MODE"
        Me.txtMaintenance.Id = 6
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(18, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.MainMenu.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.MainMenu.ForeColor = System.Drawing.Color.White
        Me.MainMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.main_profile, Me.separator_admin, Me.main_admin, Me.separator_operator, Me.main_operator, Me.separator_area, Me.main_area, Me.separator_agent, Me.main_agent, Me.separator_game, Me.main_game, Me.separator_draw, Me.main_draw, Me.separator_result, Me.main_result, Me.separator_reports, Me.main_reports, Me.separator_sales, Me.main_sales, Me.separator_tools, Me.main_tools, Me.ToolStripSeparator30, Me.ToolStripSeparator34, Me.ToolStripSeparator35, Me.ToolStripSeparator59, Me.ToolStripButton2})
        Me.MainMenu.Location = New System.Drawing.Point(0, 30)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu.Size = New System.Drawing.Size(1280, 25)
        Me.MainMenu.TabIndex = 1
        Me.MainMenu.Text = "MainMenu"
        '
        'main_profile
        '
        Me.main_profile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAccountProfile, Me.ChangePasswordToolStripMenuItem, Me.ToolStripSeparator14, Me.SignOutToolStripMenuItem})
        Me.main_profile.Name = "main_profile"
        Me.main_profile.Text = "Account"
        '
        'cmdAccountProfile
        '
        Me.cmdAccountProfile.Name = "cmdAccountProfile"
        Me.cmdAccountProfile.Text = "Account Profile"
        '
        'ChangePasswordToolStripMenuItem
        '
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Text = "Change Password"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'SignOutToolStripMenuItem
        '
        Me.SignOutToolStripMenuItem.Name = "SignOutToolStripMenuItem"
        Me.SignOutToolStripMenuItem.Text = "Sign Out"
        '
        'separator_admin
        '
        Me.separator_admin.Name = "separator_admin"
        '
        'main_admin
        '
        Me.main_admin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdminDashboard, Me.ToolStripSeparator47, Me.cmdAdminApp})
        Me.main_admin.Name = "main_admin"
        Me.main_admin.Text = "Admin"
        '
        'cmdAdminDashboard
        '
        Me.cmdAdminDashboard.Name = "cmdAdminDashboard"
        Me.cmdAdminDashboard.Text = "Dashboard Admin"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        '
        'cmdAdminApp
        '
        Me.cmdAdminApp.Name = "cmdAdminApp"
        Me.cmdAdminApp.Text = "App Admin"
        '
        'separator_operator
        '
        Me.separator_operator.Name = "separator_operator"
        '
        'main_operator
        '
        Me.main_operator.Name = "main_operator"
        Me.main_operator.Text = "Operators"
        '
        'separator_area
        '
        Me.separator_area.Name = "separator_area"
        '
        'main_area
        '
        Me.main_area.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAreaMunicipal, Me.cmdAreaBarangay})
        Me.main_area.Name = "main_area"
        Me.main_area.Text = "Area"
        '
        'cmdAreaMunicipal
        '
        Me.cmdAreaMunicipal.Name = "cmdAreaMunicipal"
        Me.cmdAreaMunicipal.Text = "Municipal"
        '
        'cmdAreaBarangay
        '
        Me.cmdAreaBarangay.Name = "cmdAreaBarangay"
        Me.cmdAreaBarangay.Text = "Barangay"
        '
        'separator_agent
        '
        Me.separator_agent.Name = "separator_agent"
        '
        'main_agent
        '
        Me.main_agent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_agent_management, Me.ToolStripSeparator45, Me.sub_agent_for_approval})
        Me.main_agent.Name = "main_agent"
        Me.main_agent.Text = "Agents"
        '
        'sub_agent_management
        '
        Me.sub_agent_management.Name = "sub_agent_management"
        Me.sub_agent_management.Text = "Agent Management"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        '
        'sub_agent_for_approval
        '
        Me.sub_agent_for_approval.Name = "sub_agent_for_approval"
        Me.sub_agent_for_approval.Text = "For Approval Agent"
        '
        'separator_game
        '
        Me.separator_game.Name = "separator_game"
        '
        'main_game
        '
        Me.main_game.Name = "main_game"
        Me.main_game.Text = "Games"
        '
        'separator_draw
        '
        Me.separator_draw.Name = "separator_draw"
        '
        'main_draw
        '
        Me.main_draw.Name = "main_draw"
        Me.main_draw.Text = "Draw"
        '
        'separator_result
        '
        Me.separator_result.Name = "separator_result"
        '
        'main_result
        '
        Me.main_result.Name = "main_result"
        Me.main_result.Text = "Results"
        '
        'separator_reports
        '
        Me.separator_reports.Name = "separator_reports"
        '
        'main_reports
        '
        Me.main_reports.Name = "main_reports"
        Me.main_reports.Text = "Reports"
        '
        'separator_sales
        '
        Me.separator_sales.Name = "separator_sales"
        '
        'main_sales
        '
        Me.main_sales.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSalesByMunicipal, Me.cmdSalesByBarangay, Me.ToolStripSeparator39, Me.cmdSalesByGenCoor, Me.cmdSalesByCoordinator, Me.cmdSalesByTeller})
        Me.main_sales.Name = "main_sales"
        Me.main_sales.Text = "Sales"
        '
        'cmdSalesByMunicipal
        '
        Me.cmdSalesByMunicipal.Name = "cmdSalesByMunicipal"
        Me.cmdSalesByMunicipal.Text = "Sales by Municipal"
        '
        'cmdSalesByBarangay
        '
        Me.cmdSalesByBarangay.Name = "cmdSalesByBarangay"
        Me.cmdSalesByBarangay.Text = "Sales by Barangay"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        '
        'cmdSalesByGenCoor
        '
        Me.cmdSalesByGenCoor.Name = "cmdSalesByGenCoor"
        Me.cmdSalesByGenCoor.Text = "Sales by Gen Coor"
        '
        'cmdSalesByCoordinator
        '
        Me.cmdSalesByCoordinator.Name = "cmdSalesByCoordinator"
        Me.cmdSalesByCoordinator.Text = "Sales by Coordinator"
        '
        'cmdSalesByTeller
        '
        Me.cmdSalesByTeller.Name = "cmdSalesByTeller"
        Me.cmdSalesByTeller.Text = "Sales by Teller"
        '
        'separator_tools
        '
        Me.separator_tools.Name = "separator_tools"
        '
        'main_tools
        '
        Me.main_tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdEmergencyDisableApp, Me.ToolStripSeparator36, Me.cmdErrorPostingResult, Me.cmdTransferOperatorBets, Me.cmdActivityLogs})
        Me.main_tools.Name = "main_tools"
        Me.main_tools.Text = "Tools"
        '
        'cmdEmergencyDisableApp
        '
        Me.cmdEmergencyDisableApp.Name = "cmdEmergencyDisableApp"
        Me.cmdEmergencyDisableApp.Text = "Enable Maintenance"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        '
        'cmdErrorPostingResult
        '
        Me.cmdErrorPostingResult.Name = "cmdErrorPostingResult"
        Me.cmdErrorPostingResult.Text = "Error Posting Result"
        '
        'cmdTransferOperatorBets
        '
        Me.cmdTransferOperatorBets.Name = "cmdTransferOperatorBets"
        Me.cmdTransferOperatorBets.Text = "Transfer Operator Bets"
        '
        'cmdActivityLogs
        '
        Me.cmdActivityLogs.Name = "cmdActivityLogs"
        Me.cmdActivityLogs.Text = "Activity Logs"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Visible = False
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Visible = False
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Visible = False
        '
        'ToolStripSeparator59
        '
        Me.ToolStripSeparator59.Name = "ToolStripSeparator59"
        Me.ToolStripSeparator59.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.Visible = False
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.Lbl_Username)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txtDateLogin)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txtEnvironment)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.txtMaintenance)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 696)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1280, 24)
        '
        'MainTabControl
        '
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Location = New System.Drawing.Point(0, 57)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.Size = New System.Drawing.Size(1280, 639)
        Me.MainTabControl.TabIndex = 2
        Me.MainTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabDashboard, Me.tabAdmin, Me.tabOperators, Me.tabAgent, Me.tabGames, Me.tabDraw, Me.tabResult, Me.tabReports, Me.tabSales})
        '
        'tabDashboard
        '
        Me.tabDashboard.Name = "tabDashboard"
        Me.tabDashboard.Size = New System.Drawing.Size(1274, 600)
        Me.tabDashboard.Text = "Dashboard"
        '
        'tabAdmin
        '
        Me.tabAdmin.Controls.Add(Me.SplitContainerControl10)
        Me.tabAdmin.Name = "tabAdmin"
        Me.tabAdmin.Size = New System.Drawing.Size(1274, 600)
        Me.tabAdmin.Text = "Admin"
        '
        'SplitContainerControl10
        '
        Me.SplitContainerControl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl10.Horizontal = False
        Me.SplitContainerControl10.IsSplitterFixed = True
        Me.SplitContainerControl10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl10.Name = "SplitContainerControl10"
        '
        'SplitContainerControl10.Panel1
        '
        Me.SplitContainerControl10.Panel1.Controls.Add(Me.txtSearchAdmin)
        Me.SplitContainerControl10.Panel1.Controls.Add(Me.ToolStrip5)
        Me.SplitContainerControl10.Panel1.Text = "Panel1"
        '
        'SplitContainerControl10.Panel2
        '
        Me.SplitContainerControl10.Panel2.Controls.Add(Me.em_admin)
        Me.SplitContainerControl10.Panel2.Text = "Panel2"
        Me.SplitContainerControl10.Size = New System.Drawing.Size(1274, 600)
        Me.SplitContainerControl10.SplitterPosition = 62
        Me.SplitContainerControl10.TabIndex = 3
        '
        'ToolStrip5
        '
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_admin_refresh, Me.ToolStripSeparator63, Me.sub_add_admin, Me.ToolStripSeparator64, Me.sub_print_admin, Me.ToolStripSeparator65, Me.sub_export_admin})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(1274, 25)
        Me.ToolStrip5.TabIndex = 4
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'sub_admin_refresh
        '
        Me.sub_admin_refresh.Name = "sub_admin_refresh"
        Me.sub_admin_refresh.Text = "Refresh"
        '
        'ToolStripSeparator63
        '
        Me.ToolStripSeparator63.Name = "ToolStripSeparator63"
        '
        'sub_add_admin
        '
        Me.sub_add_admin.Name = "sub_add_admin"
        Me.sub_add_admin.Text = "Add Admin"
        '
        'ToolStripSeparator64
        '
        Me.ToolStripSeparator64.Name = "ToolStripSeparator64"
        '
        'sub_print_admin
        '
        Me.sub_print_admin.Name = "sub_print_admin"
        Me.sub_print_admin.Text = "Print"
        '
        'ToolStripSeparator65
        '
        Me.ToolStripSeparator65.Name = "ToolStripSeparator65"
        '
        'sub_export_admin
        '
        Me.sub_export_admin.Name = "sub_export_admin"
        Me.sub_export_admin.Text = "Export to Excel"
        '
        'txtSearchAdmin
        '
        Me.txtSearchAdmin.Location = New System.Drawing.Point(12, 30)
        Me.txtSearchAdmin.Name = "txtSearchAdmin"
        Me.txtSearchAdmin.Properties.NullValuePrompt = "Search"
        Me.txtSearchAdmin.Size = New System.Drawing.Size(300, 26)
        Me.txtSearchAdmin.TabIndex = 5
        '
        'em_admin
        '
        Me.em_admin.ContextMenuStrip = Me.cms_admin
        Me.em_admin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_admin.Location = New System.Drawing.Point(0, 0)
        Me.em_admin.MainView = Me.grid_admin
        Me.em_admin.Name = "em_admin"
        Me.em_admin.Size = New System.Drawing.Size(1274, 538)
        Me.em_admin.TabIndex = 6
        Me.em_admin.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_admin})
        '
        'grid_admin
        '
        Me.grid_admin.GridControl = Me.em_admin
        Me.grid_admin.Name = "grid_admin"
        Me.grid_admin.OptionsBehavior.Editable = False
        Me.grid_admin.OptionsView.ColumnAutoWidth = False
        '
        'cms_admin
        '
        Me.cms_admin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_edit_admin, Me.context_block_admin, Me.context_delete_admin, Me.ToolStripSeparator68, Me.context_refresh_admin})
        Me.cms_admin.Name = "cms_admin"
        Me.cms_admin.Size = New System.Drawing.Size(200, 130)
        '
        'context_edit_admin
        '
        Me.context_edit_admin.Name = "context_edit_admin"
        Me.context_edit_admin.Text = "Edit Admin"
        '
        'context_block_admin
        '
        Me.context_block_admin.Name = "context_block_admin"
        Me.context_block_admin.Text = "Block Admin"
        '
        'context_delete_admin
        '
        Me.context_delete_admin.Name = "context_delete_admin"
        Me.context_delete_admin.Text = "Delete Admin"
        '
        'ToolStripSeparator68
        '
        Me.ToolStripSeparator68.Name = "ToolStripSeparator68"
        '
        'context_refresh_admin
        '
        Me.context_refresh_admin.Name = "context_refresh_admin"
        Me.context_refresh_admin.Text = "Refresh"
        '
        'tabOperators
        '
        Me.tabOperators.Controls.Add(Me.SplitContainerControl3)
        Me.tabOperators.Name = "tabOperators"
        Me.tabOperators.Size = New System.Drawing.Size(1274, 600)
        Me.tabOperators.Text = "Operators"
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.Horizontal = False
        Me.SplitContainerControl3.IsSplitterFixed = True
        Me.SplitContainerControl3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        '
        'SplitContainerControl3.Panel1
        '
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.txtOperatorSearch)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.MenuOperators)
        Me.SplitContainerControl3.Panel1.Text = "Panel1"
        '
        'SplitContainerControl3.Panel2
        '
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.em_operators)
        Me.SplitContainerControl3.Panel2.Text = "Panel2"
        Me.SplitContainerControl3.Size = New System.Drawing.Size(1274, 600)
        Me.SplitContainerControl3.SplitterPosition = 62
        Me.SplitContainerControl3.TabIndex = 7
        '
        'MenuOperators
        '
        Me.MenuOperators.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MenuOperators.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_refresh, Me.ToolStripSeparator1, Me.sub_operator_add, Me.ToolStripSeparator2, Me.sub_print, Me.ToolStripSeparator4, Me.sub_export, Me.ToolStripSeparator5, Me.sub_separator_operator})
        Me.MenuOperators.Location = New System.Drawing.Point(0, 0)
        Me.MenuOperators.Name = "MenuOperators"
        Me.MenuOperators.Size = New System.Drawing.Size(1274, 25)
        Me.MenuOperators.TabIndex = 8
        Me.MenuOperators.Text = "MenuOperators"
        '
        'sub_refresh
        '
        Me.sub_refresh.Name = "sub_refresh"
        Me.sub_refresh.Text = "Refresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'sub_operator_add
        '
        Me.sub_operator_add.Name = "sub_operator_add"
        Me.sub_operator_add.Text = "Add Operator"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'sub_print
        '
        Me.sub_print.Name = "sub_print"
        Me.sub_print.Text = "Print"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'sub_export
        '
        Me.sub_export.Name = "sub_export"
        Me.sub_export.Text = "Export to Excel"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Visible = False
        '
        'sub_separator_operator
        '
        Me.sub_separator_operator.Name = "sub_separator_operator"
        Me.sub_separator_operator.Visible = False
        '
        'txtOperatorSearch
        '
        Me.txtOperatorSearch.Location = New System.Drawing.Point(12, 30)
        Me.txtOperatorSearch.Name = "txtOperatorSearch"
        Me.txtOperatorSearch.Properties.NullValuePrompt = "Search"
        Me.txtOperatorSearch.Size = New System.Drawing.Size(300, 26)
        Me.txtOperatorSearch.TabIndex = 9
        '
        'em_operators
        '
        Me.em_operators.ContextMenuStrip = Me.cmsOperators
        Me.em_operators.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_operators.Location = New System.Drawing.Point(0, 0)
        Me.em_operators.MainView = Me.grid_operators
        Me.em_operators.Name = "em_operators"
        Me.em_operators.Size = New System.Drawing.Size(1274, 538)
        Me.em_operators.TabIndex = 10
        Me.em_operators.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_operators})
        '
        'grid_operators
        '
        Me.grid_operators.GridControl = Me.em_operators
        Me.grid_operators.Name = "grid_operators"
        Me.grid_operators.OptionsBehavior.Editable = False
        Me.grid_operators.OptionsView.ColumnAutoWidth = False
        '
        'cmsOperators
        '
        Me.cmsOperators.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_edit, Me.ToolStripSeparator10, Me.context_game_limit, Me.ToolStripSeparator23, Me.context_game_soldout, Me.ToolStripSeparator28, Me.context_refresh})
        Me.cmsOperators.Name = "cmsOperators"
        Me.cmsOperators.Size = New System.Drawing.Size(200, 182)
        '
        'context_edit
        '
        Me.context_edit.Name = "context_edit"
        Me.context_edit.Text = "Edit Operator"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'context_game_limit
        '
        Me.context_game_limit.Name = "context_game_limit"
        Me.context_game_limit.Text = "Game Limit"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'context_game_soldout
        '
        Me.context_game_soldout.Name = "context_game_soldout"
        Me.context_game_soldout.Text = "Soldout"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        '
        'context_refresh
        '
        Me.context_refresh.Name = "context_refresh"
        Me.context_refresh.Text = "Refresh"
        '
        'tabAgent
        '
        Me.tabAgent.Controls.Add(Me.SplitContainerControl1)
        Me.tabAgent.Name = "tabAgent"
        Me.tabAgent.Size = New System.Drawing.Size(1274, 600)
        Me.tabAgent.Text = "Agents"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.IsSplitterFixed = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.txtAgentSearch)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.MenuAgent)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.em_agents)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1274, 600)
        Me.SplitContainerControl1.SplitterPosition = 62
        Me.SplitContainerControl1.TabIndex = 11
        '
        'MenuAgent
        '
        Me.MenuAgent.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MenuAgent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_refresh1, Me.ToolStripSeparator3, Me.cmdaddAgent, Me.ToolStripSeparator6, Me.sub_print1, Me.ToolStripSeparator7, Me.sub_export1})
        Me.MenuAgent.Location = New System.Drawing.Point(0, 0)
        Me.MenuAgent.Name = "MenuAgent"
        Me.MenuAgent.Size = New System.Drawing.Size(1274, 25)
        Me.MenuAgent.TabIndex = 12
        Me.MenuAgent.Text = "MenuAgent"
        '
        'sub_refresh1
        '
        Me.sub_refresh1.Name = "sub_refresh1"
        Me.sub_refresh1.Text = "Refresh"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'cmdaddAgent
        '
        Me.cmdaddAgent.Name = "cmdaddAgent"
        Me.cmdaddAgent.Text = "Add Agent"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'sub_print1
        '
        Me.sub_print1.Name = "sub_print1"
        Me.sub_print1.Text = "Print"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'sub_export1
        '
        Me.sub_export1.Name = "sub_export1"
        Me.sub_export1.Text = "Export to Excel"
        '
        'txtAgentSearch
        '
        Me.txtAgentSearch.Location = New System.Drawing.Point(12, 30)
        Me.txtAgentSearch.Name = "txtAgentSearch"
        Me.txtAgentSearch.Properties.NullValuePrompt = "Search"
        Me.txtAgentSearch.Size = New System.Drawing.Size(300, 26)
        Me.txtAgentSearch.TabIndex = 13
        '
        'em_agents
        '
        Me.em_agents.ContextMenuStrip = Me.cmsAgent
        Me.em_agents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_agents.Location = New System.Drawing.Point(0, 0)
        Me.em_agents.MainView = Me.grid_agents
        Me.em_agents.Name = "em_agents"
        Me.em_agents.Size = New System.Drawing.Size(1274, 538)
        Me.em_agents.TabIndex = 14
        Me.em_agents.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_agents})
        '
        'grid_agents
        '
        Me.grid_agents.GridControl = Me.em_agents
        Me.grid_agents.Name = "grid_agents"
        Me.grid_agents.OptionsBehavior.Editable = False
        Me.grid_agents.OptionsSelection.MultiSelect = True
        Me.grid_agents.OptionsView.ColumnAutoWidth = False
        Me.grid_agents.OptionsView.ShowGroupPanel = True
        '
        'cmsAgent
        '
        Me.cmsAgent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_edit1, Me.ToolStripSeparator9, Me.context_block_agent, Me.ToolStripSeparator16, Me.context_delete_agent, Me.ToolStripSeparator21, Me.context_agent_reset_password, Me.ToolStripSeparator24, Me.cmdAgentChangeOperator, Me.ToolStripSeparator25, Me.context_refresh1, Me.ToolStripSeparator26, Me.ToolStripSeparator27})
        Me.cmsAgent.Name = "cmsAgent"
        Me.cmsAgent.Size = New System.Drawing.Size(200, 338)
        '
        'context_edit1
        '
        Me.context_edit1.Name = "context_edit1"
        Me.context_edit1.Text = "Edit Agent"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'context_block_agent
        '
        Me.context_block_agent.Name = "context_block_agent"
        Me.context_block_agent.Text = "Block Account"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'context_delete_agent
        '
        Me.context_delete_agent.Name = "context_delete_agent"
        Me.context_delete_agent.Text = "Delete Agent"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'context_agent_reset_password
        '
        Me.context_agent_reset_password.Name = "context_agent_reset_password"
        Me.context_agent_reset_password.Text = "Reset Password"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        '
        'cmdAgentChangeOperator
        '
        Me.cmdAgentChangeOperator.Name = "cmdAgentChangeOperator"
        Me.cmdAgentChangeOperator.Text = "Change Operator"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        '
        'context_refresh1
        '
        Me.context_refresh1.Name = "context_refresh1"
        Me.context_refresh1.Text = "Refresh"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Visible = False
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Visible = False
        '
        'tabGames
        '
        Me.tabGames.Controls.Add(Me.SplitContainerControl2)
        Me.tabGames.Name = "tabGames"
        Me.tabGames.Size = New System.Drawing.Size(1274, 600)
        Me.tabGames.Text = "Games"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.IsSplitterFixed = True
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.txtGameSearch)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ToolStrip2)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.em_games)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1274, 600)
        Me.SplitContainerControl2.SplitterPosition = 62
        Me.SplitContainerControl2.TabIndex = 15
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_game_refresh, Me.ToolStripSeparator11, Me.sub_game_add, Me.ToolStripSeparator12, Me.sub_game_current_draw, Me.ToolStripSeparator19, Me.sub_game_draw_shcedule, Me.ToolStripSeparator20, Me.sub_game_print, Me.ToolStripSeparator18, Me.sub_game_export})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1274, 25)
        Me.ToolStrip2.TabIndex = 16
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'sub_game_refresh
        '
        Me.sub_game_refresh.Name = "sub_game_refresh"
        Me.sub_game_refresh.Text = "Refresh"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'sub_game_add
        '
        Me.sub_game_add.Name = "sub_game_add"
        Me.sub_game_add.Text = "Add Game"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'sub_game_current_draw
        '
        Me.sub_game_current_draw.Name = "sub_game_current_draw"
        Me.sub_game_current_draw.Text = "Current Draw"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'sub_game_draw_shcedule
        '
        Me.sub_game_draw_shcedule.Name = "sub_game_draw_shcedule"
        Me.sub_game_draw_shcedule.Text = "Draw Schedule"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'sub_game_print
        '
        Me.sub_game_print.Name = "sub_game_print"
        Me.sub_game_print.Text = "Print"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'sub_game_export
        '
        Me.sub_game_export.Name = "sub_game_export"
        Me.sub_game_export.Text = "Export to Excel"
        '
        'txtGameSearch
        '
        Me.txtGameSearch.Location = New System.Drawing.Point(12, 30)
        Me.txtGameSearch.Name = "txtGameSearch"
        Me.txtGameSearch.Properties.NullValuePrompt = "Search"
        Me.txtGameSearch.Size = New System.Drawing.Size(300, 26)
        Me.txtGameSearch.TabIndex = 17
        '
        'em_games
        '
        Me.em_games.ContextMenuStrip = Me.cmsGame
        Me.em_games.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_games.Location = New System.Drawing.Point(0, 0)
        Me.em_games.MainView = Me.grid_games
        Me.em_games.Name = "em_games"
        Me.em_games.Size = New System.Drawing.Size(1274, 538)
        Me.em_games.TabIndex = 18
        Me.em_games.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_games})
        '
        'grid_games
        '
        Me.grid_games.GridControl = Me.em_games
        Me.grid_games.Name = "grid_games"
        Me.grid_games.OptionsBehavior.Editable = False
        Me.grid_games.OptionsView.ColumnAutoWidth = False
        '
        'cmsGame
        '
        Me.cmsGame.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_game_edit, Me.context_game_delete, Me.ToolStripSeparator22, Me.context_current_draw, Me.context_draw_schedule, Me.ToolStripSeparator8, Me.context_game_refresh})
        Me.cmsGame.Name = "cmsGame"
        Me.cmsGame.Size = New System.Drawing.Size(200, 182)
        '
        'context_game_edit
        '
        Me.context_game_edit.Name = "context_game_edit"
        Me.context_game_edit.Text = "Edit Game"
        '
        'context_game_delete
        '
        Me.context_game_delete.Name = "context_game_delete"
        Me.context_game_delete.Text = "Delete Game"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'context_current_draw
        '
        Me.context_current_draw.Name = "context_current_draw"
        Me.context_current_draw.Text = "Current Draw"
        '
        'context_draw_schedule
        '
        Me.context_draw_schedule.Name = "context_draw_schedule"
        Me.context_draw_schedule.Text = "Draw Schedule"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'context_game_refresh
        '
        Me.context_game_refresh.Name = "context_game_refresh"
        Me.context_game_refresh.Text = "Refresh"
        '
        'tabDraw
        '
        Me.tabDraw.Controls.Add(Me.SplitContainerControl5)
        Me.tabDraw.Name = "tabDraw"
        Me.tabDraw.Size = New System.Drawing.Size(1274, 600)
        Me.tabDraw.Text = "Draw"
        '
        'SplitContainerControl5
        '
        Me.SplitContainerControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl5.Horizontal = False
        Me.SplitContainerControl5.IsSplitterFixed = True
        Me.SplitContainerControl5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl5.Name = "SplitContainerControl5"
        '
        'SplitContainerControl5.Panel1
        '
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.cmdDrawReport)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.txtDrawReportType)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.txtDrawSchedule)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.txtDrawDate)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.txtDrawGame)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.txtDrawOperator)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.cb_draw_viewall)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainerControl5.Panel1.Controls.Add(Me.sub_export_to_text)
        Me.SplitContainerControl5.Panel1.Text = "Panel1"
        '
        'SplitContainerControl5.Panel2
        '
        Me.SplitContainerControl5.Panel2.Controls.Add(Me.em_draw)
        Me.SplitContainerControl5.Panel2.Text = "Panel2"
        Me.SplitContainerControl5.Size = New System.Drawing.Size(1274, 600)
        Me.SplitContainerControl5.SplitterPosition = 86
        Me.SplitContainerControl5.TabIndex = 19
        '
        'sub_export_to_text
        '
        Me.sub_export_to_text.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.sub_export_to_text.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_draw_refresh, Me.ToolStripSeparator38, Me.sub_post_result, Me.ToolStripSeparator40, Me.sub_post_live_draw, Me.ToolStripSeparator41, Me.sub_live_trends, Me.ToolStripSeparator44, Me.sub_draw_print, Me.ToolStripSeparator42, Me.sub_draw_export, Me.line_export_text, Me.sub_export_text})
        Me.sub_export_to_text.Location = New System.Drawing.Point(0, 0)
        Me.sub_export_to_text.Name = "sub_export_to_text"
        Me.sub_export_to_text.Size = New System.Drawing.Size(1274, 25)
        Me.sub_export_to_text.TabIndex = 20
        Me.sub_export_to_text.Text = "sub_export_to_text"
        '
        'sub_draw_refresh
        '
        Me.sub_draw_refresh.Name = "sub_draw_refresh"
        Me.sub_draw_refresh.Text = "Refresh"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        '
        'sub_post_result
        '
        Me.sub_post_result.Name = "sub_post_result"
        Me.sub_post_result.Text = "Post Result"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        '
        'sub_post_live_draw
        '
        Me.sub_post_live_draw.Name = "sub_post_live_draw"
        Me.sub_post_live_draw.Text = "Post Live Draw"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        '
        'sub_live_trends
        '
        Me.sub_live_trends.Name = "sub_live_trends"
        Me.sub_live_trends.Text = "Live Trends"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        '
        'sub_draw_print
        '
        Me.sub_draw_print.Name = "sub_draw_print"
        Me.sub_draw_print.Text = "Print"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        '
        'sub_draw_export
        '
        Me.sub_draw_export.Name = "sub_draw_export"
        Me.sub_draw_export.Text = "Export to Excel"
        '
        'line_export_text
        '
        Me.line_export_text.Name = "line_export_text"
        Me.line_export_text.Visible = False
        '
        'sub_export_text
        '
        Me.sub_export_text.Name = "sub_export_text"
        Me.sub_export_text.Text = "Export to Text"
        Me.sub_export_text.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 17)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Operator"
        '
        'cb_draw_viewall
        '
        Me.cb_draw_viewall.Location = New System.Drawing.Point(92, 30)
        Me.cb_draw_viewall.Name = "cb_draw_viewall"
        Me.cb_draw_viewall.Properties.Caption = "View All"
        Me.cb_draw_viewall.Size = New System.Drawing.Size(90, 20)
        Me.cb_draw_viewall.TabIndex = 22
        '
        'txtDrawOperator
        '
        Me.txtDrawOperator.Location = New System.Drawing.Point(12, 52)
        Me.txtDrawOperator.Name = "txtDrawOperator"
        Me.txtDrawOperator.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDrawOperator.Properties.DisplayMember = "companyname"
        Me.txtDrawOperator.Properties.NullText = ""
        Me.txtDrawOperator.Properties.PopupView = Me.grid_draw_operator
        Me.txtDrawOperator.Properties.ValueMember = "companyid"
        Me.txtDrawOperator.Size = New System.Drawing.Size(170, 26)
        Me.txtDrawOperator.TabIndex = 23
        '
        'grid_draw_operator
        '
        Me.grid_draw_operator.Name = "grid_draw_operator"
        Me.grid_draw_operator.OptionsView.ShowGroupPanel = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(188, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 17)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Game"
        '
        'txtDrawGame
        '
        Me.txtDrawGame.Location = New System.Drawing.Point(188, 52)
        Me.txtDrawGame.Name = "txtDrawGame"
        Me.txtDrawGame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDrawGame.Properties.DisplayMember = "gamename"
        Me.txtDrawGame.Properties.NullText = ""
        Me.txtDrawGame.Properties.PopupView = Me.grid_draw_game
        Me.txtDrawGame.Properties.ValueMember = "gameid"
        Me.txtDrawGame.Size = New System.Drawing.Size(170, 26)
        Me.txtDrawGame.TabIndex = 25
        '
        'grid_draw_game
        '
        Me.grid_draw_game.Name = "grid_draw_game"
        Me.grid_draw_game.OptionsView.ShowGroupPanel = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(364, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 17)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Date Draw"
        '
        'txtDrawDate
        '
        Me.txtDrawDate.Location = New System.Drawing.Point(364, 52)
        Me.txtDrawDate.Name = "txtDrawDate"
        Me.txtDrawDate.Properties.ReadOnly = True
        Me.txtDrawDate.Size = New System.Drawing.Size(170, 26)
        Me.txtDrawDate.TabIndex = 27
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(540, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 17)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Draw Schedule"
        '
        'txtDrawSchedule
        '
        Me.txtDrawSchedule.Location = New System.Drawing.Point(540, 52)
        Me.txtDrawSchedule.Name = "txtDrawSchedule"
        Me.txtDrawSchedule.Size = New System.Drawing.Size(170, 26)
        Me.txtDrawSchedule.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(716, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 17)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Report Type"
        '
        'txtDrawReportType
        '
        Me.txtDrawReportType.Location = New System.Drawing.Point(716, 52)
        Me.txtDrawReportType.Name = "txtDrawReportType"
        Me.txtDrawReportType.Properties.Items.AddRange(New Object() {"Betting Details", "Cancelled Ticket Details", "Live Draw"})
        Me.txtDrawReportType.Size = New System.Drawing.Size(170, 26)
        Me.txtDrawReportType.TabIndex = 31
        '
        'cmdDrawReport
        '
        Me.cmdDrawReport.Location = New System.Drawing.Point(892, 50)
        Me.cmdDrawReport.Name = "cmdDrawReport"
        Me.cmdDrawReport.Size = New System.Drawing.Size(130, 30)
        Me.cmdDrawReport.TabIndex = 32
        Me.cmdDrawReport.Text = "Load Report"
        Me.cmdDrawReport.UseVisualStyleBackColor = True
        '
        'em_draw
        '
        Me.em_draw.ContextMenuStrip = Me.cmsDraw
        Me.em_draw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_draw.Location = New System.Drawing.Point(0, 0)
        Me.em_draw.MainView = Me.grid_draw
        Me.em_draw.Name = "em_draw"
        Me.em_draw.Size = New System.Drawing.Size(1274, 514)
        Me.em_draw.TabIndex = 33
        Me.em_draw.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_draw})
        '
        'grid_draw
        '
        Me.grid_draw.GridControl = Me.em_draw
        Me.grid_draw.Name = "grid_draw"
        Me.grid_draw.OptionsBehavior.Editable = False
        Me.grid_draw.OptionsSelection.MultiSelect = True
        Me.grid_draw.OptionsView.ColumnAutoWidth = False
        Me.grid_draw.OptionsView.ShowFooter = True
        '
        'cmsDraw
        '
        Me.cmsDraw.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTransferBets, Me.cmdCancelTicket, Me.cmdExportSelectedText, Me.ToolStripSeparator46, Me.cmdDrawRefresh})
        Me.cmsDraw.Name = "cmsDraw"
        Me.cmsDraw.Size = New System.Drawing.Size(200, 130)
        '
        'cmdTransferBets
        '
        Me.cmdTransferBets.Name = "cmdTransferBets"
        Me.cmdTransferBets.Text = "Transfer Bets"
        '
        'cmdCancelTicket
        '
        Me.cmdCancelTicket.Name = "cmdCancelTicket"
        Me.cmdCancelTicket.Text = "Cancel Ticket"
        Me.cmdCancelTicket.Visible = False
        '
        'cmdExportSelectedText
        '
        Me.cmdExportSelectedText.Name = "cmdExportSelectedText"
        Me.cmdExportSelectedText.Text = "Export Selected to Text"
        Me.cmdExportSelectedText.Visible = False
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        '
        'cmdDrawRefresh
        '
        Me.cmdDrawRefresh.Name = "cmdDrawRefresh"
        Me.cmdDrawRefresh.Text = "Refresh"
        '
        'tabResult
        '
        Me.tabResult.Controls.Add(Me.SplitContainerControl4)
        Me.tabResult.Name = "tabResult"
        Me.tabResult.Size = New System.Drawing.Size(1274, 600)
        Me.tabResult.Text = "Results"
        '
        'SplitContainerControl4
        '
        Me.SplitContainerControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl4.Horizontal = False
        Me.SplitContainerControl4.IsSplitterFixed = True
        Me.SplitContainerControl4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl4.Name = "SplitContainerControl4"
        '
        'SplitContainerControl4.Panel1
        '
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.cmdResultLoadReports)
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.txtResultDateTo)
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.txtResultDateFrom)
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.txtResultGame)
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.ToolStrip3)
        Me.SplitContainerControl4.Panel1.Text = "Panel1"
        '
        'SplitContainerControl4.Panel2
        '
        Me.SplitContainerControl4.Panel2.Controls.Add(Me.em_result)
        Me.SplitContainerControl4.Panel2.Text = "Panel2"
        Me.SplitContainerControl4.Size = New System.Drawing.Size(1274, 600)
        Me.SplitContainerControl4.SplitterPosition = 86
        Me.SplitContainerControl4.TabIndex = 34
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_result_refresh, Me.ToolStripSeparator13, Me.sub_result_confirm, Me.ToolStripSeparator32, Me.sub_result_print, Me.ToolStripSeparator17, Me.sub_result_export})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(1274, 25)
        Me.ToolStrip3.TabIndex = 35
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'sub_result_refresh
        '
        Me.sub_result_refresh.Name = "sub_result_refresh"
        Me.sub_result_refresh.Text = "Refresh"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'sub_result_confirm
        '
        Me.sub_result_confirm.Name = "sub_result_confirm"
        Me.sub_result_confirm.Text = "Results for Confirmation"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        '
        'sub_result_print
        '
        Me.sub_result_print.Name = "sub_result_print"
        Me.sub_result_print.Text = "Print"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'sub_result_export
        '
        Me.sub_result_export.Name = "sub_result_export"
        Me.sub_result_export.Text = "Export to Excel"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 17)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Game"
        '
        'txtResultGame
        '
        Me.txtResultGame.Location = New System.Drawing.Point(12, 52)
        Me.txtResultGame.Name = "txtResultGame"
        Me.txtResultGame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtResultGame.Properties.DisplayMember = "gamename"
        Me.txtResultGame.Properties.NullText = ""
        Me.txtResultGame.Properties.PopupView = Me.grid_result_game
        Me.txtResultGame.Properties.ValueMember = "gameid"
        Me.txtResultGame.Size = New System.Drawing.Size(170, 26)
        Me.txtResultGame.TabIndex = 37
        '
        'grid_result_game
        '
        Me.grid_result_game.Name = "grid_result_game"
        Me.grid_result_game.OptionsView.ShowGroupPanel = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(188, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 17)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Date From"
        '
        'txtResultDateFrom
        '
        Me.txtResultDateFrom.Location = New System.Drawing.Point(188, 52)
        Me.txtResultDateFrom.Name = "txtResultDateFrom"
        Me.txtResultDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtResultDateFrom.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtResultDateFrom.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtResultDateFrom.Size = New System.Drawing.Size(170, 26)
        Me.txtResultDateFrom.TabIndex = 39
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(364, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 17)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Date To"
        '
        'txtResultDateTo
        '
        Me.txtResultDateTo.Location = New System.Drawing.Point(364, 52)
        Me.txtResultDateTo.Name = "txtResultDateTo"
        Me.txtResultDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtResultDateTo.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtResultDateTo.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtResultDateTo.Size = New System.Drawing.Size(170, 26)
        Me.txtResultDateTo.TabIndex = 41
        '
        'cmdResultLoadReports
        '
        Me.cmdResultLoadReports.Location = New System.Drawing.Point(540, 50)
        Me.cmdResultLoadReports.Name = "cmdResultLoadReports"
        Me.cmdResultLoadReports.Size = New System.Drawing.Size(130, 30)
        Me.cmdResultLoadReports.TabIndex = 42
        Me.cmdResultLoadReports.Text = "Load Results"
        Me.cmdResultLoadReports.UseVisualStyleBackColor = True
        '
        'em_result
        '
        Me.em_result.ContextMenuStrip = Me.cms_menu
        Me.em_result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_result.Location = New System.Drawing.Point(0, 0)
        Me.em_result.MainView = Me.grid_result
        Me.em_result.Name = "em_result"
        Me.em_result.Size = New System.Drawing.Size(1274, 514)
        Me.em_result.TabIndex = 43
        Me.em_result.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_result})
        '
        'grid_result
        '
        Me.grid_result.GridControl = Me.em_result
        Me.grid_result.Name = "grid_result"
        Me.grid_result.OptionsBehavior.Editable = False
        Me.grid_result.OptionsView.ColumnAutoWidth = False
        Me.grid_result.OptionsView.ShowFooter = True
        '
        'cms_menu
        '
        Me.cms_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_view_bets, Me.ToolStripSeparator37, Me.context_refresh_list})
        Me.cms_menu.Name = "cms_menu"
        Me.cms_menu.Size = New System.Drawing.Size(200, 78)
        '
        'context_view_bets
        '
        Me.context_view_bets.Name = "context_view_bets"
        Me.context_view_bets.Text = "View Bets"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        '
        'context_refresh_list
        '
        Me.context_refresh_list.Name = "context_refresh_list"
        Me.context_refresh_list.Text = "Refresh"
        '
        'tabReports
        '
        Me.tabReports.Controls.Add(Me.SplitContainerControl6)
        Me.tabReports.Name = "tabReports"
        Me.tabReports.Size = New System.Drawing.Size(1274, 600)
        Me.tabReports.Text = "Reports"
        '
        'SplitContainerControl6
        '
        Me.SplitContainerControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl6.Horizontal = False
        Me.SplitContainerControl6.IsSplitterFixed = True
        Me.SplitContainerControl6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl6.Name = "SplitContainerControl6"
        '
        'SplitContainerControl6.Panel1
        '
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.cmdLoadReport)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.txtReportDateTo)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.txtReportDateFrom)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.txtReportDraw)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.txtReportGame)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.txtReportOperator)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.cb_reports_viewall)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.txtReportTemplate)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainerControl6.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainerControl6.Panel1.Text = "Panel1"
        '
        'SplitContainerControl6.Panel2
        '
        Me.SplitContainerControl6.Panel2.Controls.Add(Me.em_report)
        Me.SplitContainerControl6.Panel2.Text = "Panel2"
        Me.SplitContainerControl6.Size = New System.Drawing.Size(1274, 600)
        Me.SplitContainerControl6.SplitterPosition = 86
        Me.SplitContainerControl6.TabIndex = 44
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_report_refresh, Me.ToolStripSeparator31, Me.sub_report_print, Me.ToolStripSeparator33, Me.sub_report_excel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1274, 25)
        Me.ToolStrip1.TabIndex = 45
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'sub_report_refresh
        '
        Me.sub_report_refresh.Name = "sub_report_refresh"
        Me.sub_report_refresh.Text = "Refresh"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        '
        'sub_report_print
        '
        Me.sub_report_print.Name = "sub_report_print"
        Me.sub_report_print.Text = "Print"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        '
        'sub_report_excel
        '
        Me.sub_report_excel.Name = "sub_report_excel"
        Me.sub_report_excel.Text = "Export to Excel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 17)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Report Template"
        '
        'txtReportTemplate
        '
        Me.txtReportTemplate.Location = New System.Drawing.Point(12, 52)
        Me.txtReportTemplate.Name = "txtReportTemplate"
        Me.txtReportTemplate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportTemplate.Properties.DisplayMember = "reportname"
        Me.txtReportTemplate.Properties.NullText = ""
        Me.txtReportTemplate.Properties.PopupView = Me.grid_report_template
        Me.txtReportTemplate.Properties.ValueMember = "reportid"
        Me.txtReportTemplate.Size = New System.Drawing.Size(170, 26)
        Me.txtReportTemplate.TabIndex = 47
        '
        'grid_report_template
        '
        Me.grid_report_template.Name = "grid_report_template"
        Me.grid_report_template.OptionsView.ShowGroupPanel = False
        '
        'cb_reports_viewall
        '
        Me.cb_reports_viewall.Location = New System.Drawing.Point(188, 30)
        Me.cb_reports_viewall.Name = "cb_reports_viewall"
        Me.cb_reports_viewall.Properties.Caption = "All Operators"
        Me.cb_reports_viewall.Size = New System.Drawing.Size(120, 20)
        Me.cb_reports_viewall.TabIndex = 48
        '
        'txtReportOperator
        '
        Me.txtReportOperator.Location = New System.Drawing.Point(188, 52)
        Me.txtReportOperator.Name = "txtReportOperator"
        Me.txtReportOperator.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportOperator.Properties.DisplayMember = "companyname"
        Me.txtReportOperator.Properties.NullText = ""
        Me.txtReportOperator.Properties.PopupView = Me.grid_report_operator
        Me.txtReportOperator.Properties.ValueMember = "companyid"
        Me.txtReportOperator.Size = New System.Drawing.Size(170, 26)
        Me.txtReportOperator.TabIndex = 49
        '
        'grid_report_operator
        '
        Me.grid_report_operator.Name = "grid_report_operator"
        Me.grid_report_operator.OptionsView.ShowGroupPanel = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(364, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 17)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Game"
        '
        'txtReportGame
        '
        Me.txtReportGame.Location = New System.Drawing.Point(364, 52)
        Me.txtReportGame.Name = "txtReportGame"
        Me.txtReportGame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportGame.Properties.DisplayMember = "gamename"
        Me.txtReportGame.Properties.NullText = ""
        Me.txtReportGame.Properties.PopupView = Me.grid_report_game
        Me.txtReportGame.Properties.ValueMember = "gameid"
        Me.txtReportGame.Size = New System.Drawing.Size(170, 26)
        Me.txtReportGame.TabIndex = 51
        '
        'grid_report_game
        '
        Me.grid_report_game.Name = "grid_report_game"
        Me.grid_report_game.OptionsView.ShowGroupPanel = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(540, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 17)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Draw Schedule"
        '
        'txtReportDraw
        '
        Me.txtReportDraw.Location = New System.Drawing.Point(540, 52)
        Me.txtReportDraw.Name = "txtReportDraw"
        Me.txtReportDraw.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportDraw.Size = New System.Drawing.Size(170, 26)
        Me.txtReportDraw.TabIndex = 53
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(716, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 17)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Date Draw (From - To)"
        '
        'txtReportDateFrom
        '
        Me.txtReportDateFrom.Location = New System.Drawing.Point(716, 52)
        Me.txtReportDateFrom.Name = "txtReportDateFrom"
        Me.txtReportDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportDateFrom.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtReportDateFrom.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtReportDateFrom.Size = New System.Drawing.Size(170, 26)
        Me.txtReportDateFrom.TabIndex = 55
        '
        'txtReportDateTo
        '
        Me.txtReportDateTo.Location = New System.Drawing.Point(892, 52)
        Me.txtReportDateTo.Name = "txtReportDateTo"
        Me.txtReportDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportDateTo.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtReportDateTo.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtReportDateTo.Size = New System.Drawing.Size(170, 26)
        Me.txtReportDateTo.TabIndex = 56
        '
        'cmdLoadReport
        '
        Me.cmdLoadReport.Location = New System.Drawing.Point(1068, 50)
        Me.cmdLoadReport.Name = "cmdLoadReport"
        Me.cmdLoadReport.Size = New System.Drawing.Size(130, 30)
        Me.cmdLoadReport.TabIndex = 57
        Me.cmdLoadReport.Text = "Load Report"
        Me.cmdLoadReport.UseVisualStyleBackColor = True
        '
        'em_report
        '
        Me.em_report.ContextMenuStrip = Me.cms_menu
        Me.em_report.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_report.Location = New System.Drawing.Point(0, 0)
        Me.em_report.MainView = Me.grid_report
        Me.em_report.Name = "em_report"
        Me.em_report.Size = New System.Drawing.Size(1274, 514)
        Me.em_report.TabIndex = 58
        Me.em_report.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_report})
        '
        'grid_report
        '
        Me.grid_report.GridControl = Me.em_report
        Me.grid_report.Name = "grid_report"
        Me.grid_report.OptionsBehavior.Editable = False
        Me.grid_report.OptionsView.ColumnAutoWidth = False
        Me.grid_report.OptionsView.ShowFooter = True
        '
        'tabSales
        '
        Me.tabSales.Controls.Add(Me.SplitContainerControl7)
        Me.tabSales.Name = "tabSales"
        Me.tabSales.Size = New System.Drawing.Size(1274, 600)
        Me.tabSales.Text = "Sales"
        '
        'SplitContainerControl7
        '
        Me.SplitContainerControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl7.Horizontal = False
        Me.SplitContainerControl7.IsSplitterFixed = True
        Me.SplitContainerControl7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl7.Name = "SplitContainerControl7"
        '
        'SplitContainerControl7.Panel1
        '
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.cmdSalesLoadReport)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.cb_consolidated)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.txtSalesDateTo)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.txtSalesDateFrom)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.txtSalesDraw)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.txtSalesGame)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.txtSalesOperator)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.cb_sales_viewall)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainerControl7.Panel1.Controls.Add(Me.ToolStrip6)
        Me.SplitContainerControl7.Panel1.Text = "Panel1"
        '
        'SplitContainerControl7.Panel2
        '
        Me.SplitContainerControl7.Panel2.Controls.Add(Me.em_sales)
        Me.SplitContainerControl7.Panel2.Text = "Panel2"
        Me.SplitContainerControl7.Size = New System.Drawing.Size(1274, 600)
        Me.SplitContainerControl7.SplitterPosition = 86
        Me.SplitContainerControl7.TabIndex = 59
        '
        'ToolStrip6
        '
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_sales_refresh, Me.ToolStripSeparator15, Me.sub_sales_print, Me.ToolStripSeparator43, Me.sub_sales_excel})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(1274, 25)
        Me.ToolStrip6.TabIndex = 60
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'sub_sales_refresh
        '
        Me.sub_sales_refresh.Name = "sub_sales_refresh"
        Me.sub_sales_refresh.Text = "Refresh"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'sub_sales_print
        '
        Me.sub_sales_print.Name = "sub_sales_print"
        Me.sub_sales_print.Text = "Print"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        '
        'sub_sales_excel
        '
        Me.sub_sales_excel.Name = "sub_sales_excel"
        Me.sub_sales_excel.Text = "Export to Excel"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 17)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "Operator"
        '
        'cb_sales_viewall
        '
        Me.cb_sales_viewall.Location = New System.Drawing.Point(92, 30)
        Me.cb_sales_viewall.Name = "cb_sales_viewall"
        Me.cb_sales_viewall.Properties.Caption = "View All"
        Me.cb_sales_viewall.Size = New System.Drawing.Size(90, 20)
        Me.cb_sales_viewall.TabIndex = 62
        '
        'txtSalesOperator
        '
        Me.txtSalesOperator.Location = New System.Drawing.Point(12, 52)
        Me.txtSalesOperator.Name = "txtSalesOperator"
        Me.txtSalesOperator.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtSalesOperator.Properties.DisplayMember = "companyname"
        Me.txtSalesOperator.Properties.NullText = ""
        Me.txtSalesOperator.Properties.PopupView = Me.grid_sales_operator
        Me.txtSalesOperator.Properties.ValueMember = "companyid"
        Me.txtSalesOperator.Size = New System.Drawing.Size(170, 26)
        Me.txtSalesOperator.TabIndex = 63
        '
        'grid_sales_operator
        '
        Me.grid_sales_operator.Name = "grid_sales_operator"
        Me.grid_sales_operator.OptionsView.ShowGroupPanel = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(188, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 17)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "Game"
        '
        'txtSalesGame
        '
        Me.txtSalesGame.Location = New System.Drawing.Point(188, 52)
        Me.txtSalesGame.Name = "txtSalesGame"
        Me.txtSalesGame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtSalesGame.Properties.DisplayMember = "gamename"
        Me.txtSalesGame.Properties.NullText = ""
        Me.txtSalesGame.Properties.PopupView = Me.grid_sales_game
        Me.txtSalesGame.Properties.ValueMember = "gameid"
        Me.txtSalesGame.Size = New System.Drawing.Size(170, 26)
        Me.txtSalesGame.TabIndex = 65
        '
        'grid_sales_game
        '
        Me.grid_sales_game.Name = "grid_sales_game"
        Me.grid_sales_game.OptionsView.ShowGroupPanel = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(364, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 17)
        Me.Label19.TabIndex = 66
        Me.Label19.Text = "Draw Schedule"
        '
        'txtSalesDraw
        '
        Me.txtSalesDraw.Location = New System.Drawing.Point(364, 52)
        Me.txtSalesDraw.Name = "txtSalesDraw"
        Me.txtSalesDraw.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtSalesDraw.Size = New System.Drawing.Size(170, 26)
        Me.txtSalesDraw.TabIndex = 67
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(540, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(168, 17)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Date Draw (From - To)"
        '
        'txtSalesDateFrom
        '
        Me.txtSalesDateFrom.Location = New System.Drawing.Point(540, 52)
        Me.txtSalesDateFrom.Name = "txtSalesDateFrom"
        Me.txtSalesDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtSalesDateFrom.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtSalesDateFrom.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtSalesDateFrom.Size = New System.Drawing.Size(170, 26)
        Me.txtSalesDateFrom.TabIndex = 69
        '
        'txtSalesDateTo
        '
        Me.txtSalesDateTo.Location = New System.Drawing.Point(716, 52)
        Me.txtSalesDateTo.Name = "txtSalesDateTo"
        Me.txtSalesDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtSalesDateTo.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtSalesDateTo.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtSalesDateTo.Size = New System.Drawing.Size(170, 26)
        Me.txtSalesDateTo.TabIndex = 70
        '
        'cb_consolidated
        '
        Me.cb_consolidated.Location = New System.Drawing.Point(892, 55)
        Me.cb_consolidated.Name = "cb_consolidated"
        Me.cb_consolidated.Properties.Caption = "Consolidated"
        Me.cb_consolidated.Size = New System.Drawing.Size(110, 20)
        Me.cb_consolidated.TabIndex = 71
        '
        'cmdSalesLoadReport
        '
        Me.cmdSalesLoadReport.Location = New System.Drawing.Point(1068, 50)
        Me.cmdSalesLoadReport.Name = "cmdSalesLoadReport"
        Me.cmdSalesLoadReport.Size = New System.Drawing.Size(130, 30)
        Me.cmdSalesLoadReport.TabIndex = 72
        Me.cmdSalesLoadReport.Text = "Load Report"
        Me.cmdSalesLoadReport.UseVisualStyleBackColor = True
        '
        'em_sales
        '
        Me.em_sales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_sales.Location = New System.Drawing.Point(0, 0)
        Me.em_sales.MainView = Me.grid_sales
        Me.em_sales.Name = "em_sales"
        Me.em_sales.Size = New System.Drawing.Size(1274, 514)
        Me.em_sales.TabIndex = 73
        Me.em_sales.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_sales})
        '
        'grid_sales
        '
        Me.grid_sales.GridControl = Me.em_sales
        Me.grid_sales.Name = "grid_sales"
        Me.grid_sales.OptionsBehavior.Editable = False
        Me.grid_sales.OptionsView.ColumnAutoWidth = False
        Me.grid_sales.OptionsView.ShowFooter = True
        '
        'MainDashboard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1280, 720)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Name = "MainDashboard"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DASHBOARD"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.MainTabControl.ResumeLayout(False)
        Me.tabOperators.ResumeLayout(False)
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.ResumeLayout(False)
        CType(Me.txtOperatorSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.em_operators, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_operators, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuOperators.ResumeLayout(False)
        Me.MenuOperators.PerformLayout()
        Me.cmsOperators.ResumeLayout(False)
        Me.tabAgent.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.txtAgentSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.em_agents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_agents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAgent.ResumeLayout(False)
        Me.MenuAgent.PerformLayout()
        Me.cmsAgent.ResumeLayout(False)
        Me.tabReports.ResumeLayout(False)
        CType(Me.SplitContainerControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl6.ResumeLayout(False)
        CType(Me.em_report, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_report, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tabDashboard.ResumeLayout(False)
        Me.tabAdmin.ResumeLayout(False)
        CType(Me.SplitContainerControl10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl10.ResumeLayout(False)
        CType(Me.txtSearchAdmin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.em_admin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_admin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.cms_admin.ResumeLayout(False)
        CType(Me.txtReportOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_report_operator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportTemplate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_report_template, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGames.ResumeLayout(False)
        Me.tabResult.ResumeLayout(False)
        CType(Me.SplitContainerControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl4.ResumeLayout(False)
        CType(Me.txtResultGame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_result_game, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.em_result, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_result, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.txtGameSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.em_games, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_games, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.cmsGame.ResumeLayout(False)
        CType(Me.txtResultDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResultDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms_menu.ResumeLayout(False)
        CType(Me.txtReportGame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_report_game, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportDraw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDraw.ResumeLayout(False)
        CType(Me.SplitContainerControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl5.ResumeLayout(False)
        CType(Me.txtDrawGame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_draw_game, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDrawOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_draw_operator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.em_draw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_draw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sub_export_to_text.ResumeLayout(False)
        Me.sub_export_to_text.PerformLayout()
        CType(Me.txtDrawDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSales.ResumeLayout(False)
        CType(Me.SplitContainerControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl7.ResumeLayout(False)
        CType(Me.txtSalesGame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_sales_game, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_sales_operator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.em_sales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_sales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        CType(Me.txtReportDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsDraw.ResumeLayout(False)
        CType(Me.cb_consolidated.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesDraw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb_draw_viewall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb_reports_viewall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb_sales_viewall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MainMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents main_profile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SignOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents Lbl_Username As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents txtDateLogin As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents cmdAccountProfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtEnvironment As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents tabOperators As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl3 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents txtOperatorSearch As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents em_operators As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_operators As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MenuOperators As System.Windows.Forms.ToolStrip
    Friend WithEvents sub_refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_print As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_export As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsOperators As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents context_edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents context_refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents main_operator As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_operator_add As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabAgent As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents txtAgentSearch As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents em_agents As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_agents As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MenuAgent As System.Windows.Forms.ToolStrip
    Friend WithEvents sub_refresh1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdaddAgent As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_print1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_export1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsAgent As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents context_edit1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents context_refresh1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents context_block_agent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents main_reports As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabReports As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl6 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents em_report As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_report As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents sub_report_refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_report_print As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_report_excel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdLoadReport As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents sub_separator_operator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separator_admin As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separator_agent As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separator_reports As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separator_operator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separator_result As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabDashboard As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ToolStripSeparator59 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabAdmin As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl10 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents txtSearchAdmin As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents em_admin As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_admin As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents sub_admin_refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator63 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_add_admin As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator64 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_print_admin As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator65 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_export_admin As System.Windows.Forms.ToolStripButton
    Friend WithEvents cms_admin As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents context_edit_admin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents context_block_admin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents context_refresh_admin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents context_delete_admin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtReportOperator As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_report_operator As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents context_delete_agent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtReportTemplate As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_report_template As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents context_agent_reset_password As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator_tools As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents main_tools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdEmergencyDisableApp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtMaintenance As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents main_result As System.Windows.Forms.ToolStripButton
    Friend WithEvents separator_game As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabGames As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabResult As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl4 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents txtResultGame As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_result_game As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents em_result As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_result As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents sub_result_refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_result_print As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_result_export As System.Windows.Forms.ToolStripButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents txtGameSearch As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents em_games As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_games As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents sub_game_refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_game_add As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_game_print As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_game_export As System.Windows.Forms.ToolStripButton
    Friend WithEvents main_game As System.Windows.Forms.ToolStripButton
    Friend WithEvents sub_game_current_draw As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_game_draw_shcedule As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsGame As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents context_game_edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents context_game_delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents context_game_refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents context_draw_schedule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents context_current_draw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtResultDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtResultDateFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdResultLoadReports As System.Windows.Forms.Button
    Friend WithEvents sub_result_confirm As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdErrorPostingResult As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cms_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents context_view_bets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents context_refresh_list As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separator_area As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents main_area As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdAreaBarangay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdAreaMunicipal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents main_draw As System.Windows.Forms.ToolStripButton
    Friend WithEvents separator_draw As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separator_sales As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents main_sales As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdSalesByBarangay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSalesByMunicipal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSalesByGenCoor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtReportGame As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_report_game As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtReportDraw As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tabDraw As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl5 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents cmdDrawReport As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDrawGame As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_draw_game As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtDrawOperator As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_draw_operator As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents em_draw As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_draw As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sub_export_to_text As System.Windows.Forms.ToolStrip
    Friend WithEvents sub_draw_refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_post_result As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_draw_print As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_draw_export As System.Windows.Forms.ToolStripButton
    Friend WithEvents sub_post_live_draw As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDrawDate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tabSales As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl7 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSalesGame As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_sales_game As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtSalesOperator As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_sales_operator As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmdSalesLoadReport As System.Windows.Forms.Button
    Friend WithEvents em_sales As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_sales As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents sub_sales_refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_sales_print As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_sales_excel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtReportDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtReportDateFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtSalesDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtSalesDateFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents main_agent As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents sub_agent_for_approval As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_agent_management As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSalesByCoordinator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSalesByTeller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_live_trends As System.Windows.Forms.ToolStripButton
    Friend WithEvents line_export_text As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sub_export_text As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtDrawReportType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtDrawSchedule As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmsDraw As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdCancelTicket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDrawRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdTransferBets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdTransferOperatorBets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents main_admin As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdAdminApp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAdminDashboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportSelectedText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cb_consolidated As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSalesDraw As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents cb_draw_viewall As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cb_reports_viewall As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cb_sales_viewall As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents context_game_limit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents context_game_soldout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAgentChangeOperator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdActivityLogs As System.Windows.Forms.ToolStripMenuItem

    Dim img_unblock As Image
    Dim img_block As Image
    Dim img_block_user As Image
End Class
