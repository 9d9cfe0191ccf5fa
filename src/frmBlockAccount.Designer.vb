<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBlockAccount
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
        Me.btnConfirmBlock = New System.Windows.Forms.Button()
        Me.txtBlockTitle = New DevExpress.XtraEditors.TextEdit()
        Me.txtName = New System.Windows.Forms.Label()
        Me.txtBlockDesc = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBlockTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBlockDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RibbonControl1.Size = New System.Drawing.Size(421, 30)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'btnConfirmBlock
        '
        Me.btnConfirmBlock.AutoSize = True
        Me.btnConfirmBlock.FlatAppearance.BorderSize = 0
        Me.btnConfirmBlock.Location = New System.Drawing.Point(124, 182)
        Me.btnConfirmBlock.Name = "btnConfirmBlock"
        Me.btnConfirmBlock.Padding = New System.Windows.Forms.Padding(3)
        Me.btnConfirmBlock.Size = New System.Drawing.Size(169, 33)
        Me.btnConfirmBlock.TabIndex = 1
        Me.btnConfirmBlock.Text = "Confirm Block"
        Me.btnConfirmBlock.UseVisualStyleBackColor = True
        '
        'txtBlockTitle
        '
        Me.txtBlockTitle.EditValue = "Your account was blocked due to"
        Me.txtBlockTitle.EnterMoveNextControl = True
        Me.txtBlockTitle.Location = New System.Drawing.Point(61, 70)
        Me.txtBlockTitle.Name = "txtBlockTitle"
        Me.txtBlockTitle.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlockTitle.Properties.Appearance.Options.UseFont = True
        Me.txtBlockTitle.Properties.Appearance.Options.UseTextOptions = True
        Me.txtBlockTitle.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtBlockTitle.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtBlockTitle.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtBlockTitle.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtBlockTitle.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBlockTitle.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBlockTitle.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtBlockTitle.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtBlockTitle.Properties.ReadOnly = True
        Me.txtBlockTitle.Size = New System.Drawing.Size(294, 24)
        Me.txtBlockTitle.TabIndex = 1234
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.txtName.Location = New System.Drawing.Point(28, 44)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(361, 29)
        Me.txtName.TabIndex = 10046
        Me.txtName.Text = "USER ACCOUNT NAME"
        Me.txtName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBlockDesc
        '
        Me.txtBlockDesc.Location = New System.Drawing.Point(19, 99)
        Me.txtBlockDesc.Name = "txtBlockDesc"
        Me.txtBlockDesc.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtBlockDesc.Properties.Appearance.Options.UseFont = True
        Me.txtBlockDesc.Properties.Appearance.Options.UseTextOptions = True
        Me.txtBlockDesc.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Word
        Me.txtBlockDesc.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.txtBlockDesc.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtBlockDesc.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtBlockDesc.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtBlockDesc.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBlockDesc.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBlockDesc.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtBlockDesc.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtBlockDesc.Properties.NullValuePrompt = "Enter blocked reason.."
        Me.txtBlockDesc.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtBlockDesc.Size = New System.Drawing.Size(378, 76)
        Me.txtBlockDesc.TabIndex = 0
        '
        'frmBlockAccount
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(421, 232)
        Me.Controls.Add(Me.txtBlockDesc)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtBlockTitle)
        Me.Controls.Add(Me.btnConfirmBlock)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBlockAccount"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BLOCK ACCOUNT"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBlockTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBlockDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents btnConfirmBlock As Button
    Friend WithEvents txtBlockTitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtName As Label
    Friend WithEvents txtBlockDesc As DevExpress.XtraEditors.MemoEdit
End Class
