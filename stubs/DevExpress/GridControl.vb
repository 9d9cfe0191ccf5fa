' Stand-in for DevExpress.XtraGrid.GridControl: a UserControl hosting a DataGridView driven by its MainView
' (a GridView), with a group panel above, a footer strip for column totals and an embedded navigator
' (a button that appends a row) below.
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Friend ReadOnly Grid As New DataGridView
        Friend ReadOnly NewItemRow As New DataGridView
        Private ReadOnly _footer As New Panel
        Private ReadOnly _groupPanel As New Label
        Private ReadOnly _navigator As New Panel
        Private _mainView As BaseView
        Private _dataSource As Object

        Public ReadOnly Property ViewCollection As New List(Of BaseView)

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.BackgroundColor = SystemColors.Window
            Grid.AllowUserToResizeRows = False
            Grid.ShowCellErrors = True
            NewItemRow.Name = "NewItemRow"
            NewItemRow.Dock = DockStyle.Bottom
            NewItemRow.Visible = False
            NewItemRow.ColumnHeadersVisible = False
            NewItemRow.AllowUserToAddRows = False
            NewItemRow.AllowUserToDeleteRows = False
            NewItemRow.AllowUserToResizeRows = False
            NewItemRow.ScrollBars = ScrollBars.None
            NewItemRow.BackgroundColor = SystemColors.Window
            NewItemRow.DefaultCellStyle.SelectionBackColor = SystemColors.Window
            NewItemRow.DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
            _footer.Dock = DockStyle.Bottom
            _footer.Height = 24
            _footer.Visible = False
            _footer.BackColor = SystemColors.Control
            _groupPanel.Dock = DockStyle.Top
            _groupPanel.Height = 24
            _groupPanel.TextAlign = ContentAlignment.MiddleLeft
            _groupPanel.BackColor = SystemColors.ControlDark
            _groupPanel.ForeColor = SystemColors.ControlLightLight
            _navigator.Dock = DockStyle.Bottom
            _navigator.Height = 26
            _navigator.Visible = False
            ' The embedded navigator in this stub has only an append button; the DevExpress
            ' embedded navigator also has buttons to move between records, remove a record, edit
            ' and more.
            Dim append As New Button With {.Name = "Append", .Text = "+", .Width = 30, .Dock = DockStyle.Left}
            AddHandler append.Click, Sub() TryCast(_mainView, GridView)?.AddNewRow()
            _navigator.Controls.Add(append)
            Controls.Add(Grid)
            Controls.Add(NewItemRow)
            Controls.Add(_footer)
            Controls.Add(_navigator)
            Controls.Add(_groupPanel)
            AddHandler _footer.Paint, AddressOf PaintFooter
            AddHandler Grid.Scroll, Sub() _footer.Invalidate()
            AddHandler Grid.ColumnWidthChanged, Sub() _footer.Invalidate()
            AddHandler Grid.ColumnDisplayIndexChanged, Sub() _footer.Invalidate()
            AddHandler Grid.Resize, Sub() _footer.Invalidate()
            AddHandler Grid.MouseUp, AddressOf OnGridMouseUp
        End Sub

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If _mainView Is value Then Return
                _mainView = value
                Dim view = TryCast(value, GridView)
                ' A view that is not a GridView is stored as MainView in this stub but never gets
                ' bound, drawn or given this control; DevExpress grids also work with other view
                ' kinds, such as card and layout views.
                If view Is Nothing Then Return
                view.GridControl = Me
                If _dataSource IsNot Nothing Then view.SetDataSource(_dataSource)
            End Set
        End Property

        ''' <summary>A DataTable (shown through its DefaultView, so a filter on that view filters the grid) or a DataView.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                TryCast(_mainView, GridView)?.SetDataSource(value)
            End Set
        End Property

        Public Property UseEmbeddedNavigator As Boolean
            Get
                Return _navigator.Visible
            End Get
            Set(value As Boolean)
                _navigator.Visible = value
            End Set
        End Property

        ''' <summary>
        ''' BeginInit does nothing in this stub; the real GridControl holds back its updates until
        ''' EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            TryCast(_mainView, GridView)?.ApplyOptions()
        End Sub

        ''' <summary>Shows the parts the view's options ask for.</summary>
        Friend Sub ApplyView(view As GridView)
            If view IsNot _mainView Then Return
            _footer.Visible = view.OptionsView.ShowFooter
            _groupPanel.Visible = view.OptionsView.ShowGroupPanel
            _groupPanel.Text = If(view.GroupedColumn Is Nothing, "", "  Grouped by: " & view.GroupedColumn.Caption)
            If view.Appearance.GroupPanel.Font IsNot Nothing Then _groupPanel.Font = view.Appearance.GroupPanel.Font
            If view.Appearance.FooterPanel.Font IsNot Nothing Then _footer.Font = view.Appearance.FooterPanel.Font
            _navigator.Enabled = view.OptionsBehavior.Editable
            _footer.Invalidate()
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            Grid.ContextMenuStrip = ContextMenuStrip
            If ContextMenuStrip IsNot Nothing Then
                RemoveHandler ContextMenuStrip.Opening, AddressOf OnMenuOpening
                AddHandler ContextMenuStrip.Opening, AddressOf OnMenuOpening
            End If
        End Sub

        Private Function HitAt(p As Point) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Dim hit = Grid.HitTest(p.X, p.Y)
            Dim col = If(hit.ColumnIndex >= 0, TryCast(Grid.Columns(hit.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn), Nothing)
            Return New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = hit.RowIndex, .Column = col}
        End Function

        Private Sub OnMenuOpening(sender As Object, e As CancelEventArgs)
            Dim menu = CType(sender, ContextMenuStrip)
            Dim view = TryCast(_mainView, GridView)
            If view Is Nothing OrElse menu IsNot ContextMenuStrip Then Return
            If menu.SourceControl IsNot Nothing AndAlso menu.SourceControl IsNot Grid AndAlso menu.SourceControl IsNot Me Then Return
            Dim args As New PopupMenuShowingEventArgs(menu, HitAt(Grid.PointToClient(Cursor.Position)))
            view.OnPopupMenuShowing(args)
            If Not args.Allow Then e.Cancel = True
        End Sub

        Private Sub OnGridMouseUp(sender As Object, e As MouseEventArgs)
            Dim view = TryCast(_mainView, GridView)
            If e.Button <> MouseButtons.Right OrElse ContextMenuStrip IsNot Nothing OrElse view Is Nothing Then Return
            Dim args As New PopupMenuShowingEventArgs(Nothing, HitAt(e.Location))
            view.OnPopupMenuShowing(args)
            If args.Allow AndAlso args.Menu IsNot Nothing Then args.Menu.Show(Grid, e.Location)
        End Sub

        ''' <summary>Draws each summed column's SummaryText under that column.</summary>
        Private Sub PaintFooter(sender As Object, e As PaintEventArgs)
            Dim view = TryCast(_mainView, GridView)
            If view Is Nothing Then Return
            For Each c In view.Columns
                If c.DgvColumn Is Nothing OrElse c.DgvColumn.DataGridView IsNot Grid OrElse Not c.DgvColumn.Visible Then Continue For
                If c.SummaryItem.SummaryType = SummaryItemType.None Then Continue For
                Dim r = Grid.GetColumnDisplayRectangle(c.DgvColumn.Index, False)
                If r.Width <= 4 Then Continue For
                Dim box As New Rectangle(r.X + 2, 2, r.Width - 4, _footer.Height - 4)
                TextRenderer.DrawText(e.Graphics, c.SummaryText, _footer.Font, box, _footer.ForeColor,
                                      TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub
    End Class
End Namespace
