' Stand-in for DevExpress XtraTab: XtraTabControl (a TabControl whose header strip can be hidden and which reports
' page changes), XtraTabPage (a TabPage that can be hidden) and TabPageChangedEventArgs.

Namespace DevExpress.XtraTab
    Public Class TabPageChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage

        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
    End Class

    Public Class XtraTabControl
        Inherits TabControl

        Private _showTabHeader As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Private _shownItemSize As Size
        Private _last As TabPage
        Private _busy As Boolean
        ' Every page ever added, in order, so a hidden page goes back to its place.
        Private ReadOnly _order As New List(Of TabPage)

        ''' <summary>Raised when the selected page changes (by the user or by code), not while the first page is added.</summary>
        Public Event SelectedPageChanged As EventHandler(Of TabPageChangedEventArgs)

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value Is Nothing OrElse Not TabPages.Contains(value) Then Return
                SelectedTab = value
                CheckPageChanged()
            End Set
        End Property

        ''' <summary>False hides the tab headers; pages then change only through code.</summary>
        Public Property ShowTabHeader As DevExpress.Utils.DefaultBoolean
            Get
                Return _showTabHeader
            End Get
            Set(value As DevExpress.Utils.DefaultBoolean)
                If value = _showTabHeader Then Return
                Dim hidden = _showTabHeader = DevExpress.Utils.DefaultBoolean.False
                _showTabHeader = value
                If value = DevExpress.Utils.DefaultBoolean.False Then
                    _shownItemSize = ItemSize
                    Appearance = TabAppearance.FlatButtons
                    SizeMode = TabSizeMode.Fixed
                    ItemSize = New Size(0, 1)
                ElseIf hidden Then
                    Appearance = TabAppearance.Normal
                    SizeMode = TabSizeMode.Normal
                    ItemSize = _shownItemSize
                End If
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                If _showTabHeader = DevExpress.Utils.DefaultBoolean.False Then Return ClientRectangle
                Return MyBase.DisplayRectangle
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckPageChanged()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, TabPage)
            If page IsNot Nothing AndAlso Not _order.Contains(page) Then _order.Add(page)
            CheckPageChanged()
        End Sub

        ''' <summary>Removes the page, or puts it back at its place among the shown pages; the selected page stays
        ''' selected while it is shown.</summary>
        Friend Sub SetPageVisible(page As XtraTabPage, visible As Boolean)
            Dim selected = CurrentPage()
            Dim selectedIndex = Math.Max(TabPages.IndexOf(selected), 0)
            _busy = True
            Try
                If Not visible Then
                    TabPages.Remove(page)
                ElseIf Not TabPages.Contains(page) Then
                    TabPages.Insert(_order.TakeWhile(Function(p) p IsNot page).Count(Function(p) TabPages.Contains(p)), page)
                End If
                If selected IsNot Nothing AndAlso TabPages.Contains(selected) Then
                    SelectedTab = selected
                ElseIf TabPages.Count > 0 Then
                    Me.SelectedIndex = Math.Min(selectedIndex, TabPages.Count - 1)
                End If
            Finally
                _busy = False
            End Try
            CheckPageChanged()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            ' Hidden pages are not among the controls, so they are disposed here.
            If disposing Then
                For Each p In _order.Where(Function(x) x.Parent Is Nothing).ToList()
                    p.Dispose()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Function CurrentPage() As TabPage
            Dim i = SelectedIndex
            If i < 0 OrElse i >= TabPages.Count Then Return Nothing
            Return TabPages(i)
        End Function

        Private Sub CheckPageChanged()
            If _busy Then Return
            Dim page = CurrentPage()
            If page Is _last Then Return
            Dim prev = _last
            _last = page
            If prev IsNot Nothing AndAlso page IsNot Nothing Then
                RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(TryCast(prev, XtraTabPage), TryCast(page, XtraTabPage)))
            End If
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        Private _pageVisible As Boolean = True
        Private _owner As XtraTabControl

        ''' <summary>False takes the page out of its tab control; True puts it back at its place.</summary>
        Public Property PageVisible As Boolean
            Get
                Return _pageVisible
            End Get
            Set(value As Boolean)
                If value = _pageVisible Then Return
                _pageVisible = value
                If TypeOf Parent Is XtraTabControl Then _owner = Parent
                If _owner IsNot Nothing Then _owner.SetPageVisible(Me, value)
            End Set
        End Property
    End Class
End Namespace
