<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConfirmResult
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
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCombi3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtCombi2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtCombi1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGameName = New DevExpress.XtraEditors.TextEdit()
        Me.txtDrawSched = New DevExpress.XtraEditors.TextEdit()
        Me.txtDateDraw = New DevExpress.XtraEditors.TextEdit()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtConfirm = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtCombi3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCombi2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCombi1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGameName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDrawSched.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDateDraw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConfirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(361, 30)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtCombi3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCombi2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCombi1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(22, 190)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(308, 61)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'txtCombi3
        '
        Me.txtCombi3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCombi3.Enabled = False
        Me.txtCombi3.EnterMoveNextControl = True
        Me.txtCombi3.Location = New System.Drawing.Point(208, 4)
        Me.txtCombi3.Name = "txtCombi3"
        Me.txtCombi3.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCombi3.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCombi3.Properties.Appearance.Options.UseFont = True
        Me.txtCombi3.Properties.Appearance.Options.UseForeColor = True
        Me.txtCombi3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCombi3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCombi3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtCombi3.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtCombi3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtCombi3.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi3.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCombi3.Properties.AutoHeight = False
        Me.txtCombi3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtCombi3.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCombi3.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtCombi3.Size = New System.Drawing.Size(96, 53)
        Me.txtCombi3.TabIndex = 10023
        '
        'txtCombi2
        '
        Me.txtCombi2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCombi2.Enabled = False
        Me.txtCombi2.EnterMoveNextControl = True
        Me.txtCombi2.Location = New System.Drawing.Point(106, 4)
        Me.txtCombi2.Name = "txtCombi2"
        Me.txtCombi2.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCombi2.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCombi2.Properties.Appearance.Options.UseFont = True
        Me.txtCombi2.Properties.Appearance.Options.UseForeColor = True
        Me.txtCombi2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCombi2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCombi2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtCombi2.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtCombi2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtCombi2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi2.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCombi2.Properties.AutoHeight = False
        Me.txtCombi2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtCombi2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCombi2.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtCombi2.Size = New System.Drawing.Size(95, 53)
        Me.txtCombi2.TabIndex = 10022
        '
        'txtCombi1
        '
        Me.txtCombi1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCombi1.Enabled = False
        Me.txtCombi1.EnterMoveNextControl = True
        Me.txtCombi1.Location = New System.Drawing.Point(4, 4)
        Me.txtCombi1.Name = "txtCombi1"
        Me.txtCombi1.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCombi1.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCombi1.Properties.Appearance.Options.UseFont = True
        Me.txtCombi1.Properties.Appearance.Options.UseForeColor = True
        Me.txtCombi1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCombi1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCombi1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtCombi1.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtCombi1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtCombi1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi1.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCombi1.Properties.AutoHeight = False
        Me.txtCombi1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtCombi1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCombi1.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtCombi1.Size = New System.Drawing.Size(95, 53)
        Me.txtCombi1.TabIndex = 10021
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(22, 144)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(308, 40)
        Me.LabelControl1.TabIndex = 10182
        Me.LabelControl1.Text = "Please review your result before you submit for confirmation to avoid any inconve" & _
    "nience"
        '
        'txtGameName
        '
        Me.txtGameName.Enabled = False
        Me.txtGameName.EnterMoveNextControl = True
        Me.txtGameName.Location = New System.Drawing.Point(125, 51)
        Me.txtGameName.Name = "txtGameName"
        Me.txtGameName.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtGameName.Properties.Appearance.Options.UseFont = True
        Me.txtGameName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtGameName.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtGameName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtGameName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtGameName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtGameName.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGameName.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGameName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtGameName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtGameName.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtGameName.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtGameName.Size = New System.Drawing.Size(189, 28)
        Me.txtGameName.TabIndex = 10184
        '
        'txtDrawSched
        '
        Me.txtDrawSched.Enabled = False
        Me.txtDrawSched.EnterMoveNextControl = True
        Me.txtDrawSched.Location = New System.Drawing.Point(125, 111)
        Me.txtDrawSched.Name = "txtDrawSched"
        Me.txtDrawSched.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtDrawSched.Properties.Appearance.Options.UseFont = True
        Me.txtDrawSched.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtDrawSched.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtDrawSched.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDrawSched.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtDrawSched.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtDrawSched.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDrawSched.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDrawSched.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDrawSched.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtDrawSched.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtDrawSched.Size = New System.Drawing.Size(189, 28)
        Me.txtDrawSched.TabIndex = 10186
        '
        'txtDateDraw
        '
        Me.txtDateDraw.Enabled = False
        Me.txtDateDraw.EnterMoveNextControl = True
        Me.txtDateDraw.Location = New System.Drawing.Point(125, 81)
        Me.txtDateDraw.Name = "txtDateDraw"
        Me.txtDateDraw.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtDateDraw.Properties.Appearance.Options.UseFont = True
        Me.txtDateDraw.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtDateDraw.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtDateDraw.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDateDraw.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtDateDraw.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtDateDraw.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDateDraw.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDateDraw.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDateDraw.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtDateDraw.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtDateDraw.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtDateDraw.Size = New System.Drawing.Size(189, 28)
        Me.txtDateDraw.TabIndex = 10185
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(38, 56)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(81, 17)
        Me.Label48.TabIndex = 10188
        Me.Label48.Text = "Game Name"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.TabIndex = 10189
        Me.Label1.Text = "Date Draw"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(42, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 17)
        Me.Label2.TabIndex = 10190
        Me.Label2.Text = "Draw Sched"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtConfirm
        '
        Me.txtConfirm.EnterMoveNextControl = True
        Me.txtConfirm.Location = New System.Drawing.Point(82, 284)
        Me.txtConfirm.Name = "txtConfirm"
        Me.txtConfirm.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtConfirm.Properties.Appearance.Options.UseFont = True
        Me.txtConfirm.Properties.Appearance.Options.UseTextOptions = True
        Me.txtConfirm.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtConfirm.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtConfirm.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtConfirm.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtConfirm.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtConfirm.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtConfirm.Size = New System.Drawing.Size(189, 36)
        Me.txtConfirm.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(110, 262)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 17)
        Me.Label3.TabIndex = 10191
        Me.Label3.Text = "Security Verification"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdConfirm
        '
        Me.cmdConfirm.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfirm.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.cmdConfirm.Appearance.Options.UseFont = True
        Me.cmdConfirm.Enabled = False
        Me.cmdConfirm.Location = New System.Drawing.Point(100, 325)
        Me.cmdConfirm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Size = New System.Drawing.Size(152, 33)
        Me.cmdConfirm.TabIndex = 10193
        Me.cmdConfirm.Text = "Post Result"
        '
        'frmConfirmResult
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(361, 372)
        Me.Controls.Add(Me.cmdConfirm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.txtGameName)
        Me.Controls.Add(Me.txtConfirm)
        Me.Controls.Add(Me.txtDrawSched)
        Me.Controls.Add(Me.txtDateDraw)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfirmResult"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONFIRM RESULT"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.txtCombi3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCombi2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCombi1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGameName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDrawSched.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDateDraw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConfirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents txtCombi3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCombi2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCombi1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtGameName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDrawSched As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDateDraw As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label48 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtConfirm As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdConfirm As DevExpress.XtraEditors.SimpleButton
End Class
