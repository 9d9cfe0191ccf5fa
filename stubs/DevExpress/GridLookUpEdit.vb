' Stand-in for DevExpress.XtraEditors.GridLookUpEdit and SearchLookUpEdit with their Properties objects
' (Repository.RepositoryItemGridLookUpEdit / RepositoryItemSearchLookUpEdit): a read-only text box showing
' the DisplayMember of the row whose ValueMember equals EditValue, with a drop-down button (and a clear
' button when the designer asks for one). The drop-down is a DataGridView laid out by Properties.PopupView;
' the search lookup adds a search box over the visible columns.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItem

        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Private _nullText As String = ""
        Private _popupView As GridView

        ''' <summary>
        ''' PopupSizeable is only stored: the drop-down form built in this stub has no border and
        ''' fixed bounds, so it can never be resized, whereas in DevExpress True gives the popup a
        ''' size grip the user can drag.
        ''' </summary>
        Public Property PopupSizeable As Boolean = True
        Public ReadOnly Property AppearanceDropDown As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Buttons As New EditorButtonCollection

        ''' <summary>A DataTable or a (filtered) DataView.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>The text shown when no row matches EditValue.</summary>
        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                _nullText = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        Public Property PopupView As GridView
            Get
                Return _popupView
            End Get
            Set(value As GridView)
                _popupView = value
                OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>The drop-down's view (the PopupView, made on first use when none was set).</summary>
        Public ReadOnly Property View As GridView
            Get
                If _popupView Is Nothing Then PopupView = New GridView()
                Return _popupView
            End Get
        End Property
    End Class

    Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemGridLookUpEdit
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    ''' <summary>What the grid lookup and the search lookup share.</summary>
    Public MustInherit Class GridLookUpEditBase
        Inherits UserControl

        Private ReadOnly _item As RepositoryItemGridLookUpEdit
        Private ReadOnly _box As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Fill, .BackColor = SystemColors.Window}
        Private ReadOnly _dropButton As New Button With {.Name = "DropDown", .Text = "▼", .Width = 24, .Dock = DockStyle.Right, .TabStop = False}
        Private ReadOnly _clearButton As New Button With {.Name = "Clear", .Text = "×", .Width = 24, .Dock = DockStyle.Right, .TabStop = False, .Visible = False}
        Private _editValue As Object
        Private _source As Object
        Private _list As DataView
        Private _baseFilter As String = ""
        Private _boundView As GridView
        Private _drop As Form
        Private _dropGrid As DataGridView
        Private _search As TextBox

        Public Event EditValueChanged As EventHandler
        ''' <summary>
        ''' Only stored, and no menu is built from it here; in DevExpress the menu manager supplies
        ''' the editor's context menu.
        ''' </summary>
        Public Property MenuManager As Object

        Protected Sub New(item As RepositoryItemGridLookUpEdit)
            _item = item
            Controls.Add(_box)
            Controls.Add(_clearButton)
            Controls.Add(_dropButton)
            Size = New Size(200, 24)
            AddHandler item.PropertiesChanged, Sub() Rebind()
            AddHandler _dropButton.Click, Sub() ShowPopup()
            AddHandler _box.Click, Sub() ShowPopup()
            AddHandler _clearButton.Click, Sub() EditValue = Nothing
            AddHandler _box.KeyDown, AddressOf OnBoxKeyDown
            AddHandler Disposed, Sub() _drop?.Dispose()
        End Sub

        ''' <summary>The ValueMember value of the chosen row. It may be set before the data arrives.</summary>
        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If value Is DBNull.Value Then value = Nothing
                Dim old = _editValue
                _editValue = value
                SyncView()
                If Not Equals(old, value) Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The DisplayMember of the chosen row (NullText when none); setting "" clears the value.</summary>
        Public Overrides Property Text As String
            Get
                If _item Is Nothing Then Return ""
                Dim i = FindRow(KeyField, _editValue)
                If i < 0 OrElse Not _list.Table.Columns.Contains(_item.DisplayMember) Then Return _item.NullText
                Return _list(i)(_item.DisplayMember).ToString()
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then
                    EditValue = Nothing
                Else
                    Dim i = FindRow(_item.DisplayMember, value)
                    If i >= 0 Then EditValue = _list(i)(KeyField)
                End If
            End Set
        End Property

        Public Shadows Function Focus() As Boolean
            Return _box.Focus()
        End Function

        Private ReadOnly Property KeyField As String
            Get
                Return If(_item.ValueMember <> "", _item.ValueMember, _item.DisplayMember)
            End Get
        End Property

        Private Function FindRow(field As String, value As Object) As Integer
            If _list Is Nothing OrElse value Is Nothing OrElse Not _list.Table.Columns.Contains(field) Then Return -1
            Dim s = value.ToString()
            For i = 0 To _list.Count - 1
                If _list(i)(field).ToString() = s Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Follows Properties: a new DataSource, view, members or buttons.</summary>
        Private Sub Rebind()
            If _item.DataSource IsNot _source Then
                _source = _item.DataSource
                Dim dv = TryCast(_source, DataView)
                Dim table = If(TryCast(_source, DataTable), dv?.Table)
                _list = If(table Is Nothing, Nothing, New DataView(table, dv?.RowFilter, dv?.Sort, If(dv Is Nothing, DataViewRowState.CurrentRows, dv.RowStateFilter)))
                _baseFilter = If(_list Is Nothing, "", _list.RowFilter)
                _boundView = Nothing
            End If
            _clearButton.Visible = _item.Buttons.Any(Function(b) b.Kind = ButtonPredefines.Delete)
            If _item.Appearance.Font IsNot Nothing Then _box.Font = _item.Appearance.Font
            If _item.Appearance.ForeColor <> Color.Empty Then _box.ForeColor = _item.Appearance.ForeColor
            SyncView()
        End Sub

        ''' <summary>Puts the list in the popup view, focused on the chosen row, and shows the text.</summary>
        Private Sub SyncView()
            Dim view = _item.PopupView
            If view IsNot Nothing Then
                If _boundView IsNot view OrElse view.Data IsNot _list Then
                    _boundView = view
                    view.SetDataSource(_list)
                End If
                Dim i = FindRow(KeyField, _editValue)
                view.FocusedRowHandle = If(i >= 0, i, GridView.InvalidRowHandle)
            End If
            _box.Text = Text
        End Sub

        Private Sub OnBoxKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then
                ShowPopup()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Delete AndAlso _clearButton.Visible Then
                EditValue = Nothing
            End If
        End Sub

        Private Sub ShowPopup()
            If Not Enabled Then Return
            If _drop Is Nothing Then BuildPopup()
            Dim view = _item.View
            view.Attach(_dropGrid, True)
            SyncView()
            If _search IsNot Nothing Then _search.Text = ""
            If _item.AppearanceDropDown.Font IsNot Nothing Then _dropGrid.Font = _item.AppearanceDropDown.Font
            _drop.Bounds = New Rectangle(PointToScreen(New Point(0, Height)), New Size(Math.Max(Width, 280), 240))
            _drop.Show(FindForm())
            If _search IsNot Nothing Then _search.Focus() Else _dropGrid.Focus()
        End Sub

        Private Sub BuildPopup()
            _dropGrid = New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
                .AllowUserToAddRows = False, .RowHeadersVisible = False, .BackgroundColor = SystemColors.Window}
            _drop = New Form With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .KeyPreview = True}
            _drop.Controls.Add(_dropGrid)
            If TypeOf Me Is SearchLookUpEdit Then
                _search = New TextBox With {.Name = "Search", .Dock = DockStyle.Top}
                AddHandler _search.TextChanged, Sub() ApplySearch()
                AddHandler _search.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter AndAlso _dropGrid.CurrentRow IsNot Nothing Then Pick(_dropGrid.CurrentRow.Index)
                _drop.Controls.Add(_search)
            End If
            AddHandler _drop.Deactivate, Sub() _drop.Hide()
            AddHandler _drop.KeyDown, Sub(s, e) If e.KeyCode = Keys.Escape Then _drop.Hide()
            AddHandler _drop.VisibleChanged, Sub() If Not _drop.Visible Then PopupClosed()
            AddHandler _dropGrid.CellClick, Sub(s, e) If e.RowIndex >= 0 Then Pick(e.RowIndex)
            AddHandler _dropGrid.KeyDown, Sub(s, e)
                                              If e.KeyCode = Keys.Enter AndAlso _dropGrid.CurrentRow IsNot Nothing Then
                                                  Pick(_dropGrid.CurrentRow.Index)
                                                  e.Handled = True
                                              End If
                                          End Sub
        End Sub

        ''' <summary>Rows whose visible columns contain the search text (on top of the DataSource's own filter).</summary>
        Private Sub ApplySearch()
            If _list Is Nothing Then Return
            Dim text = _search.Text.Trim()
            Dim filter = _baseFilter
            If text <> "" Then
                Dim safe = text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
                Dim fields = _item.View.VisibleColumns.Select(Function(c) c.FieldName).Where(Function(f) _list.Table.Columns.Contains(f)).ToList()
                If fields.Count = 0 Then fields = _list.Table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList()
                Dim match = String.Join(" OR ", fields.Select(Function(f) "Convert([" & f.Replace("]", "\]") & "], 'System.String') LIKE '%" & safe & "%'"))
                filter = If(_baseFilter = "", match, "(" & _baseFilter & ") AND (" & match & ")")
            End If
            _list.RowFilter = filter
        End Sub

        Private Sub Pick(rowIndex As Integer)
            If _list Is Nothing OrElse rowIndex < 0 OrElse rowIndex >= _list.Count Then Return
            Dim value = _list(rowIndex)(KeyField)
            _drop.Hide()
            EditValue = value
        End Sub

        Private Sub PopupClosed()
            If _list IsNot Nothing AndAlso _list.RowFilter <> _baseFilter Then _list.RowFilter = _baseFilter
            SyncView()
        End Sub
    End Class

    Public Class GridLookUpEdit
        Inherits GridLookUpEditBase

        Public ReadOnly Property Properties As RepositoryItemGridLookUpEdit

        Public Sub New()
            Me.New(New RepositoryItemGridLookUpEdit())
        End Sub

        Private Sub New(item As RepositoryItemGridLookUpEdit)
            MyBase.New(item)
            Properties = item
        End Sub
    End Class

    Public Class SearchLookUpEdit
        Inherits GridLookUpEditBase

        Public ReadOnly Property Properties As RepositoryItemSearchLookUpEdit

        Public Sub New()
            Me.New(New RepositoryItemSearchLookUpEdit())
        End Sub

        Private Sub New(item As RepositoryItemSearchLookUpEdit)
            MyBase.New(item)
            Properties = item
        End Sub
    End Class
End Namespace
