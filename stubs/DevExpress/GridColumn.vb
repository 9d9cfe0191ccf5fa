' Stand-in for DevExpress.XtraGrid.Columns.GridColumn (with its column collection and footer summary item)
' and DevExpress.XtraGrid.GridGroupSummaryItem: a column of a GridView, shown as a DataGridView column.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Columns
    ''' <summary>The footer total of a column (Sum over the rows shown).</summary>
    Public Class GridColumnSummaryItem
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        ''' <summary>String.Format pattern for the total, e.g. "{0:n2}".</summary>
        Public Property DisplayFormat As String = ""
    End Class

    Public Class GridColumn
        Inherits Component

        Friend View As GridView
        Friend DgvColumn As DataGridViewColumn
        Private _caption As String = ""
        Private _width As Integer
        Private _visible As Boolean
        Private _visibleIndex As Integer = -1

        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property SummaryItem As New GridColumnSummaryItem

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                ApplyLooks()
            End Set
        End Property

        Public Property Width As Integer
            Get
                If DgvColumn IsNot Nothing Then Return DgvColumn.Width
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                ApplyLooks()
            End Set
        End Property

        ''' <summary>Showing a hidden column puts it after the visible ones.</summary>
        Public Property Visible As Boolean
            Get
                If View Is Nothing Then Return _visible
                Return View.VisibleColumns.Contains(Me)
            End Get
            Set(value As Boolean)
                _visible = value
                If View IsNot Nothing Then View.SetColumnVisible(Me, value, -1)
            End Set
        End Property

        ''' <summary>Display position among the visible columns; -1 when hidden (setting -1 hides).</summary>
        Public Property VisibleIndex As Integer
            Get
                If View Is Nothing Then Return If(_visible, _visibleIndex, -1)
                Return View.VisibleColumns.IndexOf(Me)
            End Get
            Set(value As Integer)
                _visible = value >= 0
                _visibleIndex = value
                If View IsNot Nothing Then View.SetColumnVisible(Me, value >= 0, value)
            End Set
        End Property

        ''' <summary>The formatted footer total, "" when the column has no summary.</summary>
        Public ReadOnly Property SummaryText As String
            Get
                If View Is Nothing OrElse SummaryItem.SummaryType = SummaryItemType.None Then Return ""
                ' This stub computes every summary type other than None as a sum, so Count,
                ' Average, Min, Max and Custom all show the same total; DevExpress computes each
                ' type in its own way.
                Dim total = View.SumOf(FieldName)
                If SummaryItem.DisplayFormat = "" Then Return total.ToString()
                Return String.Format(SummaryItem.DisplayFormat, total)
            End Get
        End Property

        ''' <summary>Groups the rows by this column: they are sorted by it.</summary>
        Public Sub Group()
            If View IsNot Nothing Then View.GroupBy(Me)
        End Sub

        Friend ReadOnly Property HeaderText As String
            Get
                Return If(_caption <> "", _caption, FieldName)
            End Get
        End Property

        Friend Sub Attached(view As GridView)
            Me.View = view
            If _visible Then view.SetColumnVisible(Me, True, _visibleIndex)
        End Sub

        Friend Sub ApplyLooks()
            If DgvColumn Is Nothing Then Return
            DgvColumn.HeaderText = HeaderText
            DgvColumn.HeaderCell.Style.Alignment = GridView.ToAlignment(AppearanceHeader.TextOptions.HAlignment, DataGridViewContentAlignment.MiddleLeft)
            If _width > 0 Then DgvColumn.Width = _width
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As GridView

        Friend Sub New(view As GridView)
            _view = view
        End Sub

        ''' <summary>The column bound to fieldName, Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Sub AddRange(columns As GridColumn())
            _view.Suspend(Sub()
                              For Each c In columns
                                  Add(c)
                              Next
                          End Sub)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.Attached(_view)
            _view.ColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim c = Me(index)
            _view.VisibleColumns.Remove(c)
            c.View = Nothing
            MyBase.RemoveItem(index)
            _view.ColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
                c.DgvColumn = Nothing
            Next
            _view.VisibleColumns.Clear()
            MyBase.ClearItems()
            _view.ColumnsChanged()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    ''' <summary>A total shown per group; kept with the view (groups are shown as sorted runs of rows).</summary>
    Public Class GridGroupSummaryItem
        Public Property SummaryType As SummaryItemType
        Public Property FieldName As String
        Public Property ShowInGroupColumnFooter As DevExpress.XtraGrid.Columns.GridColumn
        Public Property DisplayFormat As String

        Public Sub New(summaryType As SummaryItemType, fieldName As String, showInGroupColumnFooter As DevExpress.XtraGrid.Columns.GridColumn, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.ShowInGroupColumnFooter = showInGroupColumnFooter
            Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Public Class GridGroupSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridGroupSummaryItem)

        Public Overloads Function Add(summaryType As SummaryItemType, fieldName As String, showInGroupColumnFooter As DevExpress.XtraGrid.Columns.GridColumn, displayFormat As String) As GridGroupSummaryItem
            Dim item As New GridGroupSummaryItem(summaryType, fieldName, showInGroupColumnFooter, displayFormat)
            Add(item)
            Return item
        End Function
    End Class
End Namespace
