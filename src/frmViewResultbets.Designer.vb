<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewResultbets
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewResultbets))
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.cms_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.Em = New DevExpress.XtraGrid.GridControl()
        Me.Gridview1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.sub_close_window = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdReportRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdReportPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdReportExport = New System.Windows.Forms.ToolStripButton()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms_menu.SuspendLayout()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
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
        Me.RibbonControl1.Size = New System.Drawing.Size(964, 30)
        '
        'cms_menu
        '
        Me.cms_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_refresh})
        Me.cms_menu.Name = "cmsCompanyUsers"
        Me.cms_menu.Size = New System.Drawing.Size(128, 34)
        '
        'context_refresh
        '
        Me.context_refresh.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_refresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_refresh.Image = CType(resources.GetObject("context_refresh.Image"), System.Drawing.Image)
        Me.context_refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_refresh.Name = "context_refresh"
        Me.context_refresh.Size = New System.Drawing.Size(127, 30)
        Me.context_refresh.Text = "Refresh"
        '
        'Em
        '
        Me.Em.ContextMenuStrip = Me.cms_menu
        Me.Em.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Em.Location = New System.Drawing.Point(0, 71)
        Me.Em.MainView = Me.Gridview1
        Me.Em.Name = "Em"
        Me.Em.Size = New System.Drawing.Size(964, 579)
        Me.Em.TabIndex = 126
        Me.Em.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Gridview1})
        '
        'Gridview1
        '
        Me.Gridview1.GridControl = Me.Em
        Me.Gridview1.Name = "Gridview1"
        Me.Gridview1.OptionsBehavior.Editable = False
        Me.Gridview1.OptionsSelection.MultiSelect = True
        Me.Gridview1.OptionsView.ColumnAutoWidth = False
        Me.Gridview1.OptionsView.RowAutoHeight = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(18, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_close_window, Me.ToolStripSeparator1, Me.cmdReportRefresh, Me.ToolStripSeparator31, Me.cmdReportPrint, Me.ToolStripSeparator33, Me.cmdReportExport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 30)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(964, 41)
        Me.ToolStrip1.TabIndex = 10118
        Me.ToolStrip1.Text = "ToolStrip3"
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
        'cmdReportRefresh
        '
        Me.cmdReportRefresh.BackColor = System.Drawing.Color.Transparent
        Me.cmdReportRefresh.ForeColor = System.Drawing.Color.White
        Me.cmdReportRefresh.Image = CType(resources.GetObject("cmdReportRefresh.Image"), System.Drawing.Image)
        Me.cmdReportRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdReportRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReportRefresh.Name = "cmdReportRefresh"
        Me.cmdReportRefresh.Size = New System.Drawing.Size(74, 32)
        Me.cmdReportRefresh.Text = "Refresh"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(6, 35)
        '
        'cmdReportPrint
        '
        Me.cmdReportPrint.BackColor = System.Drawing.Color.Transparent
        Me.cmdReportPrint.ForeColor = System.Drawing.Color.White
        Me.cmdReportPrint.Image = CType(resources.GetObject("cmdReportPrint.Image"), System.Drawing.Image)
        Me.cmdReportPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdReportPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReportPrint.Name = "cmdReportPrint"
        Me.cmdReportPrint.Size = New System.Drawing.Size(98, 32)
        Me.cmdReportPrint.Text = "Print Report"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(6, 35)
        '
        'cmdReportExport
        '
        Me.cmdReportExport.BackColor = System.Drawing.Color.Transparent
        Me.cmdReportExport.ForeColor = System.Drawing.Color.White
        Me.cmdReportExport.Image = CType(resources.GetObject("cmdReportExport.Image"), System.Drawing.Image)
        Me.cmdReportExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdReportExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReportExport.Name = "cmdReportExport"
        Me.cmdReportExport.Size = New System.Drawing.Size(113, 32)
        Me.cmdReportExport.Text = "Export to Excel"
        '
        'frmViewResultbets
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(964, 650)
        Me.Controls.Add(Me.Em)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MinimumSize = New System.Drawing.Size(673, 650)
        Me.Name = "frmViewResultbets"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VIEW RESULT BETS"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms_menu.ResumeLayout(False)
        CType(Me.Em, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents cms_menu As ContextMenuStrip
    Friend WithEvents context_refresh As ToolStripMenuItem
    Friend WithEvents Em As DevExpress.XtraGrid.GridControl
    Friend WithEvents Gridview1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents cmdReportRefresh As ToolStripButton
    Friend WithEvents ToolStripSeparator31 As ToolStripSeparator
    Friend WithEvents cmdReportPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator33 As ToolStripSeparator
    Friend WithEvents cmdReportExport As ToolStripButton
    Friend WithEvents sub_close_window As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
End Class
