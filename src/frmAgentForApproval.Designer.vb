<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAgentForApproval
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgentForApproval))
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.cms_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_approve_agent = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_decline_agent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator68 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.sub_close_window = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_export = New System.Windows.Forms.ToolStripButton()
        Me.em = New DevExpress.XtraGrid.GridControl()
        Me.gridview1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms_menu.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.em, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(799, 30)
        '
        'cms_menu
        '
        Me.cms_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_approve_agent, Me.context_decline_agent, Me.ToolStripSeparator68, Me.context_refresh})
        Me.cms_menu.Name = "cmsCompanyUsers"
        Me.cms_menu.Size = New System.Drawing.Size(184, 100)
        '
        'context_approve_agent
        '
        Me.context_approve_agent.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_approve_agent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_approve_agent.Image = CType(resources.GetObject("context_approve_agent.Image"), System.Drawing.Image)
        Me.context_approve_agent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_approve_agent.Name = "context_approve_agent"
        Me.context_approve_agent.Size = New System.Drawing.Size(183, 30)
        Me.context_approve_agent.Text = "Confirm Approve"
        '
        'context_decline_agent
        '
        Me.context_decline_agent.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_decline_agent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_decline_agent.Image = CType(resources.GetObject("context_decline_agent.Image"), System.Drawing.Image)
        Me.context_decline_agent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_decline_agent.Name = "context_decline_agent"
        Me.context_decline_agent.Size = New System.Drawing.Size(183, 30)
        Me.context_decline_agent.Text = "Decline Account"
        '
        'ToolStripSeparator68
        '
        Me.ToolStripSeparator68.Name = "ToolStripSeparator68"
        Me.ToolStripSeparator68.Size = New System.Drawing.Size(180, 6)
        '
        'context_refresh
        '
        Me.context_refresh.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_refresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_refresh.Image = CType(resources.GetObject("context_refresh.Image"), System.Drawing.Image)
        Me.context_refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_refresh.Name = "context_refresh"
        Me.context_refresh.Size = New System.Drawing.Size(183, 30)
        Me.context_refresh.Text = "Refresh"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(18, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_close_window, Me.ToolStripSeparator1, Me.sub_refresh, Me.ToolStripSeparator32, Me.sub_print, Me.ToolStripSeparator17, Me.sub_export})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 30)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Padding = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(799, 41)
        Me.ToolStrip3.TabIndex = 123
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'sub_close_window
        '
        Me.sub_close_window.BackColor = System.Drawing.Color.Transparent
        Me.sub_close_window.ForeColor = System.Drawing.Color.White
        Me.sub_close_window.Image = CType(resources.GetObject("sub_close_window.Image"), System.Drawing.Image)
        Me.sub_close_window.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sub_close_window.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sub_close_window.Name = "sub_close_window"
        Me.sub_close_window.Size = New System.Drawing.Size(111, 32)
        Me.sub_close_window.Text = "Close Window"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'sub_refresh
        '
        Me.sub_refresh.BackColor = System.Drawing.Color.Transparent
        Me.sub_refresh.ForeColor = System.Drawing.Color.White
        Me.sub_refresh.Image = CType(resources.GetObject("sub_refresh.Image"), System.Drawing.Image)
        Me.sub_refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sub_refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sub_refresh.Name = "sub_refresh"
        Me.sub_refresh.Size = New System.Drawing.Size(74, 32)
        Me.sub_refresh.Text = "Refresh"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 35)
        '
        'sub_print
        '
        Me.sub_print.BackColor = System.Drawing.Color.Transparent
        Me.sub_print.ForeColor = System.Drawing.Color.White
        Me.sub_print.Image = CType(resources.GetObject("sub_print.Image"), System.Drawing.Image)
        Me.sub_print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sub_print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sub_print.Name = "sub_print"
        Me.sub_print.Size = New System.Drawing.Size(98, 32)
        Me.sub_print.Text = "Print Report"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 35)
        '
        'sub_export
        '
        Me.sub_export.BackColor = System.Drawing.Color.Transparent
        Me.sub_export.ForeColor = System.Drawing.Color.White
        Me.sub_export.Image = CType(resources.GetObject("sub_export.Image"), System.Drawing.Image)
        Me.sub_export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sub_export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sub_export.Name = "sub_export"
        Me.sub_export.Size = New System.Drawing.Size(113, 32)
        Me.sub_export.Text = "Export to Excel"
        '
        'em
        '
        Me.em.ContextMenuStrip = Me.cms_menu
        Me.em.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em.Location = New System.Drawing.Point(0, 71)
        Me.em.MainView = Me.gridview1
        Me.em.Name = "em"
        Me.em.Size = New System.Drawing.Size(799, 372)
        Me.em.TabIndex = 126
        Me.em.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridview1})
        '
        'gridview1
        '
        Me.gridview1.GridControl = Me.em
        Me.gridview1.Name = "gridview1"
        Me.gridview1.OptionsBehavior.Editable = False
        Me.gridview1.OptionsSelection.MultiSelect = True
        Me.gridview1.OptionsView.ColumnAutoWidth = False
        Me.gridview1.OptionsView.RowAutoHeight = True
        '
        'frmAgentForApproval
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(799, 443)
        Me.Controls.Add(Me.em)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.Name = "frmAgentForApproval"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AGENT ACCOUNT FOR APPROVAL"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms_menu.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.em, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridview1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents cms_menu As ContextMenuStrip
    Friend WithEvents context_approve_agent As ToolStripMenuItem
    Friend WithEvents context_decline_agent As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As ToolStripSeparator
    Friend WithEvents context_refresh As ToolStripMenuItem
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents sub_refresh As ToolStripButton
    Friend WithEvents sub_close_window As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents em As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridview1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStripSeparator32 As ToolStripSeparator
    Friend WithEvents sub_print As ToolStripButton
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents sub_export As ToolStripButton
End Class
