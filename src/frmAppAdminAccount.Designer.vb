<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAppAdminAccount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAppAdminAccount))
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.cms_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdResetPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdEditAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDeleteAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator68 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.sub_close_window = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.sub_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAddNew = New System.Windows.Forms.ToolStripButton()
        Me.Em = New DevExpress.XtraGrid.GridControl()
        Me.gridview1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms_menu.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cms_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdResetPassword, Me.ToolStripSeparator2, Me.cmdEditAccount, Me.cmdDeleteAccount, Me.ToolStripSeparator68, Me.cmdRefresh})
        Me.cms_menu.Name = "cmsCompanyUsers"
        Me.cms_menu.Size = New System.Drawing.Size(176, 136)
        '
        'cmdResetPassword
        '
        Me.cmdResetPassword.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmdResetPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdResetPassword.Image = CType(resources.GetObject("cmdResetPassword.Image"), System.Drawing.Image)
        Me.cmdResetPassword.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdResetPassword.Name = "cmdResetPassword"
        Me.cmdResetPassword.Size = New System.Drawing.Size(175, 30)
        Me.cmdResetPassword.Text = "Reset Password"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'cmdEditAccount
        '
        Me.cmdEditAccount.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmdEditAccount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdEditAccount.Image = CType(resources.GetObject("cmdEditAccount.Image"), System.Drawing.Image)
        Me.cmdEditAccount.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEditAccount.Name = "cmdEditAccount"
        Me.cmdEditAccount.Size = New System.Drawing.Size(175, 30)
        Me.cmdEditAccount.Text = "Edit Account"
        '
        'cmdDeleteAccount
        '
        Me.cmdDeleteAccount.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmdDeleteAccount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdDeleteAccount.Image = CType(resources.GetObject("cmdDeleteAccount.Image"), System.Drawing.Image)
        Me.cmdDeleteAccount.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDeleteAccount.Name = "cmdDeleteAccount"
        Me.cmdDeleteAccount.Size = New System.Drawing.Size(175, 30)
        Me.cmdDeleteAccount.Text = "Delete Account"
        '
        'ToolStripSeparator68
        '
        Me.ToolStripSeparator68.Name = "ToolStripSeparator68"
        Me.ToolStripSeparator68.Size = New System.Drawing.Size(172, 6)
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmdRefresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(175, 30)
        Me.cmdRefresh.Text = "Refresh"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(18, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_close_window, Me.ToolStripSeparator1, Me.sub_refresh, Me.ToolStripSeparator32, Me.cmdAddNew})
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
        'cmdAddNew
        '
        Me.cmdAddNew.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddNew.ForeColor = System.Drawing.Color.White
        Me.cmdAddNew.Image = CType(resources.GetObject("cmdAddNew.Image"), System.Drawing.Image)
        Me.cmdAddNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAddNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.Size = New System.Drawing.Size(123, 32)
        Me.cmdAddNew.Text = "Add New Admin"
        '
        'Em
        '
        Me.Em.ContextMenuStrip = Me.cms_menu
        Me.Em.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Em.Location = New System.Drawing.Point(0, 71)
        Me.Em.MainView = Me.gridview1
        Me.Em.Name = "Em"
        Me.Em.Size = New System.Drawing.Size(799, 372)
        Me.Em.TabIndex = 126
        Me.Em.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridview1})
        '
        'gridview1
        '
        Me.gridview1.GridControl = Me.Em
        Me.gridview1.Name = "gridview1"
        Me.gridview1.OptionsBehavior.Editable = False
        Me.gridview1.OptionsSelection.MultiSelect = True
        Me.gridview1.OptionsView.ColumnAutoWidth = False
        Me.gridview1.OptionsView.RowAutoHeight = True
        '
        'frmAppAdminAccount
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(799, 443)
        Me.Controls.Add(Me.Em)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAppAdminAccount"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "APP ADMIN ACCOUNT"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms_menu.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridview1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents cms_menu As ContextMenuStrip
    Friend WithEvents cmdEditAccount As ToolStripMenuItem
    Friend WithEvents cmdDeleteAccount As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As ToolStripSeparator
    Friend WithEvents cmdRefresh As ToolStripMenuItem
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents sub_refresh As ToolStripButton
    Friend WithEvents sub_close_window As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Em As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridview1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStripSeparator32 As ToolStripSeparator
    Friend WithEvents cmdAddNew As ToolStripButton
    Friend WithEvents cmdResetPassword As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
End Class
