<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewAccountBets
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewAccountBets))
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.Em = New DevExpress.XtraGrid.GridControl()
        Me.Gridview1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.sub_close_window = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdReportRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdReportPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdReportExport = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAccountName = New DevExpress.XtraEditors.TextEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtReportDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtReportDraw = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdLoadReport = New System.Windows.Forms.Button()
        Me.txtReportDateFrom = New DevExpress.XtraEditors.DateEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.txtAccountName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportDraw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(964, 30)
        '
        'Em
        '
        Me.Em.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Em.Location = New System.Drawing.Point(0, 41)
        Me.Em.MainView = Me.Gridview1
        Me.Em.Name = "Em"
        Me.Em.Size = New System.Drawing.Size(964, 506)
        Me.Em.TabIndex = 126
        Me.Em.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.Gridview1})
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
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(18, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sub_close_window, Me.ToolStripSeparator1, Me.cmdReportRefresh, Me.ToolStripSeparator31, Me.cmdReportPrint, Me.ToolStripSeparator33, Me.cmdReportExport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(964, 41)
        Me.ToolStrip1.TabIndex = 10118
        Me.ToolStrip1.Text = "ToolStrip3"
        '
        'sub_close_window
        '
        Me.sub_close_window.BackColor = System.Drawing.Color.Transparent
        Me.sub_close_window.ForeColor = System.Drawing.Color.White
        Me.sub_close_window.Image = CType(resources.GetObject("sub_close_window.Image"), System.Drawing.Image)
        Me.sub_close_window.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sub_close_window.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sub_close_window.Name = "sub_close_window"
        Me.sub_close_window.Size = New System.Drawing.Size(111, 32)
        Me.sub_close_window.Text = "Close Window"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'cmdReportRefresh
        '
        Me.cmdReportRefresh.BackColor = System.Drawing.Color.Transparent
        Me.cmdReportRefresh.ForeColor = System.Drawing.Color.White
        Me.cmdReportRefresh.Image = CType(resources.GetObject("cmdReportRefresh.Image"), System.Drawing.Image)
        Me.cmdReportRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdReportRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReportRefresh.Name = "cmdReportRefresh"
        Me.cmdReportRefresh.Size = New System.Drawing.Size(74, 32)
        Me.cmdReportRefresh.Text = "Refresh"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(6, 35)
        '
        'cmdReportPrint
        '
        Me.cmdReportPrint.BackColor = System.Drawing.Color.Transparent
        Me.cmdReportPrint.ForeColor = System.Drawing.Color.White
        Me.cmdReportPrint.Image = CType(resources.GetObject("cmdReportPrint.Image"), System.Drawing.Image)
        Me.cmdReportPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdReportPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReportPrint.Name = "cmdReportPrint"
        Me.cmdReportPrint.Size = New System.Drawing.Size(98, 32)
        Me.cmdReportPrint.Text = "Print Report"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(6, 35)
        '
        'cmdReportExport
        '
        Me.cmdReportExport.BackColor = System.Drawing.Color.Transparent
        Me.cmdReportExport.ForeColor = System.Drawing.Color.White
        Me.cmdReportExport.Image = CType(resources.GetObject("cmdReportExport.Image"), System.Drawing.Image)
        Me.cmdReportExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdReportExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReportExport.Name = "cmdReportExport"
        Me.cmdReportExport.Size = New System.Drawing.Size(113, 32)
        Me.cmdReportExport.Text = "Export to Excel"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 30)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.txtAccountName)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.txtReportDateTo)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.txtReportDraw)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.cmdLoadReport)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.txtReportDateFrom)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Em)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(964, 620)
        Me.SplitContainerControl1.SplitterPosition = 63
        Me.SplitContainerControl1.TabIndex = 10120
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 17)
        Me.Label1.TabIndex = 10189
        Me.Label1.Text = "Account Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccountName
        '
        Me.txtAccountName.Enabled = False
        Me.txtAccountName.EnterMoveNextControl = True
        Me.txtAccountName.Location = New System.Drawing.Point(6, 25)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtAccountName.Properties.Appearance.Options.UseFont = True
        Me.txtAccountName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtAccountName.Properties.AppearanceDisabled.BackColor2 = System.Drawing.Color.White
        Me.txtAccountName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAccountName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.txtAccountName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtAccountName.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAccountName.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAccountName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtAccountName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtAccountName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccountName.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtAccountName.Size = New System.Drawing.Size(199, 36)
        Me.txtAccountName.TabIndex = 10188
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(380, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 17)
        Me.Label12.TabIndex = 10126
        Me.Label12.Text = "Date To"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtReportDateTo
        '
        Me.txtReportDateTo.EditValue = Nothing
        Me.txtReportDateTo.EnterMoveNextControl = True
        Me.txtReportDateTo.Location = New System.Drawing.Point(381, 25)
        Me.txtReportDateTo.Name = "txtReportDateTo"
        Me.txtReportDateTo.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtReportDateTo.Properties.Appearance.Options.UseFont = True
        Me.txtReportDateTo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtReportDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportDateTo.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.txtReportDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtReportDateTo.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtReportDateTo.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtReportDateTo.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtReportDateTo.Properties.ShowNullValuePrompt = CType(((DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorReadOnly) Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.txtReportDateTo.Size = New System.Drawing.Size(170, 36)
        Me.txtReportDateTo.TabIndex = 10121
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(554, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 10125
        Me.Label7.Text = "Draw Schedule"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtReportDraw
        '
        Me.txtReportDraw.Location = New System.Drawing.Point(554, 25)
        Me.txtReportDraw.Name = "txtReportDraw"
        Me.txtReportDraw.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportDraw.Properties.Appearance.Options.UseFont = True
        Me.txtReportDraw.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtReportDraw.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtReportDraw.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtReportDraw.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtReportDraw.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtReportDraw.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtReportDraw.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportDraw.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtReportDraw.Size = New System.Drawing.Size(170, 36)
        Me.txtReportDraw.TabIndex = 10122
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(209, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 17)
        Me.Label2.TabIndex = 10124
        Me.Label2.Text = "Date From"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdLoadReport
        '
        Me.cmdLoadReport.AutoSize = True
        Me.cmdLoadReport.FlatAppearance.BorderSize = 0
        Me.cmdLoadReport.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmdLoadReport.Location = New System.Drawing.Point(726, 24)
        Me.cmdLoadReport.Name = "cmdLoadReport"
        Me.cmdLoadReport.Size = New System.Drawing.Size(130, 38)
        Me.cmdLoadReport.TabIndex = 10123
        Me.cmdLoadReport.Text = "Load Reports"
        Me.cmdLoadReport.UseVisualStyleBackColor = False
        '
        'txtReportDateFrom
        '
        Me.txtReportDateFrom.EditValue = Nothing
        Me.txtReportDateFrom.EnterMoveNextControl = True
        Me.txtReportDateFrom.Location = New System.Drawing.Point(208, 25)
        Me.txtReportDateFrom.Name = "txtReportDateFrom"
        Me.txtReportDateFrom.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtReportDateFrom.Properties.Appearance.Options.UseFont = True
        Me.txtReportDateFrom.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtReportDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtReportDateFrom.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.txtReportDateFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtReportDateFrom.Properties.Mask.EditMask = "MMMM dd, yyyy"
        Me.txtReportDateFrom.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtReportDateFrom.Properties.Padding = New System.Windows.Forms.Padding(5)
        Me.txtReportDateFrom.Properties.ShowNullValuePrompt = CType(((DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorReadOnly) Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EmptyValue), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.txtReportDateFrom.Size = New System.Drawing.Size(170, 36)
        Me.txtReportDateFrom.TabIndex = 10120
        '
        'frmViewAccountBets
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(964, 650)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MinimumSize = New System.Drawing.Size(673, 650)
        Me.Name = "frmViewAccountBets"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VIEW ACCOUNT BETS"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Em, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gridview1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.txtAccountName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportDraw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents Em As DevExpress.XtraGrid.GridControl
    Friend WithEvents Gridview1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents cmdReportRefresh As ToolStripButton
    Friend WithEvents ToolStripSeparator31 As ToolStripSeparator
    Friend WithEvents cmdReportPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator33 As ToolStripSeparator
    Friend WithEvents cmdReportExport As ToolStripButton
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents Label12 As Label
    Friend WithEvents txtReportDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label7 As Label
    Friend WithEvents txtReportDraw As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdLoadReport As Button
    Friend WithEvents txtReportDateFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As Label
    Friend WithEvents txtAccountName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents sub_close_window As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
End Class
