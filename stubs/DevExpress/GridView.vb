' Stand-in for DevExpress.XtraGrid.Views.Grid.GridView (with its option objects, event args and enums),
' DevExpress.XtraGrid.Views.Base (BaseView, FocusedRowChangedEventArgs) and a placeholder for
' DevExpress.XtraGrid.Views.Grid.ViewInfo: a component that lays out and drives the DataGridView of its
' GridControl (or of a lookup's drop-down) over a DataView. Row handles are row indexes in that DataView.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Base
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer

        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    ''' <summary>Where a point of the grid falls: a row handle and a column.</summary>
    Public Class GridHitInfo
        Public Property RowHandle As Integer
        Public Property Column As GridColumn
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
    End Enum

    Public Enum DrawFocusRectStyle
        [Default]
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    ''' <summary>Raised for each cell before it is painted; Appearance restyles that cell only.</summary>
    Public Class RowCellStyleEventArgs
        Inherits EventArgs

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Appearance = appearance
        End Sub
    End Class

    ''' <summary>Raised before the grid's context menu opens; Allow = False keeps it closed.</summary>
    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs

        Public Property Menu As ContextMenuStrip
        Public Property Allow As Boolean = True
        Public ReadOnly Property HitInfo As ViewInfo.GridHitInfo

        Public Sub New(menu As ContextMenuStrip, hitInfo As ViewInfo.GridHitInfo)
            Me.Menu = menu
            Me.HitInfo = hitInfo
        End Sub
    End Class

    Public MustInherit Class GridOptionsBase
        Friend View As GridView

        Protected Sub SetValue(Of T)(ByRef field As T, value As T)
            field = value
            If View IsNot Nothing Then View.ApplyOptions()
        End Sub
    End Class

    Public Class GridOptionsBehavior
        Inherits GridOptionsBase
        Private _editable As Boolean = True
        Private _allowAddRows As DefaultBoolean = DefaultBoolean.Default

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                SetValue(_editable, value)
            End Set
        End Property

        ''' <summary>True shows the new-item row at the bottom of the grid.</summary>
        Public Property AllowAddRows As DefaultBoolean
            Get
                Return _allowAddRows
            End Get
            Set(value As DefaultBoolean)
                SetValue(_allowAddRows, value)
            End Set
        End Property
    End Class

    Public Class GridOptionsSelection
        Inherits GridOptionsBase
        Private _multiSelect As Boolean
        Private _mode As GridMultiSelectMode = GridMultiSelectMode.RowSelect

        Public Property InvertSelection As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True

        Public Property MultiSelect As Boolean
            Get
                Return _multiSelect
            End Get
            Set(value As Boolean)
                SetValue(_multiSelect, value)
            End Set
        End Property

        Public Property MultiSelectMode As GridMultiSelectMode
            Get
                Return _mode
            End Get
            Set(value As GridMultiSelectMode)
                SetValue(_mode, value)
            End Set
        End Property
    End Class

    Public Class GridOptionsView
        Inherits GridOptionsBase
        Private _showFooter As Boolean
        Private _showGroupPanel As Boolean = True
        Private _columnAutoWidth As Boolean = True
        Private _rowAutoHeight As Boolean
        Private _showIndicator As Boolean = True

        Public Property ShowFooter As Boolean
            Get
                Return _showFooter
            End Get
            Set(value As Boolean)
                SetValue(_showFooter, value)
            End Set
        End Property

        Public Property ShowGroupPanel As Boolean
            Get
                Return _showGroupPanel
            End Get
            Set(value As Boolean)
                SetValue(_showGroupPanel, value)
            End Set
        End Property

        Public Property ColumnAutoWidth As Boolean
            Get
                Return _columnAutoWidth
            End Get
            Set(value As Boolean)
                SetValue(_columnAutoWidth, value)
            End Set
        End Property

        Public Property RowAutoHeight As Boolean
            Get
                Return _rowAutoHeight
            End Get
            Set(value As Boolean)
                SetValue(_rowAutoHeight, value)
            End Set
        End Property

        Public Property ShowIndicator As Boolean
            Get
                Return _showIndicator
            End Get
            Set(value As Boolean)
                SetValue(_showIndicator, value)
            End Set
        End Property
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property GroupButton As New AppearanceObject
        Public ReadOnly Property GroupFooter As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
    End Class

    Public Class GridView
        Inherits BaseView

        Friend Const InvalidRowHandle As Integer = Integer.MinValue

        Friend Grid As DataGridView
        ''' <summary>
        ''' The new-item row in this stub is a separate one-row DataGridView under the grid, so no
        ''' row handle ever refers to it and FocusedRowHandle never reports it; in DevExpress it is
        ''' a row of the view itself, with the handle GridControl.NewItemRowHandle.
        ''' </summary>
        Friend NewItemRow As DataGridView
        Friend Data As DataView
        Friend ReadOnly VisibleColumns As New List(Of GridColumn)
        Friend GroupedColumn As GridColumn
        Private _gridControl As GridControl
        Private _popup As Boolean
        Private _focused As Integer = InvalidRowHandle
        Private _lastFocused As Integer = InvalidRowHandle
        Private _suspended As Boolean
        Private _moving As Boolean
        Private _focusColumn As DataGridViewColumn
        Private _cellLost As Boolean
        Private _validating As DataGridView
        Private _rowHeight As Integer = -1

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property DataController As DevExpress.Data.DataController
        Public ReadOnly Property GroupSummary As New GridGroupSummaryItemCollection
        Public Property FocusRectStyle As DrawFocusRectStyle

        Public Event RowCellStyle As EventHandler(Of RowCellStyleEventArgs)
        Public Event FocusedRowChanged As EventHandler(Of FocusedRowChangedEventArgs)
        Public Event ValidatingEditor As EventHandler(Of BaseContainerValidateEditorEventArgs)
        Public Event PopupMenuShowing As EventHandler(Of PopupMenuShowingEventArgs)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            DataController = New DevExpress.Data.DataController(Me)
            OptionsBehavior.View = Me
            OptionsSelection.View = Me
            OptionsView.View = Me
        End Sub

        Public Property GridControl As GridControl
            Get
                Return _gridControl
            End Get
            Set(value As GridControl)
                If _gridControl Is value Then Return
                _gridControl = value
                If value Is Nothing Then Return
                If value.MainView IsNot Me Then value.MainView = Me
                NewItemRow = value.NewItemRow
                Attach(value.Grid, False)
            End Set
        End Property

        Public Property RowHeight As Integer
            Get
                Return _rowHeight
            End Get
            Set(value As Integer)
                _rowHeight = value
                ApplyOptions()
            End Set
        End Property

        ''' <summary>Data rows shown (after filtering); the new-item row is not one of them.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return If(Data Is Nothing, 0, Data.Count)
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                If Bound AndAlso Grid.CurrentCell IsNot Nothing Then Return Grid.CurrentCell.RowIndex
                If _focused >= 0 AndAlso _focused >= RowCount Then Return If(RowCount > 0, RowCount - 1, InvalidRowHandle)
                Return _focused
            End Get
            Set(value As Integer)
                MoveFocus(value)
                RaiseFocusedRowChanged(False)
            End Set
        End Property

        Public ReadOnly Property FocusedColumn As GridColumn
            Get
                Dim g = If(_validating, Grid)
                If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return VisibleColumns.FirstOrDefault()
                Return TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, GridColumn)
            End Get
        End Property

        ''' <summary>The raw value of a cell; Nothing for an invalid row handle or an unknown field.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            If Data Is Nothing OrElse fieldName Is Nothing OrElse Not Data.Table.Columns.Contains(fieldName) Then Return Nothing
            If rowHandle < 0 OrElse rowHandle >= RowCount Then Return Nothing
            Return Data(rowHandle)(fieldName)
        End Function

        ''' <summary>The cell text as shown: "Checked"/"Unchecked" for Booleans, numbers by the column's DisplayFormat.</summary>
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return FormatValue(column, GetRowCellValue(rowHandle, column.FieldName))
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        ''' <summary>Handles of the selected data rows, in row order.</summary>
        Public Function GetSelectedRows() As Integer()
            Dim rows As New SortedSet(Of Integer)
            If Bound Then
                If Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                    For Each r As DataGridViewRow In Grid.SelectedRows
                        rows.Add(r.Index)
                    Next
                Else
                    For Each c As DataGridViewCell In Grid.SelectedCells
                        rows.Add(c.RowIndex)
                    Next
                End If
            ElseIf FocusedRowHandle >= 0 Then
                rows.Add(FocusedRowHandle)
            End If
            Dim n = RowCount
            Return rows.Where(Function(r) r >= 0 AndAlso r < n).ToArray()
        End Function

        Public Sub ClearSelection()
            If Bound Then Grid.ClearSelection()
        End Sub

        ''' <summary>Sizes each shown column to its caption and the widest text of its first 500 rows.</summary>
        Public Sub BestFitColumns()
            If Not Bound Then Return
            ApplyLayout()
            Dim font = If(Grid.DefaultCellStyle.Font, Grid.Font)
            Dim headerFont = If(Grid.ColumnHeadersDefaultCellStyle.Font, font)
            For Each c In VisibleColumns
                If c.DgvColumn Is Nothing OrElse c.DgvColumn.DataGridView IsNot Grid Then Continue For
                Dim w = TextRenderer.MeasureText(c.HeaderText, headerFont).Width + 24
                For i = 0 To Math.Min(RowCount, 500) - 1
                    w = Math.Max(w, TextRenderer.MeasureText(FormatValue(c, Data(i)(c.FieldName)), font).Width + 10)
                Next
                If Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill Then c.DgvColumn.FillWeight = w Else c.DgvColumn.Width = w
            Next
        End Sub

        Public Sub RefreshData()
            ApplyLayout()
            If Grid IsNot Nothing Then Grid.Invalidate()
        End Sub

        Public Sub Focus()
            If Grid IsNot Nothing Then Grid.Focus()
        End Sub

        ''' <summary>Adds an empty row to the data and starts editing its first visible cell.</summary>
        Public Sub AddNewRow()
            If Data Is Nothing OrElse Not OptionsBehavior.Editable OrElse _popup Then Return
            If Bound Then Grid.EndEdit()
            ' Here the empty row goes into the DataTable at once, even if the user then types
            ' nothing; in DevExpress AddNewRow opens a new row in the view, and the data source
            ' keeps it only once the row is posted, for example by UpdateCurrentRow or by moving
            ' the focus off it.
            Dim row = Data.Table.NewRow()
            Data.Table.Rows.Add(row)
            For i = 0 To Data.Count - 1
                If Data(i).Row Is row Then
                    FocusedRowHandle = i
                    If Bound AndAlso Grid.CurrentCell IsNot Nothing Then
                        Grid.Focus()
                        Grid.BeginEdit(True)
                    End If
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, which never builds group rows; in DevExpress it collapses
        ''' every group row of the view.
        ''' </summary>
        Public Sub CollapseAllGroups()
        End Sub

        Public Overrides Sub EndInit()
            ApplyOptions()
        End Sub

        ' ---- machinery shared with GridControl, GridColumn and the lookups ----

        Private ReadOnly Property Bound As Boolean
            Get
                Return Grid IsNot Nothing AndAlso Data IsNot Nothing AndAlso Grid.DataSource Is Data
            End Get
        End Property

        Friend Sub Attach(dgv As DataGridView, popup As Boolean)
            If Grid IsNot Nothing Then Return
            Grid = dgv
            _popup = popup
            dgv.AutoGenerateColumns = False
            AddHandler dgv.CellFormatting, AddressOf OnCellFormatting
            AddHandler dgv.CellPainting, AddressOf OnCellPainting
            AddHandler dgv.CellValidating, AddressOf OnCellValidating
            AddHandler dgv.CellEndEdit, AddressOf OnCellEndEdit
            AddHandler dgv.DataError, AddressOf OnDataError
            AddHandler dgv.EditingControlShowing, AddressOf OnEditingControlShowing
            AddHandler dgv.CurrentCellChanged, AddressOf OnCurrentCellChanged
            AddHandler dgv.Leave, AddressOf OnLeave
            If NewItemRow IsNot Nothing Then
                AddHandler NewItemRow.CellValidating, AddressOf OnCellValidating
                AddHandler NewItemRow.CellEndEdit, AddressOf OnCellEndEdit
                AddHandler NewItemRow.EditingControlShowing, AddressOf OnEditingControlShowing
                AddHandler NewItemRow.CellFormatting, AddressOf OnNewItemFormatting
                AddHandler NewItemRow.Leave, Sub() CommitNewItemRow()
                AddHandler NewItemRow.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then CommitNewItemRow()
                AddHandler dgv.ColumnWidthChanged, Sub() SyncNewItemRow()
            End If
            ApplyOptions()
            BuildGridColumns()
        End Sub

        ''' <summary>Binds a DataTable (through its DefaultView) or a DataView; no columns yet means one per field.</summary>
        Friend Sub SetDataSource(source As Object)
            If Data IsNot Nothing Then RemoveHandler Data.ListChanged, AddressOf OnListChanged
            Data = If(TryCast(source, DataView), TryCast(source, DataTable)?.DefaultView)
            If Data IsNot Nothing Then AddHandler Data.ListChanged, AddressOf OnListChanged
            GroupedColumn = Nothing
            If Columns.Count = 0 AndAlso Data IsNot Nothing Then
                Suspend(Sub()
                            For Each dc As DataColumn In Data.Table.Columns
                                Columns.Add(New GridColumn With {.FieldName = dc.ColumnName, .Name = "col" & dc.ColumnName, .Caption = dc.ColumnName, .Visible = True})
                            Next
                        End Sub)
            Else
                BuildGridColumns()
            End If
            MoveFocus(If(RowCount > 0, 0, InvalidRowHandle))
            RaiseFocusedRowChanged(True)
        End Sub

        Friend Sub Suspend(work As Action)
            Dim was = _suspended
            _suspended = True
            Try
                work()
            Finally
                _suspended = was
            End Try
            ColumnsChanged()
        End Sub

        Friend Sub ColumnsChanged()
            If Not _suspended Then BuildGridColumns()
        End Sub

        Private Sub BuildGridColumns()
            If Grid Is Nothing OrElse _suspended Then Return
            _moving = True
            Try
                FillGridColumns()
            Finally
                _moving = False
            End Try
            ApplyOptions()
            ApplyLayout()
        End Sub

        Private Sub FillGridColumns()
            Grid.DataSource = Nothing
            Grid.Columns.Clear()
            If Data Is Nothing Then Return
            For Each c In Columns
                c.DgvColumn = Nothing
                If c.FieldName = "" OrElse Not Data.Table.Columns.Contains(c.FieldName) Then Continue For
                Dim dgc As DataGridViewColumn
                Dim type = Data.Table.Columns(c.FieldName).DataType
                If type Is GetType(Boolean) Then
                    dgc = New DataGridViewCheckBoxColumn()
                Else
                    dgc = New DataGridViewTextBoxColumn()
                    ' Numbers stand on the right unless the column says otherwise.
                    If type.IsPrimitive OrElse type Is GetType(Decimal) Then dgc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                dgc.DataPropertyName = c.FieldName
                dgc.Name = c.FieldName
                dgc.SortMode = DataGridViewColumnSortMode.Automatic
                dgc.Tag = c
                c.DgvColumn = dgc
                Grid.Columns.Add(dgc)
            Next
            Grid.DataSource = Data
        End Sub

        Friend Sub SetColumnVisible(c As GridColumn, visible As Boolean, index As Integer)
            Dim i = VisibleColumns.IndexOf(c)
            If Not visible Then
                If i >= 0 Then VisibleColumns.RemoveAt(i)
            ElseIf index < 0 Then
                If i < 0 Then VisibleColumns.Add(c)
            Else
                If i >= 0 Then VisibleColumns.RemoveAt(i)
                VisibleColumns.Insert(Math.Min(index, VisibleColumns.Count), c)
            End If
            ApplyLayout()
        End Sub

        Friend Sub ApplyLayout()
            If Grid Is Nothing Then Return
            ' Shown columns first in their order, then the hidden ones.
            Dim order = VisibleColumns.Concat(Columns.Where(Function(c) Not VisibleColumns.Contains(c))) _
                .Select(Function(c) c.DgvColumn).Where(Function(d) d IsNot Nothing AndAlso d.DataGridView Is Grid).ToList()
            If Not order.SequenceEqual(order.OrderBy(Function(d) d.DisplayIndex)) Then
                ' Moving each column to the end in turn leaves them in order (the index past the end is
                ' accepted by some runtimes and refused by others).
                For Each d In order
                    Try
                        d.DisplayIndex = Grid.Columns.Count
                    Catch ex As ArgumentOutOfRangeException
                        d.DisplayIndex = Grid.Columns.Count - 1
                    End Try
                Next
            End If
            For Each c In Columns
                If c.DgvColumn Is Nothing OrElse c.DgvColumn.DataGridView IsNot Grid Then Continue For
                c.DgvColumn.Visible = VisibleColumns.Contains(c)
                c.ApplyLooks()
            Next
            ' Hiding the current cell's column drops the focus; it comes back to the same row.
            If Bound AndAlso Grid.CurrentCell Is Nothing AndAlso _focused >= 0 AndAlso _focused < RowCount Then MoveFocus(_focused)
            ' A focus left on a hidden column goes to the first shown one.
            If Bound AndAlso Grid.CurrentCell IsNot Nothing AndAlso Not Grid.CurrentCell.OwningColumn.Visible Then MoveFocus(Grid.CurrentCell.RowIndex)
            If _gridControl IsNot Nothing Then _gridControl.ApplyView(Me)
        End Sub

        Friend Sub ApplyOptions()
            If Grid Is Nothing Then Return
            Dim editable = OptionsBehavior.Editable AndAlso Not _popup
            Grid.ReadOnly = Not editable
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.MultiSelect = OptionsSelection.MultiSelect AndAlso Not _popup
            Dim cellSelect = OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect AndAlso Not _popup
            Grid.SelectionMode = If(cellSelect, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            Grid.RowHeadersVisible = OptionsView.ShowIndicator AndAlso Not _popup
            Grid.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            Grid.AutoSizeRowsMode = If(OptionsView.RowAutoHeight, DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None)
            If _rowHeight > 0 Then Grid.RowTemplate.Height = _rowHeight
            If Appearance.Row.Font IsNot Nothing Then Grid.DefaultCellStyle.Font = Appearance.Row.Font
            If Appearance.HeaderPanel.Font IsNot Nothing Then Grid.ColumnHeadersDefaultCellStyle.Font = Appearance.HeaderPanel.Font
            If _gridControl IsNot Nothing Then _gridControl.ApplyView(Me)
            SyncNewItemRow()
        End Sub

        ''' <summary>
        ''' The new-item row (shown when rows may be added) is a one-row strip under the grid with the
        ''' grid's shown columns; what is typed there becomes a new data row when the strip is left.
        ''' </summary>
        Private Sub SyncNewItemRow()
            Dim strip = NewItemRow
            If strip Is Nothing Then Return
            strip.Visible = Bound AndAlso OptionsBehavior.Editable AndAlso OptionsBehavior.AllowAddRows = DefaultBoolean.True
            If Not strip.Visible Then Return
            Dim shown = VisibleColumns.Where(Function(c) c.DgvColumn IsNot Nothing AndAlso c.DgvColumn.DataGridView Is Grid).ToList()
            If strip.Columns.Count <> shown.Count OrElse Enumerable.Range(0, shown.Count).Any(Function(i) strip.Columns(i).Tag IsNot shown(i)) Then
                strip.Rows.Clear()
                strip.Columns.Clear()
                For Each c In shown
                    strip.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c.FieldName, .Tag = c, .SortMode = DataGridViewColumnSortMode.NotSortable})
                Next
                If shown.Count > 0 Then strip.Rows.Add()
            End If
            For i = 0 To shown.Count - 1
                strip.Columns(i).Width = shown(i).DgvColumn.Width
            Next
            strip.RowHeadersVisible = Grid.RowHeadersVisible
            strip.RowHeadersWidth = Grid.RowHeadersWidth
            strip.DefaultCellStyle.Font = Grid.DefaultCellStyle.Font
            strip.Height = If(strip.Rows.Count > 0, strip.Rows(0).Height, 22) + 3
        End Sub

        Private Sub CommitNewItemRow()
            Dim strip = NewItemRow
            If Data Is Nothing OrElse strip.Rows.Count = 0 Then Return
            If strip.IsCurrentCellInEditMode AndAlso Not strip.EndEdit() Then Return
            Dim cells = strip.Rows(0).Cells.Cast(Of DataGridViewCell)().ToList()
            If cells.All(Function(x) CStr(x.Value) = "") Then Return
            Dim row = Data.Table.NewRow()
            For Each cell In cells
                Dim field = CType(strip.Columns(cell.ColumnIndex).Tag, GridColumn).FieldName
                Try
                    If CStr(cell.Value) <> "" Then row(field) = Convert.ChangeType(cell.Value, Data.Table.Columns(field).DataType)
                Catch ex As Exception
                End Try
                cell.Value = Nothing
            Next
            Data.Table.Rows.Add(row)
        End Sub

        Private Sub OnNewItemFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim strip = NewItemRow
            If e.ColumnIndex <> 0 OrElse e.RowIndex <> 0 OrElse strip.ContainsFocus Then Return
            If strip.Rows(0).Cells.Cast(Of DataGridViewCell)().All(Function(x) CStr(x.Value) = "") Then
                e.Value = "Click here to add a new row"
                e.CellStyle.ForeColor = SystemColors.GrayText
                e.FormattingApplied = True
            End If
        End Sub

        Friend Sub GroupBy(c As GridColumn)
            If Data Is Nothing OrElse Not Data.Table.Columns.Contains(c.FieldName) Then Return
            GroupedColumn = c
            ' Grouping in this stub only sorts the rows by the column and puts an ascending glyph
            ' on its header; no group rows are made, so handles stay plain data-row indexes and
            ' RowCount counts only data rows, unlike DevExpress, where each group gets its own row
            ' with a negative handle.
            Data.Sort = "[" & c.FieldName.Replace("]", "\]") & "] ASC"
            If c.DgvColumn IsNot Nothing Then c.DgvColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
            If _gridControl IsNot Nothing Then _gridControl.ApplyView(Me)
        End Sub

        ''' <summary>Sum of a field over the rows shown (non-numbers count as 0).</summary>
        Friend Function SumOf(fieldName As String) As Double
            Dim total As Double = 0
            For i = 0 To RowCount - 1
                Dim v = GetRowCellValue(i, fieldName)
                Dim d As Double
                If v IsNot Nothing AndAlso v IsNot DBNull.Value AndAlso Double.TryParse(v.ToString(), d) Then total += d
            Next
            Return total
        End Function

        Friend Sub OnPopupMenuShowing(e As PopupMenuShowingEventArgs)
            RaiseEvent PopupMenuShowing(Me, e)
        End Sub

        Friend Shared Function FormatValue(column As GridColumn, value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            If TypeOf value Is Boolean Then Return If(CBool(value), "Checked", "Unchecked")
            Dim fs = column.DisplayFormat.FormatString
            If fs <> "" AndAlso column.DisplayFormat.FormatType <> FormatType.None AndAlso TypeOf value IsNot String AndAlso TypeOf value Is IFormattable Then
                If fs.Contains("{") Then Return String.Format(fs, value)
                Return CType(value, IFormattable).ToString(fs, Nothing)
            End If
            Return value.ToString()
        End Function

        Friend Shared Function ToAlignment(a As HorzAlignment, fallback As DataGridViewContentAlignment) As DataGridViewContentAlignment
            Select Case a
                Case HorzAlignment.Near : Return DataGridViewContentAlignment.MiddleLeft
                Case HorzAlignment.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case HorzAlignment.Far : Return DataGridViewContentAlignment.MiddleRight
                Case Else : Return fallback
            End Select
        End Function

        Private Sub MoveFocus(rowHandle As Integer)
            _focused = rowHandle
            If Not Bound Then Return
            Dim cell = FirstVisibleCell(rowHandle)
            _moving = True
            Try
                If cell IsNot Nothing OrElse rowHandle < 0 Then Grid.CurrentCell = cell
            Catch ex As InvalidOperationException
            Finally
                _moving = False
            End Try
        End Sub

        Private Function FirstVisibleCell(rowHandle As Integer) As DataGridViewCell
            If rowHandle < 0 OrElse rowHandle >= Grid.Rows.Count Then Return Nothing
            Dim col = VisibleColumns.FirstOrDefault(Function(c) c.DgvColumn IsNot Nothing AndAlso c.DgvColumn.DataGridView Is Grid)
            If col Is Nothing Then Return Nothing
            Return Grid(col.DgvColumn.Index, rowHandle)
        End Function

        Private Sub RaiseFocusedRowChanged(always As Boolean)
            Dim now = FocusedRowHandle
            If Not always AndAlso now = _lastFocused Then Return
            Dim prev = _lastFocused
            _lastFocused = now
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, now))
        End Sub

        Private Function ColumnAt(index As Integer) As GridColumn
            If index < 0 OrElse index >= Grid.Columns.Count Then Return Nothing
            Return TryCast(Grid.Columns(index).Tag, GridColumn)
        End Function

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim col = ColumnAt(e.ColumnIndex)
            If col Is Nothing Then Return
            If e.RowIndex < 0 Then Return
            If TypeOf Grid.Columns(e.ColumnIndex) IsNot DataGridViewCheckBoxColumn Then
                e.Value = FormatValue(col, e.Value)
                e.FormattingApplied = True
            End If
            e.CellStyle.Alignment = ToAlignment(col.AppearanceCell.TextOptions.HAlignment, e.CellStyle.Alignment)
            If col.AppearanceCell.TextOptions.WordWrap = WordWrap.Wrap Then e.CellStyle.WrapMode = DataGridViewTriState.True
            If e.RowIndex >= RowCount Then Return
            Dim font = If(e.CellStyle.Font, Grid.Font)
            Dim look As New AppearanceObject With {.Font = font}
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(e.RowIndex, col, look))
            If look.ForeColor <> Color.Empty Then
                e.CellStyle.ForeColor = look.ForeColor
                e.CellStyle.SelectionForeColor = look.ForeColor
            End If
            If look.BackColor <> Color.Empty Then e.CellStyle.BackColor = look.BackColor
            If look.Font IsNot Nothing AndAlso look.Font IsNot font Then e.CellStyle.Font = look.Font
        End Sub

        ''' <summary>Header text drawn with the column's header alignment (not every runtime applies the header style).</summary>
        Private Sub OnCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex <> -1 Then Return
            Dim col = ColumnAt(e.ColumnIndex)
            If col Is Nothing OrElse col.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Default Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
            Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
            Select Case col.AppearanceHeader.TextOptions.HAlignment
                Case HorzAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case HorzAlignment.Far : flags = flags Or TextFormatFlags.Right
            End Select
            TextRenderer.DrawText(e.Graphics, col.HeaderText, e.CellStyle.Font, Rectangle.Inflate(e.CellBounds, -4, 0), e.CellStyle.ForeColor, flags)
            e.Handled = True
        End Sub

        ''' <summary>Before an edited cell is committed: the column's mask first, then ValidatingEditor.</summary>
        Private Sub OnCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
            Dim g = CType(sender, DataGridView)
            If e.RowIndex < 0 OrElse Not g.IsCurrentCellInEditMode Then Return
            Dim col = TryCast(g.Columns(e.ColumnIndex).Tag, GridColumn)
            If col Is Nothing Then Return
            Dim text = If(e.FormattedValue, "").ToString()
            ' Only a changed text is validated, so tabbing through a cell keeps its value.
            If text = FormatValue(col, g(e.ColumnIndex, e.RowIndex).Value) Then Return
            Dim errorText = ""
            Dim edit = TryCast(col.ColumnEdit, RepositoryItemTextEdit)
            If edit IsNot Nothing AndAlso Not edit.IsTextAllowed(text, True) Then
                errorText = "Invalid value"
            Else
                Dim args As New BaseContainerValidateEditorEventArgs(text)
                _validating = g
                Try
                    RaiseEvent ValidatingEditor(Me, args)
                Finally
                    _validating = Nothing
                End Try
                If Not args.Valid Then errorText = If(args.ErrorText <> "", args.ErrorText, "Invalid value")
            End If
            g.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = errorText
            If errorText <> "" Then e.Cancel = True
        End Sub

        Private Sub OnCellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 Then CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
            If _gridControl IsNot Nothing Then _gridControl.ApplyView(Me)
        End Sub

        Private Sub OnDataError(sender As Object, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 Then
                Grid.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = e.Exception.Message
                e.Cancel = True
            End If
        End Sub

        ''' <summary>The in-cell text box takes the column editor's MaxLength and casing.</summary>
        Private Sub OnEditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            Dim box = TryCast(e.Control, TextBox)
            If box Is Nothing Then Return
            Dim g = CType(sender, DataGridView)
            Dim edit = TryCast(TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, GridColumn)?.ColumnEdit, RepositoryItemTextEdit)
            box.MaxLength = If(edit IsNot Nothing AndAlso edit.MaxLength > 0, edit.MaxLength, 32767)
            box.CharacterCasing = If(edit IsNot Nothing, edit.CharacterCasing, CharacterCasing.Normal)
            RemoveHandler box.KeyPress, AddressOf OnCellKeyPress
            AddHandler box.KeyPress, AddressOf OnCellKeyPress
        End Sub

        ''' <summary>As in the editors, a typed character that leaves text the column's mask can never accept is refused.</summary>
        Private Sub OnCellKeyPress(sender As Object, e As KeyPressEventArgs)
            Dim box = CType(sender, TextBox)
            Dim g = TryCast(sender, IDataGridViewEditingControl)?.EditingControlDataGridView
            If g Is Nothing OrElse g.CurrentCell Is Nothing OrElse Char.IsControl(e.KeyChar) Then Return
            Dim edit = TryCast(TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, GridColumn)?.ColumnEdit, RepositoryItemTextEdit)
            Dim start = Math.Min(box.SelectionStart, box.Text.Length)
            Dim after = box.Text.Remove(start, Math.Min(box.SelectionLength, box.Text.Length - start)).Insert(start, e.KeyChar)
            If edit IsNot Nothing AndAlso Not edit.IsTextAllowed(after) Then e.Handled = True
        End Sub

        ''' <summary>Leaving the grid commits the row being edited, so a typed new row lands in the table.</summary>
        Private Sub OnLeave(sender As Object, e As EventArgs)
            If Not Bound OrElse _popup Then Return
            If Not Grid.EndEdit() OrElse Grid.CurrentRow Is Nothing Then Return
            Try
                CType(Grid.BindingContext(Grid.DataSource), CurrencyManager).EndCurrentEdit()
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' When the rows are rebuilt (sort, filter) the runtime puts the current cell back in the grid's first
        ''' column, whatever its place, and scrolls to it: the focus then goes back to the column it was in (or
        ''' the first shown one), once the runtime is done.
        ''' </summary>
        Private Sub OnCurrentCellChanged(sender As Object, e As EventArgs)
            Dim cell = Grid.CurrentCell
            If cell IsNot Nothing AndAlso _cellLost AndAlso Not _moving Then
                Dim target = If(_focusColumn IsNot Nothing AndAlso _focusColumn.DataGridView Is Grid AndAlso _focusColumn.Visible, _focusColumn, FirstVisibleCell(cell.RowIndex)?.OwningColumn)
                If target IsNot Nothing AndAlso target IsNot cell.OwningColumn Then
                    Dim refocus = Sub() FocusColumn(target)
                    If Grid.IsHandleCreated Then Grid.BeginInvoke(refocus) Else refocus()
                End If
            End If
            _cellLost = Grid.CurrentCell Is Nothing
            If Not _cellLost Then _focusColumn = Grid.CurrentCell.OwningColumn
            If _moving Then Return
            If Grid.CurrentCell IsNot Nothing Then _focused = Grid.CurrentCell.RowIndex
            RaiseFocusedRowChanged(False)
        End Sub

        Private Sub FocusColumn(col As DataGridViewColumn)
            Dim cell = Grid.CurrentCell
            If Grid.IsDisposed OrElse cell Is Nothing OrElse col.DataGridView IsNot Grid OrElse Not col.Visible OrElse cell.OwningColumn Is col Then Return
            _moving = True
            Try
                Grid.CurrentCell = Grid(col.Index, cell.RowIndex)
                If FirstVisibleCell(cell.RowIndex)?.OwningColumn Is col Then Grid.FirstDisplayedScrollingColumnIndex = col.Index
            Catch ex As InvalidOperationException
            Finally
                _moving = False
            End Try
        End Sub

        Private Sub OnListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs)
            If _gridControl IsNot Nothing Then _gridControl.ApplyView(Me)
        End Sub
    End Class
End Namespace
