<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostResult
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
        Me.cmdConfirm = New System.Windows.Forms.Button()
        Me.img = New DevExpress.XtraEditors.PictureEdit()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCombi3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtCombi2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtCombi1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDateDraw = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtCombi3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCombi2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCombi1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDateDraw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'cmdConfirm
        '
        Me.cmdConfirm.AutoSize = True
        Me.cmdConfirm.FlatAppearance.BorderSize = 0
        Me.cmdConfirm.Location = New System.Drawing.Point(115, 346)
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Padding = New System.Windows.Forms.Padding(3)
        Me.cmdConfirm.Size = New System.Drawing.Size(135, 33)
        Me.cmdConfirm.TabIndex = 10
        Me.cmdConfirm.Text = "Post Result"
        Me.cmdConfirm.UseVisualStyleBackColor = True
        '
        'img
        '
        Me.img.Location = New System.Drawing.Point(106, 45)
        Me.img.MenuManager = Me.RibbonControl1
        Me.img.Name = "img"
        Me.img.Properties.ReadOnly = True
        Me.img.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.img.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.img.Size = New System.Drawing.Size(152, 144)
        Me.img.TabIndex = 10173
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(28, 236)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(308, 61)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'txtCombi3
        '
        Me.txtCombi3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCombi3.EnterMoveNextControl = True
        Me.txtCombi3.Location = New System.Drawing.Point(208, 4)
        Me.txtCombi3.Name = "txtCombi3"
        Me.txtCombi3.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCombi3.Properties.Appearance.Options.UseFont = True
        Me.txtCombi3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCombi3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCombi3.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi3.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCombi3.Properties.AutoHeight = False
        Me.txtCombi3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtCombi3.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCombi3.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtCombi3.Size = New System.Drawing.Size(96, 53)
        Me.txtCombi3.TabIndex = 10023
        '
        'txtCombi2
        '
        Me.txtCombi2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCombi2.EnterMoveNextControl = True
        Me.txtCombi2.Location = New System.Drawing.Point(106, 4)
        Me.txtCombi2.Name = "txtCombi2"
        Me.txtCombi2.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCombi2.Properties.Appearance.Options.UseFont = True
        Me.txtCombi2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCombi2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCombi2.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi2.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCombi2.Properties.AutoHeight = False
        Me.txtCombi2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtCombi2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCombi2.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtCombi2.Size = New System.Drawing.Size(95, 53)
        Me.txtCombi2.TabIndex = 10022
        '
        'txtCombi1
        '
        Me.txtCombi1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCombi1.EnterMoveNextControl = True
        Me.txtCombi1.Location = New System.Drawing.Point(4, 4)
        Me.txtCombi1.Name = "txtCombi1"
        Me.txtCombi1.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCombi1.Properties.Appearance.Options.UseFont = True
        Me.txtCombi1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCombi1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCombi1.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi1.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCombi1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCombi1.Properties.AutoHeight = False
        Me.txtCombi1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtCombi1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCombi1.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtCombi1.Size = New System.Drawing.Size(95, 53)
        Me.txtCombi1.TabIndex = 10021
        '
        'txtDateDraw
        '
        Me.txtDateDraw.Enabled = False
        Me.txtDateDraw.EnterMoveNextControl = True
        Me.txtDateDraw.Location = New System.Drawing.Point(31, 194)
        Me.txtDateDraw.Name = "txtDateDraw"
        Me.txtDateDraw.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtDateDraw.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateDraw.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtDateDraw.Properties.Appearance.Options.UseBackColor = True
        Me.txtDateDraw.Properties.Appearance.Options.UseFont = True
        Me.txtDateDraw.Properties.Appearance.Options.UseForeColor = True
        Me.txtDateDraw.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDateDraw.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtDateDraw.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDateDraw.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDateDraw.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtDateDraw.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDateDraw.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDateDraw.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDateDraw.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtDateDraw.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtDateDraw.Size = New System.Drawing.Size(302, 38)
        Me.txtDateDraw.TabIndex = 10176
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(28, 300)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(308, 40)
        Me.LabelControl1.TabIndex = 10182
        Me.LabelControl1.Text = "Please review your result before you submit for confirmation to avoid any inconve" &
    "nience"
        '
        'frmPostResult
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(361, 395)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.txtDateDraw)
        Me.Controls.Add(Me.img)
        Me.Controls.Add(Me.cmdConfirm)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPostResult"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "POST RESULT"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.txtCombi3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCombi2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCombi1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDateDraw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdConfirm As Button
    Friend WithEvents img As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents txtCombi3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCombi2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCombi1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDateDraw As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
End Class
