' Shows and edits per-combination limit rows for one operator and one selected game, then saves
' them. The caller sets gameid, operatorid and operatorname before the form loads. Loading fills
' the game lookup from the shared DataGameList, then LoadGameData fills the grid and sets masked
' editors from the game's digit count. A validation handler rejects duplicate combinations. Save
' turns the grid rows into one delimited string, sends it through SaveGameLimit, and redraws the
' grid on success.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository

Public Class frmGameLimit
    ''' <summary>
    ''' Preselects the game in the lookup; when left empty, the grid stays unloaded until the user
    ''' picks a game.
    ''' </summary>
    Public gameid As String = ""
    ''' <summary>
    ''' Passed unchanged to both FetchGameLimit and SaveGameLimit.
    ''' </summary>
    Public operatorid As String = ""
    Public operatorname As String = ""
    ''' <summary>
    ''' False is always returned and every key also goes through normal
    ''' handling. Insert adds a new grid row first, and Escape does nothing extra.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        If keyData = (Keys.Escape) Then
        ElseIf keyData = (Keys.Insert) Then
            Me.gridView1.AddNewRow()
        End If

        Return False

    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means a closed instance cannot be shown again; callers need a new
        ' form each time.
        Me.Dispose()
    End Sub
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ico
        Call LoadRecord()
    End Sub
    Sub LoadRecord()
        Me.txtOperator.Text = operatorname
        ' The game list is fetched only when it is not already held in DataGameList.
        If DataGameList Is Nothing Then FetchGames()
        LoadToLookupEdit(DataGameList, "gamename", "Game Name", gameid, Me.txtGame, Me.grid_game)
        If gameid <> "" Then LoadGameData(True)
    End Sub
    Private Sub txtGame_EditValueChanged(sender As Object, e As EventArgs) Handles txtGame.EditValueChanged
        ' Records the choice in selectedgame before the grid is refetched for it.
        selectedgame = CStr(txtGame.EditValue)
        LoadGameData(True)
    End Sub
    Sub LoadGameData(fetch As Boolean)
        ' Exits before showLoading, so no hideLoading is owed when no game is chosen.
        If Me.txtGame.Text = "" Then Exit Sub
        ' The game's digit value from DataGameList picks the combination mask below.
        Dim digit As String = QuerySingleDataTable(DataGameList, "gameid", CStr(Me.txtGame.EditValue), "digit")
        showLoading()
        Dim data As DataTable
        ' A True fetch queries limits again; False reuses whatever DataGameLimit already holds.
        If fetch Then
            data = FetchGameLimit(operatorid, CStr(Me.txtGame.EditValue))
        Else
            data = DataGameLimit
        End If
        ' Both a missing table and an empty one load the JsonFormatGameLimit template, so the
        ' columns formatted below always exist.
        If Not data Is Nothing Then
            If data.Rows.Count > 0 Then
                LoadXtraGridFixed(data, Me.gridControl1, Me.gridView1)
            Else
                XtragridNoRecord(CType(JsonFormatGameLimit(), DataTable), Me.gridControl1, Me.gridView1)
            End If
        Else
            XtragridNoRecord(CType(JsonFormatGameLimit(), DataTable), Me.gridControl1, Me.gridView1)
        End If

        XtraFormatColumn("combination", "Combination", Me.gridView1)
        XtraFormatColumn("straight", "Straight", Me.gridView1)
        XtraFormatColumn("rumble", "Rumble", Me.gridView1)
        If digit.Length > 0 Then
            ' Each mask's length is its longest text: 2 gives "12-34" (5), 3 gives "1-2-3" (5), 4
            ' gives "1-2-3-4" (7). Any other digit leaves the default editor.
            Select Case CInt(digit)
                Case 2
                    Me.gridView1.Columns("combination").ColumnEdit = ColumnEditText("\d\d-\d\d", MaskType.RegEx, 5)
                Case 3
                    Me.gridView1.Columns("combination").ColumnEdit = ColumnEditText("\d-\d-\d", MaskType.RegEx, 5)
                Case 4
                    Me.gridView1.Columns("combination").ColumnEdit = ColumnEditText("\d-\d-\d-\d", MaskType.RegEx, 7)
            End Select

        End If
        ' Accepts whole numbers or up to two decimals, such as "100" or "12.75", but not "1.234".
        ' Straight allows 10 characters and rumble 8.
        Me.gridView1.Columns("straight").ColumnEdit = ColumnEditText("[0-9]+(\.[0-9][0-9]?)?", MaskType.RegEx, 10)
        Me.gridView1.Columns("rumble").ColumnEdit = ColumnEditText("[0-9]+(\.[0-9][0-9]?)?", MaskType.RegEx, 8)

        XgridColAlign(New String() {"combination", "straight", "rumble"}, Me.gridView1, HorzAlignment.Center)
        Me.gridView1.BestFitColumns()
        Me.gridView1.Focus()
        Me.gridControl1.Refresh()
        Me.gridView1.RefreshData()
        Me.gridView1.OptionsBehavior.AllowAddRows = DefaultBoolean.True
        Me.gridView1.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
        Me.gridView1.OptionsSelection.InvertSelection = True
        Me.gridView1.OptionsSelection.EnableAppearanceFocusedCell = True
        Me.gridView1.OptionsView.ShowIndicator = True
        hideLoading()
    End Sub


    Private Sub gridView1_ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs) Handles gridView1.ValidatingEditor
        Dim View As GridView = CType(sender, GridView)
        ' Gathers the distinct combination values now in the grid, so the edited value can be
        ' checked against them.
        Dim uniqueValues() As Object = View.DataController.GetUniqueColumnValues("combination", View.RowCount, True, True, Nothing)
        Dim updateValue As Boolean = True

        For Each existingValue As Object In uniqueValues
            If existingValue.ToString() = e.Value.ToString() Then
                updateValue = False
                Exit For
            End If
        Next existingValue
        ' Setting Valid to False keeps the editor open and shows ErrorText until the value
        ' changes.
        If updateValue = False Then
            e.Valid = False
            e.ErrorText = "Combination already exists"
        End If
    End Sub
    <Obsolete>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If Me.txtGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtGame.Focus()
        ElseIf Me.gridView1.RowCount = 1 AndAlso Me.gridView1.GetRowCellValue(0, "combination").ToString = "" Then
            XtraMessageBox.Show("Please enter combination limit", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim str As String = ""
            ' Rows with a blank combination are skipped. Each kept row adds
            ' "combination,straight,rumble;", so two rows give for example
            ' "1-2-3,10,5;4-5-6,20,8;".
            For x As Integer = 0 To Me.gridView1.RowCount - 1
                If Me.gridView1.GetRowCellValue(x, "combination").ToString.Length > 0 Then
                    str &= Me.gridView1.GetRowCellValue(x, "combination").ToString & "," & Me.gridView1.GetRowCellValue(x, "straight").ToString & "," & Me.gridView1.GetRowCellValue(x, "rumble").ToString & ";"
                End If
            Next
            If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                showLoading()
                ' hideLoading runs in both branches before any message box is shown.
                If IsConnectionAvailable() Then
                    Dim json As Newtonsoft.Json.Linq.JObject = SaveGameLimit(operatorid, CStr(Me.txtGame.EditValue), str)
                    hideLoading()
                    ' A Nothing response shows no message and leaves the grid as it is.
                    If json IsNot Nothing Then
                        If JsonToken(json, "status") = "OK" Then
                            ' On success, the grid is redrawn from DataGameLimit without a new
                            ' fetch.
                            LoadGameData(False)
                            XtraMessage(CStr(JsonToken(json, "message")), MessageBoxIcon.Information)

                        Else
                            XtraMessage(CStr(JsonToken(json, "message")), MessageBoxIcon.Error)

                        End If
                    End If
                Else
                    hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub
End Class
