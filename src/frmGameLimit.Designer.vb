<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGameLimit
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
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.gridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.gridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.combination = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.straight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rumble = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGame = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_game = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtOperator = New DevExpress.XtraEditors.TextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_game, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSave.AutoSize = True
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.Location = New System.Drawing.Point(137, 507)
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
        Me.RibbonControl1.Size = New System.Drawing.Size(450, 30)
        '
        'gridControl1
        '
        Me.gridControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridControl1.Location = New System.Drawing.Point(10, 93)
        Me.gridControl1.MainView = Me.gridView1
        Me.gridControl1.Name = "gridControl1"
        Me.gridControl1.Size = New System.Drawing.Size(431, 410)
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
        Me.gridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.combination, Me.straight, Me.rumble})
        Me.gridView1.GridControl = Me.gridControl1
        Me.gridView1.Name = "gridView1"
        Me.gridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gridView1.OptionsSelection.InvertSelection = True
        Me.gridView1.OptionsView.ShowGroupPanel = False
        Me.gridView1.RowHeight = 25
        '
        'combination
        '
        Me.combination.AppearanceCell.Options.UseTextOptions = True
        Me.combination.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.combination.AppearanceHeader.Options.UseTextOptions = True
        Me.combination.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.combination.Caption = "Combination"
        Me.combination.Name = "combination"
        Me.combination.Visible = True
        Me.combination.VisibleIndex = 0
        '
        'straight
        '
        Me.straight.AppearanceCell.Options.UseTextOptions = True
        Me.straight.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.straight.AppearanceHeader.Options.UseTextOptions = True
        Me.straight.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.straight.Caption = "Straight"
        Me.straight.Name = "straight"
        Me.straight.Visible = True
        Me.straight.VisibleIndex = 1
        '
        'rumble
        '
        Me.rumble.AppearanceCell.Options.UseTextOptions = True
        Me.rumble.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.rumble.AppearanceHeader.Options.UseTextOptions = True
        Me.rumble.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.rumble.Caption = "Rumble"
        Me.rumble.Name = "rumble"
        Me.rumble.Visible = True
        Me.rumble.VisibleIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(304, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 17)
        Me.Label1.TabIndex = 10035
        Me.Label1.Text = "Select Game"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGame
        '
        Me.txtGame.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGame.Location = New System.Drawing.Point(306, 57)
        Me.txtGame.Margin = New System.Windows.Forms.Padding(0)
        Me.txtGame.Name = "txtGame"
        Me.txtGame.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGame.Properties.Appearance.Options.UseFont = True
        Me.txtGame.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtGame.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtGame.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGame.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGame.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtGame.Properties.AutoHeight = False
        Me.txtGame.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtGame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtGame.Properties.DisplayMember = "gamename"
        Me.txtGame.Properties.NullText = ""
        Me.txtGame.Properties.PopupSizeable = False
        Me.txtGame.Properties.PopupView = Me.grid_game
        Me.txtGame.Properties.ValueMember = "gameid"
        Me.txtGame.Size = New System.Drawing.Size(135, 30)
        Me.txtGame.TabIndex = 10110
        '
        'grid_game
        '
        Me.grid_game.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grid_game.Name = "grid_game"
        Me.grid_game.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_game.OptionsView.ShowGroupPanel = False
        '
        'txtOperator
        '
        Me.txtOperator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOperator.EnterMoveNextControl = True
        Me.txtOperator.Location = New System.Drawing.Point(10, 57)
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtOperator.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.txtOperator.Properties.Appearance.Options.UseFont = True
        Me.txtOperator.Properties.Appearance.Options.UseForeColor = True
        Me.txtOperator.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtOperator.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtOperator.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtOperator.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOperator.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOperator.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtOperator.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtOperator.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOperator.Properties.MaxLength = 100
        Me.txtOperator.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtOperator.Properties.ReadOnly = True
        Me.txtOperator.Size = New System.Drawing.Size(292, 30)
        Me.txtOperator.TabIndex = 10112
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(9, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 17)
        Me.Label2.TabIndex = 10113
        Me.Label2.Text = "Operator Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmGameLimit
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(450, 550)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtOperator)
        Me.Controls.Add(Me.txtGame)
        Me.Controls.Add(Me.gridControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MinimumSize = New System.Drawing.Size(450, 550)
        Me.Name = "frmGameLimit"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GAME COMBINATION LIMIT"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_game, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents gridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents combination As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents straight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rumble As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGame As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_game As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtOperator As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
