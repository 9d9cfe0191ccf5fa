' Stand-in for DevExpress.Data.DataController and SummaryItemType: the data side of a GridView.
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.Data
    Public Enum SummaryItemType
        None
        Sum
    End Enum

    Public Class DataController
        Private ReadOnly _view As GridView

        Friend Sub New(view As GridView)
            _view = view
        End Sub

        ''' <summary>
        ''' The distinct non-null values of a field, first seen first: over every row of the table when
        ''' includeFilteredOut, else over the rows shown; at most maxCount of them when maxCount > 0.
        ''' </summary>
        Public Function GetUniqueColumnValues(fieldName As String, maxCount As Integer, includeFilteredOut As Boolean, roundDateTime As Boolean, completed As Object) As Object()
            Dim data = _view.Data
            If data Is Nothing OrElse fieldName Is Nothing OrElse Not data.Table.Columns.Contains(fieldName) Then Return New Object() {}
            Dim rows As IEnumerable(Of DataRow)
            If includeFilteredOut Then
                rows = data.Table.Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted)
            Else
                rows = Enumerable.Range(0, _view.RowCount).Select(Function(i) data(i).Row)
            End If
            Dim values As New List(Of Object)
            For Each r In rows
                Dim v = r(fieldName)
                If v Is DBNull.Value Then Continue For
                If roundDateTime AndAlso TypeOf v Is Date Then v = CDate(v).Date
                If Not values.Contains(v) Then values.Add(v)
                If maxCount > 0 AndAlso values.Count >= maxCount Then Exit For
            Next
            Return values.ToArray()
        End Function
    End Class
End Namespace
