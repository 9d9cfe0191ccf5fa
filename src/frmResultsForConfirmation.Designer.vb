<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmResultsForConfirmation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResultsForConfirmation))
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.cms_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_confirm_result = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_decline_result = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator68 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_refresh_result = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.sub_close_window = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_refresh_result = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_print_result = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_export_result = New System.Windows.Forms.ToolStripButton()
        Me.em_result = New DevExpress.XtraGrid.GridControl()
        Me.grid_result = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms_menu.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.em_result, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_result, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cms_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_confirm_result, Me.context_decline_result, Me.ToolStripSeparator68, Me.context_refresh_result})
        Me.cms_menu.Name = "cmsCompanyUsers"
        Me.cms_menu.Size = New System.Drawing.Size(169, 100)
        '
        'context_confirm_result
        '
        Me.context_confirm_result.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_confirm_result.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_confirm_result.Image = CType(resources.GetObject("context_confirm_result.Image"), System.Drawing.Image)
        Me.context_confirm_result.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_confirm_result.Name = "context_confirm_result"
        Me.context_confirm_result.Size = New System.Drawing.Size(168, 30)
        Me.context_confirm_result.Text = "Confirm Result"
        '
        'context_decline_result
        '
        Me.context_decline_result.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_decline_result.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_decline_result.Image = CType(resources.GetObject("context_decline_result.Image"), System.Drawing.Image)
        Me.context_decline_result.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_decline_result.Name = "context_decline_result"
        Me.context_decline_result.Size = New System.Drawing.Size(168, 30)
        Me.context_decline_result.Text = "Decline Result"
        '
        'ToolStripSeparator68
        '
        Me.ToolStripSeparator68.Name = "ToolStripSeparator68"
        Me.ToolStripSeparator68.Size = New System.Drawing.Size(165, 6)
        '
        'context_refresh_result
        '
        Me.context_refresh_result.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_refresh_result.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_refresh_result.Image = CType(resources.GetObject("context_refresh_result.Image"), System.Drawing.Image)
        Me.context_refresh_result.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_refresh_result.Name = "context_refresh_result"
        Me.context_refresh_result.Size = New System.Drawing.Size(168, 30)
        Me.context_refresh_result.Text = "Refresh"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(18, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_close_window, Me.ToolStripSeparator1, Me.sub_refresh_result, Me.ToolStripSeparator32, Me.sub_print_result, Me.ToolStripSeparator17, Me.sub_export_result})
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
        'sub_refresh_result
        '
        Me.sub_refresh_result.BackColor = System.Drawing.Color.Transparent
        Me.sub_refresh_result.ForeColor = System.Drawing.Color.White
        Me.sub_refresh_result.Image = CType(resources.GetObject("sub_refresh_result.Image"), System.Drawing.Image)
        Me.sub_refresh_result.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sub_refresh_result.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sub_refresh_result.Name = "sub_refresh_result"
        Me.sub_refresh_result.Size = New System.Drawing.Size(74, 32)
        Me.sub_refresh_result.Text = "Refresh"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 35)
        '
        'sub_print_result
        '
        Me.sub_print_result.BackColor = System.Drawing.Color.Transparent
        Me.sub_print_result.ForeColor = System.Drawing.Color.White
        Me.sub_print_result.Image = CType(resources.GetObject("sub_print_result.Image"), System.Drawing.Image)
        Me.sub_print_result.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sub_print_result.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sub_print_result.Name = "sub_print_result"
        Me.sub_print_result.Size = New System.Drawing.Size(98, 32)
        Me.sub_print_result.Text = "Print Report"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 35)
        '
        'sub_export_result
        '
        Me.sub_export_result.BackColor = System.Drawing.Color.Transparent
        Me.sub_export_result.ForeColor = System.Drawing.Color.White
        Me.sub_export_result.Image = CType(resources.GetObject("sub_export_result.Image"), System.Drawing.Image)
        Me.sub_export_result.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sub_export_result.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sub_export_result.Name = "sub_export_result"
        Me.sub_export_result.Size = New System.Drawing.Size(113, 32)
        Me.sub_export_result.Text = "Export to Excel"
        '
        'em_result
        '
        Me.em_result.ContextMenuStrip = Me.cms_menu
        Me.em_result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.em_result.Location = New System.Drawing.Point(0, 71)
        Me.em_result.MainView = Me.grid_result
        Me.em_result.Name = "em_result"
        Me.em_result.Size = New System.Drawing.Size(799, 372)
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
        'frmResultsForConfirmation
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(799, 443)
        Me.Controls.Add(Me.em_result)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResultsForConfirmation"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RESULT FOR CONFIRMATION"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms_menu.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.em_result, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_result, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents cms_menu As ContextMenuStrip
    Friend WithEvents context_confirm_result As ToolStripMenuItem
    Friend WithEvents context_decline_result As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As ToolStripSeparator
    Friend WithEvents context_refresh_result As ToolStripMenuItem
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents sub_refresh_result As ToolStripButton
    Friend WithEvents sub_close_window As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents em_result As DevExpress.XtraGrid.GridControl
    Friend WithEvents grid_result As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStripSeparator32 As ToolStripSeparator
    Friend WithEvents sub_print_result As ToolStripButton
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents sub_export_result As ToolStripButton
End Class
