' Stand-in for DevExpress XtraBars: bar items (BarItem, BarButtonItem, BarStaticItem) shown as labels in a
' RibbonStatusBar, and the item collections of the ribbon and of the status bar.

Namespace DevExpress.XtraBars
    Public Enum BarItemVisibility
        Always
        Never
    End Enum

    ''' <summary>An item of a ribbon or status bar; in the status bar it is shown as a status label.</summary>
    Public MustInherit Class BarItem
        Inherits Component

        Private _caption As String = ""

        Public Property Id As Integer
        Public Property Name As String = ""

        ''' <summary>The label that shows this item in a status bar.</summary>
        Friend ReadOnly Property StripItem As New ToolStripStatusLabel

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                StripItem.Text = _caption
            End Set
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then StripItem.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarItemAppearances
        Public ReadOnly Property Normal As New DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>A text item; its caption, colours and visibility show live in the status bar.</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Private _visibility As BarItemVisibility = BarItemVisibility.Always

        Public ReadOnly Property ItemAppearance As New BarItemAppearances

        Public Sub New()
            AddHandler ItemAppearance.Normal.Changed, AddressOf ApplyAppearance
        End Sub

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                StripItem.Visible = value <> BarItemVisibility.Never
            End Set
        End Property

        Private Sub ApplyAppearance(sender As Object, e As EventArgs)
            Dim a = ItemAppearance.Normal
            StripItem.BackColor = a.BackColor
            StripItem.ForeColor = a.ForeColor
            If a.Font IsNot Nothing Then StripItem.Font = a.Font
        End Sub
    End Class

    Public Class BarItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Public Sub AddRange(items As BarItem())
            For Each barItem In items
                Add(barItem)
            Next
        End Sub
    End Class

    ''' <summary>The items of a status bar, kept in step with the bar's ToolStrip items.</summary>
    Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Private ReadOnly _strip As ToolStrip

        Friend Sub New(strip As ToolStrip)
            _strip = strip
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            MyBase.InsertItem(index, item)
            _strip.Items.Insert(index, item.StripItem)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As BarItem)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            _strip.Items.Remove(Me(index).StripItem)
            MyBase.RemoveItem(index)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each barItem In Me
                _strip.Items.Remove(barItem.StripItem)
            Next
            MyBase.ClearItems()
        End Sub
    End Class
End Namespace
