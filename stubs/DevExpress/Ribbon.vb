' Stand-in for DevExpress XtraBars.Ribbon: RibbonForm (a plain Form), an invisible RibbonControl, RibbonPage and
' RibbonStatusBar (a StatusStrip docked at the bottom that shows bar items).

Namespace DevExpress.XtraBars.Ribbon
    Public Enum RibbonVisibility
        Auto
        Visible
        Hidden
    End Enum

    Public Class RibbonFormIconOptions
        Public Property SvgImageColorizationMode As DevExpress.Utils.SvgImageColorizationMode
    End Class

    ''' <summary>Base of the program's forms: a Form that also holds its (never shown) ribbon.</summary>
    Public Class RibbonForm
        Inherits Form

        Public Property Ribbon As RibbonControl
        Public Property RibbonVisibility As RibbonVisibility
        Public Property FormBorderEffect As DevExpress.XtraEditors.FormBorderEffect
        Public ReadOnly Property IconOptions As New RibbonFormIconOptions
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf ApplyAppearance
        End Sub

        Private Sub ApplyAppearance(sender As Object, e As EventArgs)
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
        End Sub
    End Class

    ''' <summary>Holds the ribbon's items; it is never shown and takes no room (height 0, not visible).</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ExpandCollapseItem As BarItem = New BarButtonItem
        Public ReadOnly Property SearchEditItem As BarItem = New BarButtonItem
        Public ReadOnly Property Items As New BarItemCollection
        Public Property MaxItemId As Integer

        Public Sub New()
            Visible = False
            TabStop = False
        End Sub

        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, width, 0, specified)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RibbonPage
        Inherits Component

        Public Property Name As String = ""
        Public Property Text As String = ""
    End Class

    ''' <summary>Status bar at the bottom of a form; ItemLinks.Add(item) shows a bar item in it, in order.</summary>
    Public Class RibbonStatusBar
        Inherits StatusStrip

        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As BarItemLinkCollection

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
            Dock = DockStyle.Bottom
        End Sub
    End Class
End Namespace
