<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGameInfo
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
        Me.gamename = New DevExpress.XtraEditors.TextEdit()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.disablebet = New DevExpress.XtraEditors.CheckEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gameid = New DevExpress.XtraEditors.TextEdit()
        Me.digit = New DevExpress.XtraEditors.TextEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mindigit = New DevExpress.XtraEditors.TextEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.maxdigit = New DevExpress.XtraEditors.TextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.imgIcon = New DevExpress.XtraEditors.PictureEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.winamount = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.imgBanner = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gamename.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.disablebet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gameid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.digit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mindigit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.maxdigit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIcon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.winamount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.imgBanner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(819, 30)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'gamename
        '
        Me.gamename.EnterMoveNextControl = True
        Me.gamename.Location = New System.Drawing.Point(574, 189)
        Me.gamename.Name = "gamename"
        Me.gamename.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.gamename.Properties.Appearance.Options.UseFont = True
        Me.gamename.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gamename.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gamename.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.gamename.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.gamename.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.gamename.Properties.MaxLength = 50
        Me.gamename.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.gamename.Size = New System.Drawing.Size(140, 28)
        Me.gamename.TabIndex = 1
        '
        'cmdSave
        '
        Me.cmdSave.AutoSize = True
        Me.cmdSave.FlatAppearance.BorderSize = 0
        Me.cmdSave.Location = New System.Drawing.Point(504, 349)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Padding = New System.Windows.Forms.Padding(3)
        Me.cmdSave.Size = New System.Drawing.Size(135, 33)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.Text = "Save Information"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(572, 172)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(73, 15)
        Me.Label48.TabIndex = 10011
        Me.Label48.Text = "Game Name"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'disablebet
        '
        Me.disablebet.Location = New System.Drawing.Point(504, 322)
        Me.disablebet.MenuManager = Me.RibbonControl1
        Me.disablebet.Name = "disablebet"
        Me.disablebet.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.disablebet.Properties.Appearance.Options.UseFont = True
        Me.disablebet.Properties.AutoWidth = True
        Me.disablebet.Properties.Caption = "Temporary Disable Bet"
        Me.disablebet.Size = New System.Drawing.Size(160, 21)
        Me.disablebet.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(504, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 10115
        Me.Label4.Text = "Game ID"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gameid
        '
        Me.gameid.EnterMoveNextControl = True
        Me.gameid.Location = New System.Drawing.Point(504, 189)
        Me.gameid.Name = "gameid"
        Me.gameid.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.gameid.Properties.Appearance.Options.UseFont = True
        Me.gameid.Properties.Appearance.Options.UseTextOptions = True
        Me.gameid.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gameid.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gameid.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gameid.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.gameid.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.gameid.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.gameid.Properties.MaxLength = 5
        Me.gameid.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.gameid.Size = New System.Drawing.Size(66, 28)
        Me.gameid.TabIndex = 0
        '
        'digit
        '
        Me.digit.EditValue = "0"
        Me.digit.EnterMoveNextControl = True
        Me.digit.Location = New System.Drawing.Point(504, 238)
        Me.digit.Name = "digit"
        Me.digit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.digit.Properties.Appearance.Options.UseFont = True
        Me.digit.Properties.Appearance.Options.UseTextOptions = True
        Me.digit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.digit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.digit.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.digit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.digit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.digit.Properties.Mask.EditMask = "n0"
        Me.digit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.digit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.digit.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.digit.Size = New System.Drawing.Size(66, 28)
        Me.digit.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(504, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 15)
        Me.Label6.TabIndex = 10125
        Me.Label6.Text = "Digit"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mindigit
        '
        Me.mindigit.EditValue = "0"
        Me.mindigit.EnterMoveNextControl = True
        Me.mindigit.Location = New System.Drawing.Point(576, 238)
        Me.mindigit.Name = "mindigit"
        Me.mindigit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mindigit.Properties.Appearance.Options.UseFont = True
        Me.mindigit.Properties.Appearance.Options.UseTextOptions = True
        Me.mindigit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.mindigit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mindigit.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mindigit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.mindigit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.mindigit.Properties.Mask.EditMask = "n0"
        Me.mindigit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.mindigit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.mindigit.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.mindigit.Size = New System.Drawing.Size(66, 28)
        Me.mindigit.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(573, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 15)
        Me.Label8.TabIndex = 10127
        Me.Label8.Text = "Min Digit"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'maxdigit
        '
        Me.maxdigit.EditValue = "0"
        Me.maxdigit.EnterMoveNextControl = True
        Me.maxdigit.Location = New System.Drawing.Point(648, 238)
        Me.maxdigit.Name = "maxdigit"
        Me.maxdigit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.maxdigit.Properties.Appearance.Options.UseFont = True
        Me.maxdigit.Properties.Appearance.Options.UseTextOptions = True
        Me.maxdigit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.maxdigit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.maxdigit.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.maxdigit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.maxdigit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.maxdigit.Properties.Mask.EditMask = "n0"
        Me.maxdigit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.maxdigit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.maxdigit.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.maxdigit.Size = New System.Drawing.Size(66, 28)
        Me.maxdigit.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(645, 221)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 10129
        Me.Label9.Text = "Max Digit"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'imgIcon
        '
        Me.imgIcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgIcon.Location = New System.Drawing.Point(2, 27)
        Me.imgIcon.MenuManager = Me.RibbonControl1
        Me.imgIcon.Name = "imgIcon"
        Me.imgIcon.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.imgIcon.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.StretchVertical
        Me.imgIcon.Size = New System.Drawing.Size(211, 94)
        Me.imgIcon.TabIndex = 10173
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.imgIcon)
        Me.GroupControl1.Location = New System.Drawing.Point(504, 46)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(215, 123)
        Me.GroupControl1.TabIndex = 10174
        Me.GroupControl1.Text = "Game Logo (64x64) Pixel Size"
        '
        'winamount
        '
        Me.winamount.EditValue = "0"
        Me.winamount.EnterMoveNextControl = True
        Me.winamount.Location = New System.Drawing.Point(504, 288)
        Me.winamount.Name = "winamount"
        Me.winamount.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.winamount.Properties.Appearance.Options.UseFont = True
        Me.winamount.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.winamount.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.winamount.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.winamount.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.winamount.Properties.Mask.EditMask = "n2"
        Me.winamount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.winamount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.winamount.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.winamount.Size = New System.Drawing.Size(135, 28)
        Me.winamount.TabIndex = 10175
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(504, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 10176
        Me.Label1.Text = "Win Amount"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.imgBanner)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 46)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(480, 384)
        Me.GroupControl2.TabIndex = 10178
        Me.GroupControl2.Text = "Game Banner (970x440) Pixel Size"
        '
        'imgBanner
        '
        Me.imgBanner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgBanner.Location = New System.Drawing.Point(2, 27)
        Me.imgBanner.MenuManager = Me.RibbonControl1
        Me.imgBanner.Name = "imgBanner"
        Me.imgBanner.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.imgBanner.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.StretchVertical
        Me.imgBanner.Size = New System.Drawing.Size(476, 355)
        Me.imgBanner.TabIndex = 10173
        '
        'frmGameInfo
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(819, 447)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.winamount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.maxdigit)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.mindigit)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.digit)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.gameid)
        Me.Controls.Add(Me.disablebet)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.gamename)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGameInfo"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GAME INFO"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gamename.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.disablebet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gameid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.digit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mindigit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.maxdigit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIcon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.winamount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.imgBanner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdSave As Button
    Friend WithEvents gamename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label48 As Label
    Friend WithEvents disablebet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label4 As Label
    Friend WithEvents gameid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents digit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label6 As Label
    Friend WithEvents mindigit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label8 As Label
    Friend WithEvents maxdigit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label9 As Label
    Friend WithEvents imgIcon As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents winamount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents imgBanner As DevExpress.XtraEditors.PictureEdit
End Class
