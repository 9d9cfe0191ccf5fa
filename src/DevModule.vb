''' <summary>
''' Grid, lookup, print and export helpers shared by the dashboard and the dialogs. A grid is bound to
''' its DataTable's DefaultView, so a BindingSource filter over the same table filters the grid too.
''' Field names that a view does not have are skipped, because callers pass one list for several
''' report layouts.
''' </summary>
Module DevModule

#Region "Grids"
    ''' <summary>
    ''' Read-only grids: one column per field, all shown, row 0 focused, several rows selectable.
    ''' </summary>
    Public Sub LoadXtraGrid(data As DataTable, grid As DevExpress.XtraGrid.GridControl, view As DevExpress.XtraGrid.Views.Grid.GridView)
        BindGrid(data, grid, view)
        view.OptionsBehavior.Editable = False
        view.OptionsSelection.MultiSelect = True
    End Sub

    ''' <summary>
    ''' Grids whose options the form sets itself (the editable ones and the area lists). Edits land
    ''' in the table and are read back through GetRowCellValue.
    ''' </summary>
    Public Sub LoadXtraGridFixed(data As DataTable, grid As DevExpress.XtraGrid.GridControl, view As DevExpress.XtraGrid.Views.Grid.GridView)
        BindGrid(data, grid, view)
    End Sub

    ''' <summary>
    ''' Binds a placeholder table as it is: NoDataRecords, or an empty layout such as
    ''' JsonFormatGameLimit whose one row the user may fill in.
    ''' </summary>
    Public Sub XtragridNoRecord(data As DataTable, grid As DevExpress.XtraGrid.GridControl, view As DevExpress.XtraGrid.Views.Grid.GridView)
        BindGrid(data, grid, view)
    End Sub

    Private Sub BindGrid(data As DataTable, grid As DevExpress.XtraGrid.GridControl, view As DevExpress.XtraGrid.Views.Grid.GridView)
        If grid.MainView IsNot view Then grid.MainView = view
        ' Designer columns have no field; the columns are rebuilt from the table.
        view.Columns.Clear()
        grid.DataSource = data
    End Sub

    ''' <summary>
    ''' Shows the column with the caption. A hidden column goes after the columns already shown.
    ''' </summary>
    Public Sub XtraFormatColumn(fieldName As String, caption As String, view As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = view.Columns(fieldName)
        If column Is Nothing Then Exit Sub
        column.Caption = caption
        If Not column.Visible Then column.Visible = True
    End Sub

    Public Sub XtraFormatColumn(fieldName As String, caption As String, visibleIndex As Integer, view As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = view.Columns(fieldName)
        If column Is Nothing Then Exit Sub
        column.Caption = caption
        column.VisibleIndex = visibleIndex
    End Sub

    ''' <summary>Aligns the cells and the header of each column.</summary>
    Public Sub XgridColAlign(fields As String(), view As DevExpress.XtraGrid.Views.Grid.GridView, align As DevExpress.Utils.HorzAlignment)
        For Each column In FindColumns(fields, view)
            column.AppearanceCell.Options.UseTextOptions = True
            column.AppearanceCell.TextOptions.HAlignment = align
            column.AppearanceHeader.Options.UseTextOptions = True
            column.AppearanceHeader.TextOptions.HAlignment = align
        Next
        view.RefreshData()
    End Sub

    ''' <summary>Money format with two decimals, e.g. 1,250.50. Text columns stay as they are.</summary>
    Public Sub XgridColCurrency(fields As String(), view As DevExpress.XtraGrid.Views.Grid.GridView)
        For Each column In FindColumns(fields, view)
            column.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            column.DisplayFormat.FormatString = "n2"
        Next
    End Sub

    ''' <summary>A footer total per column, read back through GridColumn.SummaryText.</summary>
    Public Sub XgridGeneralSummaryCurrency(fields As String(), view As DevExpress.XtraGrid.Views.Grid.GridView)
        For Each column In FindColumns(fields, view)
            column.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            column.SummaryItem.DisplayFormat = "{0:n2}"
        Next
        view.OptionsView.ShowFooter = True
    End Sub

    ''' <summary>A total per group of rows for each column.</summary>
    Public Sub XgridGroupSummaryCurrency(fields As String(), view As DevExpress.XtraGrid.Views.Grid.GridView)
        For Each column In FindColumns(fields, view)
            view.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, column.FieldName, column, "{0:n2}")
        Next
    End Sub

    Public Sub XgridColWidth(fields As String(), view As DevExpress.XtraGrid.Views.Grid.GridView, width As Integer)
        For Each column In FindColumns(fields, view)
            column.Width = width
        Next
    End Sub

    ''' <summary>Long text wraps inside the cell and the row grows to fit it.</summary>
    Public Sub XgridColMemo(fields As String(), view As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim columns = FindColumns(fields, view)
        If columns.Count = 0 Then Exit Sub
        For Each column In columns
            column.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Next
        view.OptionsView.RowAutoHeight = True
    End Sub

    Private Function FindColumns(fields As String(), view As DevExpress.XtraGrid.Views.Grid.GridView) As List(Of DevExpress.XtraGrid.Columns.GridColumn)
        Dim columns As New List(Of DevExpress.XtraGrid.Columns.GridColumn)
        For Each field In fields
            Dim column As DevExpress.XtraGrid.Columns.GridColumn = view.Columns(field)
            If column IsNot Nothing AndAlso Not columns.Contains(column) Then columns.Add(column)
        Next
        Return columns
    End Function

    ''' <summary>
    ''' An in-cell text editor: the typed text must match the mask, and MaxLength limits its length.
    ''' </summary>
    Public Function ColumnEditText(editMask As String, maskType As DevExpress.XtraEditors.Mask.MaskType, maxLength As Integer) As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Dim edit As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        edit.Mask.MaskType = maskType
        edit.Mask.EditMask = editMask
        edit.MaxLength = maxLength
        Return edit
    End Function
#End Region

#Region "Lookups"
    ''' <summary>
    ''' Fills a lookup: its drop-down shows displayField under caption. ValueMember comes from the
    ''' designer. A non-empty selectedValue becomes the EditValue. A Nothing table gives an empty list.
    ''' </summary>
    Public Sub LoadToLookupEdit(data As DataTable, displayField As String, caption As String, selectedValue As String, edit As DevExpress.XtraEditors.GridLookUpEdit, view As DevExpress.XtraGrid.Views.Grid.GridView)
        FillLookup(data, displayField, caption, edit.Properties, view)
        If selectedValue <> "" Then edit.EditValue = selectedValue
    End Sub

    ''' <summary>Like LoadToLookupEdit, listing only the rows that match rowFilter.</summary>
    Public Sub LoadToLookupEditFilter(data As DataTable, displayField As String, caption As String, rowFilter As String, edit As DevExpress.XtraEditors.GridLookUpEdit, view As DevExpress.XtraGrid.Views.Grid.GridView)
        FillLookup(If(data Is Nothing, Nothing, New DataView(data, rowFilter, "", DataViewRowState.CurrentRows)), displayField, caption, edit.Properties, view)
    End Sub

    ''' <summary>The search lookup version of LoadToLookupEditFilter.</summary>
    Public Sub LoadLookupSearchFilter(data As DataTable, displayField As String, caption As String, rowFilter As String, edit As DevExpress.XtraEditors.SearchLookUpEdit, view As DevExpress.XtraGrid.Views.Grid.GridView)
        FillLookup(If(data Is Nothing, Nothing, New DataView(data, rowFilter, "", DataViewRowState.CurrentRows)), displayField, caption, edit.Properties, view)
    End Sub

    ''' <summary>
    ''' Fills the upline picker from the select_agent list (fetched again when fetch is True): the
    ''' general coordinators, the coordinators, or both. DisplayMember and ValueMember come from the
    ''' designer.
    ''' </summary>
    Public Sub LoadAgentToLookupSearch(fetch As Boolean, genCoor As Boolean, coordinator As Boolean, edit As DevExpress.XtraEditors.SearchLookUpEdit, view As DevExpress.XtraGrid.Views.Grid.GridView)
        If fetch Or DataSelectAgents Is Nothing Then Agents.FetchSelectAgent()
        Dim list As DataView = Nothing
        If DataSelectAgents IsNot Nothing Then
            Dim types As New List(Of String)
            If genCoor Then types.Add("'gencoor'")
            If coordinator Then types.Add("'coordinator'")
            Dim filter As String = ""
            If DataSelectAgents.Columns.Contains("accounttype") Then filter = "accounttype in (" & If(types.Count = 0, "''", String.Join(",", types)) & ")"
            list = New DataView(DataSelectAgents, filter, "", DataViewRowState.CurrentRows)
        End If
        FillLookup(list, edit.Properties.DisplayMember, "Account Name", edit.Properties, view)
    End Sub

    Private Sub FillLookup(data As Object, displayField As String, caption As String, properties As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit, view As DevExpress.XtraGrid.Views.Grid.GridView)
        view.Columns.Clear()
        view.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = displayField, .Name = "col" & displayField, .Caption = caption, .Visible = True})
        properties.PopupView = view
        properties.DisplayMember = displayField
        properties.DataSource = data
    End Sub
#End Region

    ''' <summary>
    ''' The returnField of the first row whose keyField equals keyValue, or "" when none matches.
    ''' </summary>
    Public Function QuerySingleDataTable(data As DataTable, keyField As String, keyValue As String, returnField As String) As String
        If data Is Nothing Then Return ""
        For Each row As DataRow In data.Rows
            If row.RowState <> DataRowState.Deleted AndAlso row(keyField).ToString = keyValue Then Return row(returnField).ToString
        Next
        Return ""
    End Function

#Region "Print and export"
    ''' <summary>
    ''' Prints the grid's shown rows under the title, the subtitle and the header lines (<br/> breaks a
    ''' line). columnNames are GridColumn names in display order; hidden columns are left out.
    ''' </summary>
    Public Sub PrintDXDatagridview(title As String, subtitle As String, header As String, view As DevExpress.XtraGrid.Views.Grid.GridView, columnNames As String(), owner As Form)
        Dim page = PrintGridLayout(title, subtitle, header, view, columnNames)
        Dim aligns = page.Columns.Select(Function(c) If(c.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default AndAlso c.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric, DevExpress.Utils.HorzAlignment.Far, c.AppearanceCell.TextOptions.HAlignment)).ToArray

        Dim doc As New System.Drawing.Printing.PrintDocument With {.DocumentName = title}
        doc.DefaultPageSettings.Landscape = page.Columns.Count > 6
        Dim nextRow As Integer = 1
        AddHandler doc.BeginPrint, Sub() nextRow = 1
        AddHandler doc.PrintPage, Sub(sender, e) nextRow = PrintGridPage(e, page.Heading, page.Rows, aligns, page.HasTotals, nextRow)
        ShowPrintPreview(doc, owner)
    End Sub

    ''' <summary>
    ''' What PrintDXDatagridview lays out, top to bottom: the heading (the title, then the subtitle and
    ''' the header lines, blank ones left out) and the table rows (the column captions, the shown rows,
    ''' then the totals when a column has any). Columns are the shown ones, in columnNames order.
    ''' </summary>
    Friend Function PrintGridLayout(title As String, subtitle As String, header As String, view As DevExpress.XtraGrid.Views.Grid.GridView, columnNames As String()) As (Heading As String(), Columns As List(Of DevExpress.XtraGrid.Columns.GridColumn), Rows As List(Of String()), HasTotals As Boolean)
        Dim columns As New List(Of DevExpress.XtraGrid.Columns.GridColumn)
        For Each name In columnNames
            Dim column = view.Columns.FirstOrDefault(Function(c) c.Name = name)
            If column IsNot Nothing AndAlso column.Visible AndAlso Not columns.Contains(column) Then columns.Add(column)
        Next
        Dim lines = System.Text.RegularExpressions.Regex.Split(If(header, ""), "<\s*/?\s*br\s*/?\s*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim heading = {title}.Concat({subtitle}.Concat(lines).Where(Function(l) If(l, "").Trim <> "")).ToArray
        Dim rows As New List(Of String())
        rows.Add(columns.Select(Function(c) If(c.Caption <> "", c.Caption, c.FieldName)).ToArray)
        For r As Integer = 0 To view.RowCount - 1
            Dim handle = r
            rows.Add(columns.Select(Function(c) view.GetRowCellDisplayText(handle, c)).ToArray)
        Next
        Dim hasTotals = columns.Any(Function(c) c.SummaryText <> "")
        If hasTotals Then rows.Add(columns.Select(Function(c) c.SummaryText).ToArray)
        Return (heading, columns, rows, hasTotals)
    End Function

    ''' <summary>The one place the print preview is made: not modal, owned by the form.</summary>
    Private Sub ShowPrintPreview(doc As System.Drawing.Printing.PrintDocument, owner As Form)
        Dim preview As New PrintPreviewDialog With {.Document = doc, .Text = doc.DocumentName, .Width = 900, .Height = 700}
        AddHandler preview.FormClosed, Sub() doc.Dispose()
        preview.Show(owner)
    End Sub

    ''' <summary>
    ''' Draws one page: the heading on the first page (its first line, the title, large), the column
    ''' captions (rows(0)) on each page, then data rows from firstRow; the totals row, when there is
    ''' one, is bold. Returns the next row.
    ''' </summary>
    Private Function PrintGridPage(e As System.Drawing.Printing.PrintPageEventArgs, heading As String(), rows As List(Of String()), aligns As DevExpress.Utils.HorzAlignment(), hasTotals As Boolean, firstRow As Integer) As Integer
        Dim g = e.Graphics
        Dim area = e.MarginBounds
        Dim y As Single = area.Top
        Dim row = firstRow
        Using titleFont As New Font("Arial", 14, FontStyle.Bold), textFont As New Font("Arial", 8), boldFont As New Font("Arial", 8, FontStyle.Bold),
              format As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap, .LineAlignment = StringAlignment.Center}
            If firstRow = 1 Then
                g.DrawString(heading(0), titleFont, Brushes.Black, area.Left, y)
                y += titleFont.GetHeight(g)
                For Each line In heading.Skip(1)
                    g.DrawString(line, textFont, Brushes.Black, area.Left, y)
                    y += textFont.GetHeight(g)
                Next
                y += textFont.GetHeight(g)
            End If
            ' Column widths follow the longest text in each column, scaled to the page width.
            Dim count = rows(0).Length
            Dim widths(count - 1) As Single
            For Each cells In rows.Take(300)
                For c = 0 To count - 1
                    widths(c) = Math.Max(widths(c), g.MeasureString(cells(c), boldFont).Width + 6)
                Next
            Next
            Dim scale = If(widths.Sum > 0, area.Width / widths.Sum, 1)
            Dim rowHeight = textFont.GetHeight(g) + 6
            Dim drawRow = Sub(cells As String(), font As Font)
                              Dim x As Single = area.Left
                              For c = 0 To count - 1
                                  Dim w = widths(c) * scale
                                  format.Alignment = If(aligns(c) = DevExpress.Utils.HorzAlignment.Far, StringAlignment.Far, If(aligns(c) = DevExpress.Utils.HorzAlignment.Center, StringAlignment.Center, StringAlignment.Near))
                                  g.DrawString(cells(c), font, Brushes.Black, New RectangleF(x + 2, y, w - 4, rowHeight), format)
                                  x += w
                              Next
                              y += rowHeight
                          End Sub
            drawRow(rows(0), boldFont)
            g.DrawLine(Pens.Black, area.Left, y, area.Right, y)
            Do While row < rows.Count AndAlso y + rowHeight <= area.Bottom
                If hasTotals AndAlso row = rows.Count - 1 Then g.DrawLine(Pens.Black, area.Left, y, area.Right, y)
                drawRow(rows(row), If(hasTotals AndAlso row = rows.Count - 1, boldFont, textFont))
                row += 1
            Loop
        End Using
        e.HasMorePages = row < rows.Count
        Return row
    End Function

    ''' <summary>
    ''' Saves the shown rows and columns (with the footer totals) to an .xlsx named after the title.
    ''' </summary>
    Public Sub ExportGridToExcel(title As String, view As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim filename As String = AskExportFile(RemoveFilenameCharacter(title) & ".xlsx")
        If filename = "" Then Exit Sub
        Try
            SaveGridToXlsx(filename, title, view)
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
        End Try
    End Sub

    Friend Sub SaveGridToXlsx(filename As String, title As String, view As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim columns = view.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList
        Using book As New ClosedXML.Excel.XLWorkbook()
            Dim sheetName As String = Left(CStr(RemoveFilenameCharacter(title)).Trim, 31).Trim
            Dim sheet = book.Worksheets.Add(If(sheetName = "", "Sheet1", sheetName))
            For c = 0 To columns.Count - 1
                sheet.Cell(1, c + 1).SetValue(If(columns(c).Caption <> "", columns(c).Caption, columns(c).FieldName)).Style.Font.Bold = True
                Dim total As Double = 0
                For r = 0 To view.RowCount - 1
                    Dim value = view.GetRowCellValue(r, columns(c).FieldName)
                    Dim cell = sheet.Cell(r + 2, c + 1)
                    If TypeOf value Is Double OrElse TypeOf value Is Decimal OrElse TypeOf value Is Integer OrElse TypeOf value Is Long Then
                        cell.SetValue(CDbl(value))
                        total += CDbl(value)
                        If columns(c).DisplayFormat.FormatString = "n2" Then cell.Style.NumberFormat.Format = "#,##0.00"
                    Else
                        cell.SetValue(view.GetRowCellDisplayText(r, columns(c)))
                    End If
                Next
                If columns(c).SummaryText <> "" Then
                    With sheet.Cell(view.RowCount + 2, c + 1)
                        .SetValue(total)
                        .Style.NumberFormat.Format = "#,##0.00"
                        .Style.Font.Bold = True
                    End With
                End If
            Next
            Try
                sheet.Columns().AdjustToContents()
            Catch ex As Exception
            End Try
            book.SaveAs(filename)
        End Using
    End Sub

    ''' <summary>The one place the save dialog is made; "" when the user cancels.</summary>
    Private Function AskExportFile(filename As String) As String
        Using dialog As New SaveFileDialog With {.Filter = "Excel Workbook (*.xlsx)|*.xlsx", .FileName = filename, .DefaultExt = "xlsx", .AddExtension = True}
            If dialog.ShowDialog() = DialogResult.OK Then Return dialog.FileName
        End Using
        Return ""
    End Function
#End Region

End Module
