<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrentDraw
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
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtGame = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_game = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDateDraw = New DevExpress.XtraEditors.DateEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSchedule = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_schedule = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.disablebet = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_game, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDateDraw.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDateDraw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSchedule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_schedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.disablebet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RibbonControl1.Size = New System.Drawing.Size(430, 30)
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
        Me.cmdSave.Location = New System.Drawing.Point(148, 189)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Padding = New System.Windows.Forms.Padding(3)
        Me.cmdSave.Size = New System.Drawing.Size(160, 33)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.Text = "Save Information"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'txtGame
        '
        Me.txtGame.Location = New System.Drawing.Point(148, 45)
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
        Me.txtGame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtGame.Properties.DisplayMember = "gamename"
        Me.txtGame.Properties.NullText = ""
        Me.txtGame.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtGame.Properties.PopupSizeable = False
        Me.txtGame.Properties.PopupView = Me.grid_game
        Me.txtGame.Properties.ValueMember = "gameid"
        Me.txtGame.Size = New System.Drawing.Size(214, 36)
        Me.txtGame.TabIndex = 10179
        '
        'grid_game
        '
        Me.grid_game.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        Me.grid_game.Name = "grid_game"
        Me.grid_game.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_game.OptionsView.ShowGroupPanel = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(58, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 17)
        Me.Label1.TabIndex = 10178
        Me.Label1.Text = "Select Game"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDateDraw
        '
        Me.txtDateDraw.EditValue = Nothing
        Me.txtDateDraw.EnterMoveNextControl = True
        Me.txtDateDraw.Location = New System.Drawing.Point(148, 83)
        Me.txtDateDraw.Name = "txtDateDraw"
        Me.txtDateDraw.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtDateDraw.Properties.Appearance.Options.UseFont = True
        Me.txtDateDraw.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtDateDraw.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDateDraw.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtDateDraw.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtDateDraw.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtDateDraw.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDateDraw.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtDateDraw.Properties.ShowNullValuePrompt = DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyAndFocused
        Me.txtDateDraw.Size = New System.Drawing.Size(214, 36)
        Me.txtDateDraw.TabIndex = 10180
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(72, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 17)
        Me.Label2.TabIndex = 10181
        Me.Label2.Text = "Date Draw"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSchedule
        '
        Me.txtSchedule.Location = New System.Drawing.Point(148, 121)
        Me.txtSchedule.Name = "txtSchedule"
        Me.txtSchedule.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSchedule.Properties.Appearance.Options.UseFont = True
        Me.txtSchedule.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtSchedule.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtSchedule.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSchedule.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSchedule.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtSchedule.Properties.AutoHeight = False
        Me.txtSchedule.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtSchedule.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtSchedule.Properties.DisplayMember = "drawname"
        Me.txtSchedule.Properties.NullText = ""
        Me.txtSchedule.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtSchedule.Properties.PopupSizeable = False
        Me.txtSchedule.Properties.PopupView = Me.grid_schedule
        Me.txtSchedule.Properties.ValueMember = "drawname"
        Me.txtSchedule.Size = New System.Drawing.Size(214, 36)
        Me.txtSchedule.TabIndex = 10182
        '
        'grid_schedule
        '
        Me.grid_schedule.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        Me.grid_schedule.Name = "grid_schedule"
        Me.grid_schedule.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_schedule.OptionsView.ShowGroupPanel = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(81, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.TabIndex = 10183
        Me.Label3.Text = "Schedule"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'disablebet
        '
        Me.disablebet.Location = New System.Drawing.Point(148, 163)
        Me.disablebet.MenuManager = Me.RibbonControl1
        Me.disablebet.Name = "disablebet"
        Me.disablebet.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.disablebet.Properties.Appearance.Options.UseFont = True
        Me.disablebet.Properties.AutoWidth = True
        Me.disablebet.Properties.Caption = "Temporary Disable Bet"
        Me.disablebet.Size = New System.Drawing.Size(160, 21)
        Me.disablebet.TabIndex = 10188
        '
        'frmCurrentDraw
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(430, 242)
        Me.Controls.Add(Me.disablebet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSchedule)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDateDraw)
        Me.Controls.Add(Me.txtGame)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.DarkColor
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCurrentDraw"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CURRENT DRAW"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_game, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDateDraw.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDateDraw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSchedule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_schedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.disablebet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtGame As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_game As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label1 As Label
    Friend WithEvents txtDateDraw As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label2 As Label
    Friend WithEvents txtSchedule As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_schedule As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label3 As Label
    Friend WithEvents disablebet As DevExpress.XtraEditors.CheckEdit
End Class
