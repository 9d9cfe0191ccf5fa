' Stand-in for DevExpress XtraWaitForm: WaitForm (a borderless, topmost Form shown by SplashScreenManager) and
' ProgressPanel (a caption, a description and a running marquee bar).

Namespace DevExpress.XtraWaitForm
    Public Class WaitForm
        Inherits Form

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            TopMost = True
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
        End Sub

        Public Overridable Sub SetCaption(caption As String)
        End Sub

        Public Overridable Sub SetDescription(description As String)
        End Sub

        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    Public Class ProgressPanel
        Inherits UserControl

        Private Const BarHeight As Integer = 12
        Private ReadOnly _caption As New System.Windows.Forms.Label With {.Text = "Please Wait", .AutoEllipsis = True}
        Private ReadOnly _description As New System.Windows.Forms.Label With {.Text = "Loading ...", .AutoEllipsis = True}
        Private ReadOnly _bar As New System.Windows.Forms.ProgressBar With {.Style = ProgressBarStyle.Marquee, .MarqueeAnimationSpeed = 30}
        Private _autoHeight As Boolean

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDescription As New DevExpress.Utils.AppearanceObject
        ''' <summary>
        ''' This stub only stores the value and never reads it, so it changes nothing on screen. In
        ''' DevExpress it sets the thickness of the elements in the bar-style wait animation.
        ''' </summary>
        Public Property BarAnimationElementThickness As Integer
        ''' <summary>
        ''' This stub only stores the value and draws no image. In DevExpress it moves the panel's
        ''' wait image sideways.
        ''' </summary>
        Public Property ImageHorzOffset As Integer

        Public Sub New()
            _caption.Font = New Font(Font.FontFamily, 12.0!)
            Controls.AddRange(New Control() {_caption, _description, _bar})
            AddHandler Appearance.Changed, AddressOf ApplyAppearance
            AddHandler AppearanceCaption.Changed, AddressOf ApplyAppearance
            AddHandler AppearanceDescription.Changed, AddressOf ApplyAppearance
        End Sub

        Public Property Caption As String
            Get
                Return _caption.Text
            End Get
            Set(value As String)
                _caption.Text = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description.Text
            End Get
            Set(value As String)
                _description.Text = value
            End Set
        End Property

        ''' <summary>True sizes the panel's height to its content.</summary>
        Public Property AutoHeight As Boolean
            Get
                Return _autoHeight
            End Get
            Set(value As Boolean)
                _autoHeight = value
                If value Then Height = ContentHeight()
                Parent?.PerformLayout()
            End Set
        End Property

        Private Function ContentHeight() As Integer
            Return Padding.Vertical + _caption.PreferredHeight + _description.PreferredHeight + BarHeight + 6
        End Function

        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            If Not _autoHeight Then Return MyBase.GetPreferredSize(proposedSize)
            Return New Size(Width, ContentHeight())
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim r = DisplayRectangle
            r.Inflate(-6, 0)
            Dim y = r.Top + Padding.Top
            _caption.SetBounds(r.Left, y, r.Width, _caption.PreferredHeight)
            y += _caption.Height
            _description.SetBounds(r.Left, y, r.Width, _description.PreferredHeight)
            y += _description.Height + 3
            _bar.SetBounds(r.Left, y, r.Width, BarHeight)
        End Sub

        Private Sub ApplyAppearance(sender As Object, e As EventArgs)
            If Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
            If AppearanceCaption.Font IsNot Nothing Then _caption.Font = AppearanceCaption.Font
            If AppearanceDescription.Font IsNot Nothing Then _description.Font = AppearanceDescription.Font
            If Not AppearanceCaption.ForeColor.IsEmpty Then _caption.ForeColor = AppearanceCaption.ForeColor
            If Not AppearanceDescription.ForeColor.IsEmpty Then _description.ForeColor = AppearanceDescription.ForeColor
            If _autoHeight Then Height = ContentHeight()
            PerformLayout()
        End Sub
    End Class
End Namespace
