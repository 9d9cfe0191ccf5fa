<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarangay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarangay))
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtBarangay = New DevExpress.XtraEditors.TextEdit()
        Me.Em = New DevExpress.XtraGrid.GridControl()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.context_edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.context_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.context_refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.Gridview1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtMunicipal = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_municipal = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarangay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms.SuspendLayout()
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMunicipal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_municipal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.RibbonControl1.Size = New System.Drawing.Size(481, 30)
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
        Me.cmdSave.Location = New System.Drawing.Point(386, 35)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 32)
        Me.cmdSave.TabIndex = 10183
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'txtBarangay
        '
        Me.txtBarangay.Location = New System.Drawing.Point(187, 36)
        Me.txtBarangay.Name = "txtBarangay"
        Me.txtBarangay.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtBarangay.Properties.Appearance.Options.UseFont = True
        Me.txtBarangay.Properties.Appearance.Options.UseTextOptions = True
        Me.txtBarangay.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Word
        Me.txtBarangay.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.txtBarangay.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtBarangay.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtBarangay.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtBarangay.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBarangay.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBarangay.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtBarangay.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtBarangay.Properties.MaxLength = 250
        Me.txtBarangay.Properties.NullValuePrompt = "Enter name or barangay"
        Me.txtBarangay.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtBarangay.Size = New System.Drawing.Size(197, 30)
        Me.txtBarangay.TabIndex = 10182
        '
        'Em
        '
        Me.Em.ContextMenuStrip = Me.cms
        Me.Em.Location = New System.Drawing.Point(7, 70)
        Me.Em.MainView = Me.Gridview1
        Me.Em.Name = "Em"
        Me.Em.Size = New System.Drawing.Size(466, 436)
        Me.Em.TabIndex = 10181
        Me.Em.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Gridview1})
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.context_edit, Me.context_delete, Me.ToolStripSeparator57, Me.context_refresh})
        Me.cms.Name = "cmsCompanyUsers"
        Me.cms.Size = New System.Drawing.Size(179, 100)
        '
        'context_edit
        '
        Me.context_edit.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_edit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_edit.Image = CType(resources.GetObject("context_edit.Image"), System.Drawing.Image)
        Me.context_edit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_edit.Name = "context_edit"
        Me.context_edit.Size = New System.Drawing.Size(178, 30)
        Me.context_edit.Text = "Edit Barangay"
        '
        'context_delete
        '
        Me.context_delete.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_delete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_delete.Image = CType(resources.GetObject("context_delete.Image"), System.Drawing.Image)
        Me.context_delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_delete.Name = "context_delete"
        Me.context_delete.Size = New System.Drawing.Size(178, 30)
        Me.context_delete.Text = "Delete Barangay"
        '
        'ToolStripSeparator57
        '
        Me.ToolStripSeparator57.Name = "ToolStripSeparator57"
        Me.ToolStripSeparator57.Size = New System.Drawing.Size(175, 6)
        '
        'context_refresh
        '
        Me.context_refresh.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.context_refresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.context_refresh.Image = CType(resources.GetObject("context_refresh.Image"), System.Drawing.Image)
        Me.context_refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.context_refresh.Name = "context_refresh"
        Me.context_refresh.Size = New System.Drawing.Size(178, 30)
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
        'txtMunicipal
        '
        Me.txtMunicipal.Location = New System.Drawing.Point(7, 36)
        Me.txtMunicipal.Name = "txtMunicipal"
        Me.txtMunicipal.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtMunicipal.Properties.Appearance.Options.UseFont = True
        Me.txtMunicipal.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtMunicipal.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtMunicipal.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMunicipal.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMunicipal.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtMunicipal.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtMunicipal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtMunicipal.Properties.DisplayMember = "municipal"
        Me.txtMunicipal.Properties.NullText = ""
        Me.txtMunicipal.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtMunicipal.Properties.PopupSizeable = False
        Me.txtMunicipal.Properties.PopupView = Me.grid_municipal
        Me.txtMunicipal.Properties.ValueMember = "muncode"
        Me.txtMunicipal.Size = New System.Drawing.Size(177, 30)
        Me.txtMunicipal.TabIndex = 10186
        '
        'grid_municipal
        '
        Me.grid_municipal.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grid_municipal.Name = "grid_municipal"
        Me.grid_municipal.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_municipal.OptionsView.ShowGroupPanel = False
        '
        'frmBarangay
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(481, 515)
        Me.Controls.Add(Me.txtMunicipal)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtBarangay)
        Me.Controls.Add(Me.Em)
        Me.Controls.Add(Me.RibbonControl1)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBarangay"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BARANGAY"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarangay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms.ResumeLayout(False)
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMunicipal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_municipal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdSave As Button
    Friend WithEvents txtBarangay As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Em As DevExpress.XtraGrid.GridControl
    Friend WithEvents Gridview1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cms As ContextMenuStrip
    Friend WithEvents context_edit As ToolStripMenuItem
    Friend WithEvents context_delete As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator57 As ToolStripSeparator
    Friend WithEvents context_refresh As ToolStripMenuItem
    Friend WithEvents txtMunicipal As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_municipal As DevExpress.XtraGrid.Views.Grid.GridView
End Class
