<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErrorPostingResult
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmErrorPostingResult))
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.cms_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdRestorBets = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator68 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_refresh_result = New System.Windows.Forms.ToolStripMenuItem()
        Me.em_result = New DevExpress.XtraGrid.GridControl()
        Me.grid_result = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.cmdResultLoadReports = New System.Windows.Forms.Button()
        Me.txtResultDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.txtResultDateFrom = New DevExpress.XtraEditors.DateEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtResultGame = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_result_game = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms_menu.SuspendLayout()
        CType(Me.em_result, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_result, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.txtResultDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResultDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResultDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResultDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResultGame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_result_game, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'RibbonControl1
        '
        '
        '
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(964, 30)
        '
        'cms_menu
        '
        Me.cms_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdRestorBets, Me.ToolStripSeparator68, Me.context_refresh_result})
        Me.cms_menu.Name = "cmsCompanyUsers"
        Me.cms_menu.Size = New System.Drawing.Size(157, 70)
        '
        'cmdRestorBets
        '
        Me.cmdRestorBets.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmdRestorBets.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdRestorBets.Image = CType(resources.GetObject("cmdRestorBets.Image"), System.Drawing.Image)
        Me.cmdRestorBets.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdRestorBets.Name = "cmdRestorBets"
        Me.cmdRestorBets.Size = New System.Drawing.Size(156, 30)
        Me.cmdRestorBets.Text = "Restore Bets"
        '
        'ToolStripSeparator68
        '
        Me.ToolStripSeparator68.Name = "ToolStripSeparator68"
        Me.ToolStripSeparator68.Size = New System.Drawing.Size(153, 6)
        '
        'context_refresh_result
        '
        Me.context_refresh_result.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_refresh_result.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_refresh_result.Image = CType(resources.GetObject("context_refresh_result.Image"), System.Drawing.Image)
        Me.context_refresh_result.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_refresh_result.Name = "context_refresh_result"
        Me.context_refresh_result.Size = New System.Drawing.Size(156, 30)
        Me.context_refresh_result.Text = "Refresh"
        '
        'em_result
        '
        Me.em_result.ContextMenuStrip = Me.cms_menu
        Me.em_result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_result.Location = New System.Drawing.Point(0, 0)
        Me.em_result.MainView = Me.grid_result
        Me.em_result.Name = "em_result"
        Me.em_result.Size = New System.Drawing.Size(964, 537)
        Me.em_result.TabIndex = 126
        Me.em_result.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grid_result})
        '
        'grid_result
        '
        Me.grid_result.GridControl = Me.em_result
        Me.grid_result.Name = "grid_result"
        Me.grid_result.OptionsBehavior.Editable = False
        Me.grid_result.OptionsSelection.MultiSelect = True
        Me.grid_result.OptionsView.ColumnAutoWidth = False
        Me.grid_result.OptionsView.RowAutoHeight = True
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.IsSplitterFixed = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 30)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cmdResultLoadReports)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.txtResultDateTo)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.txtResultDateFrom)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.txtResultGame)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.em_result)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(964, 620)
        Me.SplitContainerControl1.SplitterPosition = 73
        Me.SplitContainerControl1.TabIndex = 128
        '
        'cmdResultLoadReports
        '
        Me.cmdResultLoadReports.AutoSize = True
        Me.cmdResultLoadReports.FlatAppearance.BorderSize = 0
        Me.cmdResultLoadReports.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmdResultLoadReports.Location = New System.Drawing.Point(533, 28)
        Me.cmdResultLoadReports.Name = "cmdResultLoadReports"
        Me.cmdResultLoadReports.Size = New System.Drawing.Size(130, 38)
        Me.cmdResultLoadReports.TabIndex = 10115
        Me.cmdResultLoadReports.Text = "Load Reports"
        Me.cmdResultLoadReports.UseVisualStyleBackColor = False
        '
        'txtResultDateTo
        '
        Me.txtResultDateTo.EditValue = New Date(2024, 5, 9, 0, 0, 0, 0)
        Me.txtResultDateTo.EnterMoveNextControl = True
        Me.txtResultDateTo.Location = New System.Drawing.Point(360, 29)
        Me.txtResultDateTo.Name = "txtResultDateTo"
        Me.txtResultDateTo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtResultDateTo.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtResultDateTo.Properties.Appearance.Options.UseFont = True
        Me.txtResultDateTo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtResultDateTo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtResultDateTo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtResultDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtResultDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtResultDateTo.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtResultDateTo.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtResultDateTo.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtResultDateTo.Size = New System.Drawing.Size(170, 36)
        Me.txtResultDateTo.TabIndex = 10111
        '
        'txtResultDateFrom
        '
        Me.txtResultDateFrom.EditValue = New Date(2024, 5, 9, 0, 0, 0, 0)
        Me.txtResultDateFrom.EnterMoveNextControl = True
        Me.txtResultDateFrom.Location = New System.Drawing.Point(186, 29)
        Me.txtResultDateFrom.Name = "txtResultDateFrom"
        Me.txtResultDateFrom.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtResultDateFrom.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtResultDateFrom.Properties.Appearance.Options.UseFont = True
        Me.txtResultDateFrom.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtResultDateFrom.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtResultDateFrom.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtResultDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtResultDateFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtResultDateFrom.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtResultDateFrom.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtResultDateFrom.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtResultDateFrom.Size = New System.Drawing.Size(170, 36)
        Me.txtResultDateFrom.TabIndex = 10110
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(183, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 17)
        Me.Label5.TabIndex = 10114
        Me.Label5.Text = "Select Date From"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(357, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 17)
        Me.Label3.TabIndex = 10113
        Me.Label3.Text = "Select Date To"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 17)
        Me.Label4.TabIndex = 10112
        Me.Label4.Text = "Select Game Type"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtResultGame
        '
        Me.txtResultGame.Location = New System.Drawing.Point(12, 30)
        Me.txtResultGame.Name = "txtResultGame"
        Me.txtResultGame.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResultGame.Properties.Appearance.Options.UseFont = True
        Me.txtResultGame.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtResultGame.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtResultGame.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtResultGame.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtResultGame.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtResultGame.Properties.AutoHeight = False
        Me.txtResultGame.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtResultGame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtResultGame.Properties.DisplayMember = "gamename"
        Me.txtResultGame.Properties.NullText = ""
        Me.txtResultGame.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtResultGame.Properties.PopupSizeable = False
        Me.txtResultGame.Properties.PopupView = Me.grid_result_game
        Me.txtResultGame.Properties.ValueMember = "gameid"
        Me.txtResultGame.Size = New System.Drawing.Size(170, 35)
        Me.txtResultGame.TabIndex = 10109
        '
        'grid_result_game
        '
        Me.grid_result_game.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grid_result_game.Name = "grid_result_game"
        Me.grid_result_game.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_result_game.OptionsView.ShowGroupPanel = False
        '
        'frmErrorPostingResult
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(964, 650)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MinimumSize = New System.Drawing.Size(673, 650)
        Me.Name = "frmErrorPostingResult"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ERROR POSTING RESULT"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms_menu.ResumeLayout(False)
        CType(Me.em_result, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_result, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.txtResultDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResultDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResultDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResultDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResultGame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_result_game, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents cms_menu As ContextMenuStrip
    Friend WithEvents cmdRestorBets As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As ToolStripSeparator
    Friend WithEvents context_refresh_result As ToolStripMenuItem
    Friend WithEvents em_result As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_result As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents txtResultDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtResultDateFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtResultGame As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_result_game As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdResultLoadReports As Button
End Class
