<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDrawSchedule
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
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.gridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.gridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.draw = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cutoffbegin = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cutoffend = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGame = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_game = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_game, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'cmdSave
        '
        Me.cmdSave.AutoSize = True
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.Location = New System.Drawing.Point(238, 344)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Padding = New System.Windows.Forms.Padding(3)
        Me.cmdSave.Size = New System.Drawing.Size(177, 33)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.Text = "Update Changes"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(653, 30)
        '
        'gridControl1
        '
        Me.gridControl1.Location = New System.Drawing.Point(14, 78)
        Me.gridControl1.MainView = Me.gridView1
        Me.gridControl1.Name = "gridControl1"
        Me.gridControl1.Size = New System.Drawing.Size(625, 260)
        Me.gridControl1.TabIndex = 10036
        Me.gridControl1.UseEmbeddedNavigator = True
        Me.gridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridView1})
        '
        'gridView1
        '
        Me.gridView1.Appearance.FooterPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.gridView1.Appearance.FooterPanel.Options.UseFont = True
        Me.gridView1.Appearance.GroupButton.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.gridView1.Appearance.GroupButton.Options.UseFont = True
        Me.gridView1.Appearance.GroupFooter.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.gridView1.Appearance.GroupFooter.Options.UseFont = True
        Me.gridView1.Appearance.GroupPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.gridView1.Appearance.GroupPanel.Options.UseFont = True
        Me.gridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.gridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.gridView1.Appearance.Row.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.gridView1.Appearance.Row.Options.UseFont = True
        Me.gridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.id, Me.draw, Me.cutoffbegin, Me.cutoffend})
        Me.gridView1.GridControl = Me.gridControl1
        Me.gridView1.Name = "gridView1"
        Me.gridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gridView1.OptionsSelection.InvertSelection = True
        Me.gridView1.OptionsView.ShowGroupPanel = False
        Me.gridView1.RowHeight = 25
        '
        'id
        '
        Me.id.AppearanceCell.Options.UseTextOptions = True
        Me.id.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.id.AppearanceHeader.Options.UseTextOptions = True
        Me.id.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.id.Caption = "Sequence"
        Me.id.DisplayFormat.FormatString = "n"
        Me.id.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.id.Name = "id"
        Me.id.Visible = True
        Me.id.VisibleIndex = 0
        '
        'draw
        '
        Me.draw.AppearanceCell.Options.UseTextOptions = True
        Me.draw.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.draw.AppearanceHeader.Options.UseTextOptions = True
        Me.draw.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.draw.Caption = "Draw Schedule"
        Me.draw.Name = "draw"
        Me.draw.Visible = True
        Me.draw.VisibleIndex = 1
        '
        'cutoffbegin
        '
        Me.cutoffbegin.AppearanceCell.Options.UseTextOptions = True
        Me.cutoffbegin.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cutoffbegin.AppearanceHeader.Options.UseTextOptions = True
        Me.cutoffbegin.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cutoffbegin.Caption = "Begin Cutoff"
        Me.cutoffbegin.Name = "cutoffbegin"
        Me.cutoffbegin.Visible = True
        Me.cutoffbegin.VisibleIndex = 2
        '
        'cutoffend
        '
        Me.cutoffend.AppearanceCell.Options.UseTextOptions = True
        Me.cutoffend.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cutoffend.AppearanceHeader.Options.UseTextOptions = True
        Me.cutoffend.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cutoffend.Caption = "End Cutoff"
        Me.cutoffend.Name = "cutoffend"
        Me.cutoffend.Visible = True
        Me.cutoffend.VisibleIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(138, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 17)
        Me.Label1.TabIndex = 10035
        Me.Label1.Text = "Select Game"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGame
        '
        Me.txtGame.Location = New System.Drawing.Point(227, 38)
        Me.txtGame.Name = "txtGame"
        Me.txtGame.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGame.Properties.Appearance.Options.UseFont = True
        Me.txtGame.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtGame.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtGame.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGame.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGame.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtGame.Properties.AutoHeight = False
        Me.txtGame.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtGame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtGame.Properties.DisplayMember = "gamename"
        Me.txtGame.Properties.NullText = ""
        Me.txtGame.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtGame.Properties.PopupSizeable = False
        Me.txtGame.Properties.PopupView = Me.grid_game
        Me.txtGame.Properties.ValueMember = "gameid"
        Me.txtGame.Size = New System.Drawing.Size(214, 36)
        Me.txtGame.TabIndex = 10110
        '
        'grid_game
        '
        Me.grid_game.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grid_game.Name = "grid_game"
        Me.grid_game.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_game.OptionsView.ShowGroupPanel = False
        '
        'frmDrawSchedule
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(653, 385)
        Me.Controls.Add(Me.txtGame)
        Me.Controls.Add(Me.gridControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Glow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Colorful
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDrawSchedule"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DRAW SCHEDULE"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_game, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdSave As Button
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents gridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents draw As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cutoffbegin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cutoffend As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents txtGame As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_game As DevExpress.XtraGrid.Views.Grid.GridView
End Class
