Namespace ClassReport

    ''' <summary>
    ''' One template report as the server sends it: RowList holds the rows and ColumnList the
    ''' columns to show (colname, colIndex, colalign). Both stay Nothing until a reply fills them.
    ''' </summary>
    Public Class ReportClass
        Public Property RowList As DataTable
        Public Property ColumnList As DataTable
    End Class

End Namespace
