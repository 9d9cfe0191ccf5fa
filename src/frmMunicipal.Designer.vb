<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMunicipal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMunicipal))
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtMunicipal = New DevExpress.XtraEditors.TextEdit()
        Me.Em = New DevExpress.XtraGrid.GridControl()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.Gridview1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMunicipal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms.SuspendLayout()
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(423, 30)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'cmdSave
        '
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(324, 35)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 32)
        Me.cmdSave.TabIndex = 10183
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'txtMunicipal
        '
        Me.txtMunicipal.Location = New System.Drawing.Point(9, 36)
        Me.txtMunicipal.Name = "txtMunicipal"
        Me.txtMunicipal.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtMunicipal.Properties.Appearance.Options.UseFont = True
        Me.txtMunicipal.Properties.Appearance.Options.UseTextOptions = True
        Me.txtMunicipal.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Word
        Me.txtMunicipal.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.txtMunicipal.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtMunicipal.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtMunicipal.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtMunicipal.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMunicipal.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMunicipal.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtMunicipal.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtMunicipal.Properties.MaxLength = 250
        Me.txtMunicipal.Properties.NullValuePrompt = "Enter municipal name"
        Me.txtMunicipal.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtMunicipal.Size = New System.Drawing.Size(311, 30)
        Me.txtMunicipal.TabIndex = 10182
        '
        'Em
        '
        Me.Em.ContextMenuStrip = Me.cms
        Me.Em.Location = New System.Drawing.Point(9, 70)
        Me.Em.MainView = Me.Gridview1
        Me.Em.Name = "Em"
        Me.Em.Size = New System.Drawing.Size(402, 436)
        Me.Em.TabIndex = 10181
        Me.Em.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Gridview1})
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_edit, Me.context_delete, Me.ToolStripSeparator57, Me.context_refresh})
        Me.cms.Name = "cmsCompanyUsers"
        Me.cms.Size = New System.Drawing.Size(181, 100)
        '
        'context_edit
        '
        Me.context_edit.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_edit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_edit.Image = CType(resources.GetObject("context_edit.Image"), System.Drawing.Image)
        Me.context_edit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_edit.Name = "context_edit"
        Me.context_edit.Size = New System.Drawing.Size(180, 30)
        Me.context_edit.Text = "Edit Municipal"
        '
        'context_delete
        '
        Me.context_delete.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_delete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_delete.Image = CType(resources.GetObject("context_delete.Image"), System.Drawing.Image)
        Me.context_delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_delete.Name = "context_delete"
        Me.context_delete.Size = New System.Drawing.Size(180, 30)
        Me.context_delete.Text = "Delete Municipal"
        '
        'ToolStripSeparator57
        '
        Me.ToolStripSeparator57.Name = "ToolStripSeparator57"
        Me.ToolStripSeparator57.Size = New System.Drawing.Size(177, 6)
        '
        'context_refresh
        '
        Me.context_refresh.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_refresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_refresh.Image = CType(resources.GetObject("context_refresh.Image"), System.Drawing.Image)
        Me.context_refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_refresh.Name = "context_refresh"
        Me.context_refresh.Size = New System.Drawing.Size(180, 30)
        Me.context_refresh.Text = "Refresh"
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
        'frmMunicipal
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(423, 517)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtMunicipal)
        Me.Controls.Add(Me.Em)
        Me.Controls.Add(Me.RibbonControl1)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMunicipal"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MUNICIPAL"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMunicipal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms.ResumeLayout(False)
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdSave As Button
    Friend WithEvents txtMunicipal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Em As DevExpress.XtraGrid.GridControl
    Friend WithEvents Gridview1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cms As ContextMenuStrip
    Friend WithEvents context_edit As ToolStripMenuItem
    Friend WithEvents context_delete As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator57 As ToolStripSeparator
    Friend WithEvents context_refresh As ToolStripMenuItem
End Class
