<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgentInfo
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMobile = New DevExpress.XtraEditors.TextEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFullname = New DevExpress.XtraEditors.TextEdit()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUsername = New DevExpress.XtraEditors.TextEdit()
        Me.lblAgent = New System.Windows.Forms.Label()
        Me.radAccountType = New DevExpress.XtraEditors.RadioGroup()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAgent = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.grid_agent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.labelCommission = New System.Windows.Forms.Label()
        Me.txtSharedCommission = New DevExpress.XtraEditors.TextEdit()
        Me.txtAgentCommission = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtMunicipal = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_municipal = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBarangay = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.grid_barangay = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.txtDownlineWining3D = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.txtAgentWinning3d = New DevExpress.XtraEditors.TextEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtOperator = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grid_operator = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.booth_code = New DevExpress.XtraEditors.TextEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.agent_code = New DevExpress.XtraEditors.TextEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFullname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAgent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_agent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSharedCommission.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAgentCommission.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtMunicipal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_municipal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarangay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_barangay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.txtDownlineWining3D.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtAgentWinning3d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_operator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.booth_code.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.agent_code.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(739, 30)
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
        Me.cmdConfirm.Location = New System.Drawing.Point(491, 356)
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Padding = New System.Windows.Forms.Padding(3)
        Me.cmdConfirm.Size = New System.Drawing.Size(205, 33)
        Me.cmdConfirm.TabIndex = 9
        Me.cmdConfirm.Text = "Confirm Save"
        Me.cmdConfirm.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(70, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 17)
        Me.Label5.TabIndex = 10029
        Me.Label5.Text = "Mobile No."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMobile
        '
        Me.txtMobile.EnterMoveNextControl = True
        Me.txtMobile.Location = New System.Drawing.Point(150, 78)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtMobile.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.txtMobile.Properties.Appearance.Options.UseFont = True
        Me.txtMobile.Properties.Appearance.Options.UseForeColor = True
        Me.txtMobile.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtMobile.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtMobile.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtMobile.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMobile.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMobile.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtMobile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtMobile.Properties.MaxLength = 20
        Me.txtMobile.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtMobile.Size = New System.Drawing.Size(205, 30)
        Me.txtMobile.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(85, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 17)
        Me.Label6.TabIndex = 10046
        Me.Label6.Text = "Fullname"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFullname
        '
        Me.txtFullname.EnterMoveNextControl = True
        Me.txtFullname.Location = New System.Drawing.Point(150, 46)
        Me.txtFullname.Name = "txtFullname"
        Me.txtFullname.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtFullname.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.txtFullname.Properties.Appearance.Options.UseFont = True
        Me.txtFullname.Properties.Appearance.Options.UseForeColor = True
        Me.txtFullname.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtFullname.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtFullname.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtFullname.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFullname.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFullname.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtFullname.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtFullname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFullname.Properties.MaxLength = 100
        Me.txtFullname.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtFullname.Size = New System.Drawing.Size(205, 30)
        Me.txtFullname.TabIndex = 1
        '
        'lblPassword
        '
        Me.lblPassword.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblPassword.Location = New System.Drawing.Point(368, 328)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(116, 21)
        Me.lblPassword.TabIndex = 10064
        Me.lblPassword.Text = "Password"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassword
        '
        Me.txtPassword.EnterMoveNextControl = True
        Me.txtPassword.Location = New System.Drawing.Point(491, 324)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtPassword.Properties.Appearance.Options.UseFont = True
        Me.txtPassword.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtPassword.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtPassword.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtPassword.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPassword.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPassword.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPassword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtPassword.Properties.MaxLength = 50
        Me.txtPassword.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtPassword.Size = New System.Drawing.Size(205, 30)
        Me.txtPassword.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(417, 298)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 17)
        Me.Label3.TabIndex = 10067
        Me.Label3.Text = "Username"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUsername
        '
        Me.txtUsername.EnterMoveNextControl = True
        Me.txtUsername.Location = New System.Drawing.Point(491, 291)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtUsername.Properties.Appearance.Options.UseFont = True
        Me.txtUsername.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtUsername.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtUsername.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtUsername.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUsername.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUsername.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtUsername.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtUsername.Properties.MaxLength = 25
        Me.txtUsername.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtUsername.Size = New System.Drawing.Size(205, 30)
        Me.txtUsername.TabIndex = 7
        '
        'lblAgent
        '
        Me.lblAgent.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblAgent.Location = New System.Drawing.Point(20, 198)
        Me.lblAgent.Name = "lblAgent"
        Me.lblAgent.Size = New System.Drawing.Size(124, 21)
        Me.lblAgent.TabIndex = 10070
        Me.lblAgent.Text = "Not Applicable"
        Me.lblAgent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'radAccountType
        '
        Me.radAccountType.EditValue = "master"
        Me.radAccountType.Location = New System.Drawing.Point(150, 110)
        Me.radAccountType.Name = "radAccountType"
        Me.radAccountType.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.radAccountType.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.radAccountType.Properties.Appearance.Options.UseFont = True
        Me.radAccountType.Properties.Appearance.Options.UseForeColor = True
        Me.radAccountType.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.radAccountType.Properties.ColumnIndent = 1
        Me.radAccountType.Properties.Columns = 1
        Me.radAccountType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("gencoor", "General Coor"), New DevExpress.XtraEditors.Controls.RadioGroupItem("coordinator", "Coordinator"), New DevExpress.XtraEditors.Controls.RadioGroupItem("teller", "Teller")})
        Me.radAccountType.Size = New System.Drawing.Size(205, 80)
        Me.radAccountType.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(59, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 17)
        Me.Label4.TabIndex = 10072
        Me.Label4.Text = "Account Type"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAgent
        '
        Me.txtAgent.EditValue = ""
        Me.txtAgent.Enabled = False
        Me.txtAgent.Location = New System.Drawing.Point(150, 194)
        Me.txtAgent.MenuManager = Me.RibbonControl1
        Me.txtAgent.Name = "txtAgent"
        Me.txtAgent.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtAgent.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.txtAgent.Properties.Appearance.Options.UseFont = True
        Me.txtAgent.Properties.Appearance.Options.UseForeColor = True
        Me.txtAgent.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtAgent.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtAgent.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtAgent.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtAgent.Properties.DisplayMember = "fullname"
        Me.txtAgent.Properties.NullText = ""
        Me.txtAgent.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtAgent.Properties.PopupView = Me.grid_agent
        Me.txtAgent.Properties.ValueMember = "accountid"
        Me.txtAgent.Size = New System.Drawing.Size(205, 30)
        Me.txtAgent.TabIndex = 6
        '
        'grid_agent
        '
        Me.grid_agent.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grid_agent.Name = "grid_agent"
        Me.grid_agent.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_agent.OptionsView.ShowGroupPanel = False
        '
        'labelCommission
        '
        Me.labelCommission.BackColor = System.Drawing.Color.Transparent
        Me.labelCommission.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.labelCommission.ForeColor = System.Drawing.Color.Red
        Me.labelCommission.Location = New System.Drawing.Point(93, 229)
        Me.labelCommission.Name = "labelCommission"
        Me.labelCommission.Size = New System.Drawing.Size(262, 20)
        Me.labelCommission.TabIndex = 10080
        Me.labelCommission.Text = "Shared commission not applicable"
        Me.labelCommission.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSharedCommission
        '
        Me.txtSharedCommission.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSharedCommission.EditValue = "0"
        Me.txtSharedCommission.EnterMoveNextControl = True
        Me.txtSharedCommission.Location = New System.Drawing.Point(2, 27)
        Me.txtSharedCommission.Name = "txtSharedCommission"
        Me.txtSharedCommission.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 20.25!, System.Drawing.FontStyle.Bold)
        Me.txtSharedCommission.Properties.Appearance.Options.UseFont = True
        Me.txtSharedCommission.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSharedCommission.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtSharedCommission.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtSharedCommission.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtSharedCommission.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtSharedCommission.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSharedCommission.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSharedCommission.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtSharedCommission.Properties.AutoHeight = False
        Me.txtSharedCommission.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtSharedCommission.Properties.Mask.EditMask = "n0"
        Me.txtSharedCommission.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtSharedCommission.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtSharedCommission.Properties.MaxLength = 3
        Me.txtSharedCommission.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtSharedCommission.Size = New System.Drawing.Size(125, 53)
        Me.txtSharedCommission.TabIndex = 10082
        '
        'txtAgentCommission
        '
        Me.txtAgentCommission.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgentCommission.EditValue = "100%"
        Me.txtAgentCommission.Enabled = False
        Me.txtAgentCommission.EnterMoveNextControl = True
        Me.txtAgentCommission.Location = New System.Drawing.Point(2, 27)
        Me.txtAgentCommission.Name = "txtAgentCommission"
        Me.txtAgentCommission.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCommission.Properties.Appearance.Options.UseFont = True
        Me.txtAgentCommission.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAgentCommission.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtAgentCommission.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtAgentCommission.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtAgentCommission.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtAgentCommission.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAgentCommission.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAgentCommission.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtAgentCommission.Properties.AutoHeight = False
        Me.txtAgentCommission.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtAgentCommission.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtAgentCommission.Size = New System.Drawing.Size(125, 53)
        Me.txtAgentCommission.TabIndex = 10083
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl1.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl1.Controls.Add(Me.txtAgentCommission)
        Me.GroupControl1.Location = New System.Drawing.Point(93, 252)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(129, 82)
        Me.GroupControl1.TabIndex = 10120
        Me.GroupControl1.Text = "Upline"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl2.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl2.Controls.Add(Me.txtSharedCommission)
        Me.GroupControl2.Location = New System.Drawing.Point(226, 252)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(129, 82)
        Me.GroupControl2.TabIndex = 10121
        Me.GroupControl2.Text = "Shared"
        '
        'txtMunicipal
        '
        Me.txtMunicipal.Location = New System.Drawing.Point(491, 112)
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
        Me.txtMunicipal.Size = New System.Drawing.Size(205, 30)
        Me.txtMunicipal.TabIndex = 10187
        '
        'grid_municipal
        '
        Me.grid_municipal.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grid_municipal.Name = "grid_municipal"
        Me.grid_municipal.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_municipal.OptionsView.ShowGroupPanel = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(420, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 17)
        Me.Label1.TabIndex = 10188
        Me.Label1.Text = "Municipal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(422, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 17)
        Me.Label2.TabIndex = 10190
        Me.Label2.Text = "Barangay"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBarangay
        '
        Me.txtBarangay.EditValue = ""
        Me.txtBarangay.Location = New System.Drawing.Point(491, 145)
        Me.txtBarangay.MenuManager = Me.RibbonControl1
        Me.txtBarangay.Name = "txtBarangay"
        Me.txtBarangay.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtBarangay.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.txtBarangay.Properties.Appearance.Options.UseFont = True
        Me.txtBarangay.Properties.Appearance.Options.UseForeColor = True
        Me.txtBarangay.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtBarangay.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtBarangay.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtBarangay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtBarangay.Properties.DisplayMember = "barangay"
        Me.txtBarangay.Properties.NullText = ""
        Me.txtBarangay.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtBarangay.Properties.PopupView = Me.grid_barangay
        Me.txtBarangay.Properties.ValueMember = "brgycode"
        Me.txtBarangay.Size = New System.Drawing.Size(205, 30)
        Me.txtBarangay.TabIndex = 10191
        '
        'grid_barangay
        '
        Me.grid_barangay.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grid_barangay.Name = "grid_barangay"
        Me.grid_barangay.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_barangay.OptionsView.ShowGroupPanel = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI Semibold", 10.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(434, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(159, 19)
        Me.Label7.TabIndex = 10192
        Me.Label7.Text = "Assign Area Jurisdiction"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Semibold", 10.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(434, 267)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(122, 19)
        Me.Label8.TabIndex = 10193
        Me.Label8.Text = "Login Information"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(93, 338)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(262, 24)
        Me.Label9.TabIndex = 10196
        Me.Label9.Text = "3D Game Win Amount"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl3.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl3.Controls.Add(Me.txtDownlineWining3D)
        Me.GroupControl3.Location = New System.Drawing.Point(226, 364)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(129, 82)
        Me.GroupControl3.TabIndex = 10199
        Me.GroupControl3.Text = "Downline"
        '
        'txtDownlineWining3D
        '
        Me.txtDownlineWining3D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDownlineWining3D.EditValue = "0"
        Me.txtDownlineWining3D.EnterMoveNextControl = True
        Me.txtDownlineWining3D.Location = New System.Drawing.Point(2, 27)
        Me.txtDownlineWining3D.Name = "txtDownlineWining3D"
        Me.txtDownlineWining3D.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 20.25!, System.Drawing.FontStyle.Bold)
        Me.txtDownlineWining3D.Properties.Appearance.Options.UseFont = True
        Me.txtDownlineWining3D.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDownlineWining3D.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtDownlineWining3D.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtDownlineWining3D.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtDownlineWining3D.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtDownlineWining3D.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDownlineWining3D.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDownlineWining3D.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDownlineWining3D.Properties.AutoHeight = False
        Me.txtDownlineWining3D.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtDownlineWining3D.Properties.Mask.EditMask = "n0"
        Me.txtDownlineWining3D.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtDownlineWining3D.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDownlineWining3D.Properties.MaxLength = 3
        Me.txtDownlineWining3D.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtDownlineWining3D.Size = New System.Drawing.Size(125, 53)
        Me.txtDownlineWining3D.TabIndex = 10082
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl4.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl4.Controls.Add(Me.txtAgentWinning3d)
        Me.GroupControl4.Location = New System.Drawing.Point(93, 364)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(129, 82)
        Me.GroupControl4.TabIndex = 10198
        Me.GroupControl4.Text = "Upline"
        '
        'txtAgentWinning3d
        '
        Me.txtAgentWinning3d.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgentWinning3d.EditValue = "0"
        Me.txtAgentWinning3d.Enabled = False
        Me.txtAgentWinning3d.EnterMoveNextControl = True
        Me.txtAgentWinning3d.Location = New System.Drawing.Point(2, 27)
        Me.txtAgentWinning3d.Name = "txtAgentWinning3d"
        Me.txtAgentWinning3d.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentWinning3d.Properties.Appearance.Options.UseFont = True
        Me.txtAgentWinning3d.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAgentWinning3d.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtAgentWinning3d.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtAgentWinning3d.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtAgentWinning3d.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtAgentWinning3d.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAgentWinning3d.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAgentWinning3d.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtAgentWinning3d.Properties.AutoHeight = False
        Me.txtAgentWinning3d.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtAgentWinning3d.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtAgentWinning3d.Size = New System.Drawing.Size(125, 53)
        Me.txtAgentWinning3d.TabIndex = 10083
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(422, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 17)
        Me.Label10.TabIndex = 10202
        Me.Label10.Text = "Operator"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(491, 79)
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtOperator.Properties.Appearance.Options.UseFont = True
        Me.txtOperator.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtOperator.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtOperator.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOperator.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOperator.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtOperator.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtOperator.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtOperator.Properties.DisplayMember = "companyname"
        Me.txtOperator.Properties.NullText = ""
        Me.txtOperator.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtOperator.Properties.PopupSizeable = False
        Me.txtOperator.Properties.PopupView = Me.grid_operator
        Me.txtOperator.Properties.ValueMember = "companyid"
        Me.txtOperator.Size = New System.Drawing.Size(205, 30)
        Me.txtOperator.TabIndex = 10201
        '
        'grid_operator
        '
        Me.grid_operator.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grid_operator.Name = "grid_operator"
        Me.grid_operator.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grid_operator.OptionsView.ShowGroupPanel = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(407, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 17)
        Me.Label11.TabIndex = 10205
        Me.Label11.Text = "Booth Code"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'booth_code
        '
        Me.booth_code.EnterMoveNextControl = True
        Me.booth_code.Location = New System.Drawing.Point(491, 178)
        Me.booth_code.Name = "booth_code"
        Me.booth_code.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.booth_code.Properties.Appearance.Options.UseFont = True
        Me.booth_code.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.booth_code.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.booth_code.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.booth_code.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.booth_code.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.booth_code.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.booth_code.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.booth_code.Properties.MaxLength = 25
        Me.booth_code.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.booth_code.Size = New System.Drawing.Size(205, 30)
        Me.booth_code.TabIndex = 10204
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(407, 217)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 17)
        Me.Label12.TabIndex = 10207
        Me.Label12.Text = "Agent Code"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'agent_code
        '
        Me.agent_code.EnterMoveNextControl = True
        Me.agent_code.Location = New System.Drawing.Point(491, 211)
        Me.agent_code.Name = "agent_code"
        Me.agent_code.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.agent_code.Properties.Appearance.Options.UseFont = True
        Me.agent_code.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.agent_code.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.agent_code.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.agent_code.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.agent_code.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.agent_code.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.agent_code.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.agent_code.Properties.MaxLength = 25
        Me.agent_code.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.agent_code.Size = New System.Drawing.Size(205, 30)
        Me.agent_code.TabIndex = 10206
        '
        'frmAgentInfo
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(739, 473)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.agent_code)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.booth_code)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtOperator)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.GroupControl4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtBarangay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMunicipal)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.labelCommission)
        Me.Controls.Add(Me.txtAgent)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.radAccountType)
        Me.Controls.Add(Me.lblAgent)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtFullname)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.cmdConfirm)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgentInfo"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AGENT INFORMATION"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFullname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAgent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_agent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSharedCommission.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAgentCommission.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.txtMunicipal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_municipal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarangay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_barangay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.txtDownlineWining3D.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.txtAgentWinning3d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_operator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.booth_code.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.agent_code.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdConfirm As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents txtMobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label6 As Label
    Friend WithEvents txtFullname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPassword As Label
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As Label
    Friend WithEvents txtUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAgent As Label
    Friend WithEvents radAccountType As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents Label4 As Label
    Friend WithEvents txtAgent As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents grid_agent As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents labelCommission As Label
    Friend WithEvents txtSharedCommission As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAgentCommission As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtMunicipal As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_municipal As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtBarangay As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents grid_barangay As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtDownlineWining3D As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtAgentWinning3d As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label10 As Label
    Friend WithEvents txtOperator As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grid_operator As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label11 As Label
    Friend WithEvents booth_code As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label12 As Label
    Friend WithEvents agent_code As DevExpress.XtraEditors.TextEdit
End Class
