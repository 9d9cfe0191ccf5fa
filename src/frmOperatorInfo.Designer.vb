<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperatorInfo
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
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtShortName = New DevExpress.XtraEditors.TextEdit()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmdSaveInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.active = New DevExpress.XtraEditors.CheckEdit()
        Me.spillover = New DevExpress.XtraEditors.CheckEdit()
        Me.rumblelimit = New DevExpress.XtraEditors.TextEdit()
        Me.straightlimit = New DevExpress.XtraEditors.TextEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.minbet = New DevExpress.XtraEditors.TextEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.maxbet = New DevExpress.XtraEditors.TextEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtShortName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.active.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spillover.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rumblelimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.straightlimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minbet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.maxbet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RibbonControl1.Size = New System.Drawing.Size(460, 30)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(37, 84)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(102, 17)
        Me.Label48.TabIndex = 10054
        Me.Label48.Text = "Company Name"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompanyName
        '
        Me.txtCompanyName.EnterMoveNextControl = True
        Me.txtCompanyName.Location = New System.Drawing.Point(145, 78)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtCompanyName.Properties.Appearance.Options.UseFont = True
        Me.txtCompanyName.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCompanyName.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCompanyName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCompanyName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtCompanyName.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtCompanyName.Properties.Padding = New Padding(1)
        Me.txtCompanyName.Size = New System.Drawing.Size(283, 28)
        Me.txtCompanyName.TabIndex = 10048
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(61, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 17)
        Me.Label3.TabIndex = 10058
        Me.Label3.Text = "Short Name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtShortName
        '
        Me.txtShortName.EnterMoveNextControl = True
        Me.txtShortName.Location = New System.Drawing.Point(145, 109)
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtShortName.Properties.Appearance.Options.UseFont = True
        Me.txtShortName.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtShortName.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtShortName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtShortName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtShortName.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtShortName.Properties.Padding = New Padding(1)
        Me.txtShortName.Size = New System.Drawing.Size(189, 28)
        Me.txtShortName.TabIndex = 10050
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label37.Location = New System.Drawing.Point(55, 50)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(194, 20)
        Me.Label37.TabIndex = 10154
        Me.Label37.Text = "Basic Operator Information"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdSaveInfo
        '
        Me.cmdSaveInfo.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.25!)
        Me.cmdSaveInfo.Appearance.Options.UseFont = True
        Me.cmdSaveInfo.Location = New System.Drawing.Point(145, 322)
        Me.cmdSaveInfo.Name = "cmdSaveInfo"
        Me.cmdSaveInfo.Size = New System.Drawing.Size(142, 32)
        Me.cmdSaveInfo.TabIndex = 10145
        Me.cmdSaveInfo.Text = "Save"
        '
        'active
        '
        Me.active.Location = New System.Drawing.Point(145, 267)
        Me.active.MenuManager = Me.RibbonControl1
        Me.active.Name = "active"
        Me.active.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.active.Properties.Appearance.Options.UseFont = True
        Me.active.Properties.Caption = "Active Operator"
        Me.active.Size = New System.Drawing.Size(189, 21)
        Me.active.TabIndex = 10155
        '
        'spillover
        '
        Me.spillover.Location = New System.Drawing.Point(145, 291)
        Me.spillover.MenuManager = Me.RibbonControl1
        Me.spillover.Name = "spillover"
        Me.spillover.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spillover.Properties.Appearance.Options.UseFont = True
        Me.spillover.Properties.Caption = "Spill Over Operator"
        Me.spillover.Size = New System.Drawing.Size(189, 21)
        Me.spillover.TabIndex = 10157
        '
        'rumblelimit
        '
        Me.rumblelimit.EditValue = "0"
        Me.rumblelimit.EnterMoveNextControl = True
        Me.rumblelimit.Location = New System.Drawing.Point(145, 233)
        Me.rumblelimit.Name = "rumblelimit"
        Me.rumblelimit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.rumblelimit.Properties.Appearance.Options.UseFont = True
        Me.rumblelimit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rumblelimit.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rumblelimit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.rumblelimit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.rumblelimit.Properties.Mask.EditMask = "n2"
        Me.rumblelimit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.rumblelimit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.rumblelimit.Properties.Padding = New Padding(1)
        Me.rumblelimit.Size = New System.Drawing.Size(135, 28)
        Me.rumblelimit.TabIndex = 10160
        '
        'straightlimit
        '
        Me.straightlimit.EditValue = "0"
        Me.straightlimit.EnterMoveNextControl = True
        Me.straightlimit.Location = New System.Drawing.Point(145, 202)
        Me.straightlimit.Name = "straightlimit"
        Me.straightlimit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.straightlimit.Properties.Appearance.Options.UseFont = True
        Me.straightlimit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.straightlimit.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.straightlimit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.straightlimit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.straightlimit.Properties.Mask.EditMask = "n2"
        Me.straightlimit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.straightlimit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.straightlimit.Properties.Padding = New Padding(1)
        Me.straightlimit.Size = New System.Drawing.Size(135, 28)
        Me.straightlimit.TabIndex = 10159
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(56, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 17)
        Me.Label10.TabIndex = 10162
        Me.Label10.Text = "Rumble Limit"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(55, 208)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 17)
        Me.Label11.TabIndex = 10161
        Me.Label11.Text = "Straight Limit"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'minbet
        '
        Me.minbet.EditValue = "0"
        Me.minbet.EnterMoveNextControl = True
        Me.minbet.Location = New System.Drawing.Point(145, 140)
        Me.minbet.Name = "minbet"
        Me.minbet.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.minbet.Properties.Appearance.Options.UseFont = True
        Me.minbet.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.minbet.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.minbet.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.minbet.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.minbet.Properties.Mask.EditMask = "n2"
        Me.minbet.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.minbet.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.minbet.Properties.Padding = New Padding(1)
        Me.minbet.Size = New System.Drawing.Size(135, 28)
        Me.minbet.TabIndex = 10163
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(84, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 17)
        Me.Label7.TabIndex = 10166
        Me.Label7.Text = "Max Bet"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(87, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 17)
        Me.Label5.TabIndex = 10165
        Me.Label5.Text = "Min Bet"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'maxbet
        '
        Me.maxbet.EditValue = "0"
        Me.maxbet.EnterMoveNextControl = True
        Me.maxbet.Location = New System.Drawing.Point(145, 171)
        Me.maxbet.Name = "maxbet"
        Me.maxbet.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.maxbet.Properties.Appearance.Options.UseFont = True
        Me.maxbet.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.maxbet.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.maxbet.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.maxbet.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.maxbet.Properties.Mask.EditMask = "n2"
        Me.maxbet.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.maxbet.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.maxbet.Properties.Padding = New Padding(1)
        Me.maxbet.Size = New System.Drawing.Size(135, 28)
        Me.maxbet.TabIndex = 10164
        '
        'frmOperatorInfo
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(460, 372)
        Me.Controls.Add(Me.minbet)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.maxbet)
        Me.Controls.Add(Me.rumblelimit)
        Me.Controls.Add(Me.straightlimit)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.spillover)
        Me.Controls.Add(Me.active)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.cmdSaveInfo)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtShortName)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOperatorInfo"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OPERATOR INFORMATION"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtShortName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.active.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spillover.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rumblelimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.straightlimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minbet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.maxbet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents Label48 As Label
    Friend WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As Label
    Friend WithEvents txtShortName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdSaveInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label37 As Label
    Friend WithEvents active As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents spillover As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents rumblelimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents straightlimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents minbet As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents maxbet As DevExpress.XtraEditors.TextEdit
End Class
