<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostLiveDraw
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtYoutubeID = New DevExpress.XtraEditors.TextEdit()
        Me.imgPreview = New DevExpress.XtraEditors.PictureEdit()
        Me.video_title = New DevExpress.XtraEditors.TextEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYoutubeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPreview.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.video_title.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.RibbonControl1.SearchEditItem})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 1
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Size = New System.Drawing.Size(508, 30)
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
        Me.cmdSave.Location = New System.Drawing.Point(174, 397)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Padding = New System.Windows.Forms.Padding(3)
        Me.cmdSave.Size = New System.Drawing.Size(160, 33)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.Text = "Save Information"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.Label4.Location = New System.Drawing.Point(169, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 23)
        Me.Label4.TabIndex = 10185
        Me.Label4.Text = "Live Streaming Video"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtYoutubeID
        '
        Me.txtYoutubeID.Location = New System.Drawing.Point(84, 68)
        Me.txtYoutubeID.Name = "txtYoutubeID"
        Me.txtYoutubeID.Properties.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.txtYoutubeID.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Bold)
        Me.txtYoutubeID.Properties.Appearance.Options.UseBackColor = True
        Me.txtYoutubeID.Properties.Appearance.Options.UseFont = True
        Me.txtYoutubeID.Properties.Appearance.Options.UseTextOptions = True
        Me.txtYoutubeID.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtYoutubeID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtYoutubeID.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtYoutubeID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtYoutubeID.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtYoutubeID.Properties.MaxLength = 50
        Me.txtYoutubeID.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.txtYoutubeID.Size = New System.Drawing.Size(340, 34)
        Me.txtYoutubeID.TabIndex = 10184
        '
        'imgPreview
        '
        Me.imgPreview.Location = New System.Drawing.Point(14, 136)
        Me.imgPreview.MenuManager = Me.RibbonControl1
        Me.imgPreview.Name = "imgPreview"
        Me.imgPreview.Properties.ReadOnly = True
        Me.imgPreview.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.imgPreview.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.imgPreview.Size = New System.Drawing.Size(480, 255)
        Me.imgPreview.TabIndex = 10186
        '
        'video_title
        '
        Me.video_title.EnterMoveNextControl = True
        Me.video_title.Location = New System.Drawing.Point(14, 105)
        Me.video_title.Name = "video_title"
        Me.video_title.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.video_title.Properties.Appearance.Options.UseFont = True
        Me.video_title.Properties.Appearance.Options.UseTextOptions = True
        Me.video_title.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.video_title.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.video_title.Properties.AppearanceFocused.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.video_title.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.video_title.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.video_title.Properties.MaxLength = 200
        Me.video_title.Properties.NullValuePrompt = "Enter video title or description"
        Me.video_title.Properties.Padding = New System.Windows.Forms.Padding(1)
        Me.video_title.Size = New System.Drawing.Size(480, 28)
        Me.video_title.TabIndex = 10188
        '
        'frmPostLiveDraw
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(508, 447)
        Me.Controls.Add(Me.video_title)
        Me.Controls.Add(Me.imgPreview)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtYoutubeID)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.SvgImageColorizationMode = DevExpress.Utils.SvgImageColorizationMode.Full
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPostLiveDraw"
        Me.Ribbon = Me.RibbonControl1
        Me.RibbonVisibility = DevExpress.XtraBars.Ribbon.RibbonVisibility.Hidden
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VIDEO LIVE DRAW"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYoutubeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPreview.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.video_title.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents cmdSave As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents txtYoutubeID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents imgPreview As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents video_title As DevExpress.XtraEditors.TextEdit
End Class
