' Shows and edits the draw schedule of a game picked from a lookup. On load it fetches the game
' list only if it is not yet cached, fills the lookup, and loads the schedule when a game was
' preselected. Any later change of the selected game reloads the grid. Cell edits are masked per
' column and must not repeat a value already in that column. Saving packs the rows into a
' delimited string and sends it through Games; on an OK status the grid is rebuilt from
' MainModule.DataGameSchedule instead of being fetched again.
Imports Newtonsoft.Json.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Public Class frmDrawSchedule


    ''' <summary>
    ''' Preselects the game in the lookup when the form loads. Set it before showing the form; a
    ''' non-empty value also loads that game's schedule straight away.
    ''' </summary>
    Public gameid As String = ""

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        If keyData = Keys.Escape Then
        End If

    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = MainModule.ico
        ' The game list is fetched only once and reused by later openings of the form.
        If MainModule.DataGameList Is Nothing = True Then
            Games.FetchGames()
        End If
        DevModule.LoadToLookupEdit(MainModule.DataGameList, "gamename", "Game Name", gameid, txtGame, grid_game)
        ' With no preselected game, the grid stays empty until the user picks one.
        If gameid.Length > 0 Then
            LoadGameData(True)
        End If
    End Sub

    Private Sub txtGame_EditValueChanged(sender As Object, e As EventArgs) Handles txtGame.EditValueChanged
        LoadGameData(True)
    End Sub

    ''' <summary>
    ''' With fetch True the schedule is requested for the selected EditValue; with False the table
    ''' already held in MainModule.DataGameSchedule is shown. An empty lookup text returns before
    ''' the loading indicator appears.
    ''' </summary>
    Public Sub LoadGameData(ByVal fetch As Boolean)
        If txtGame.Text = "" Then
            Return
        End If
        MainModule.showLoading()
        Try
            Dim scheduleData As DataTable
            scheduleData = If(fetch = True, Games.FetchGameSchedule(CStr(txtGame.EditValue)), MainModule.DataGameSchedule)

            ' A null table and an empty table both get an empty grid built from
            ' JsonFormatSchedule. This keeps the four columns in place for the formatting below,
            ' which indexes them by name.
            If Not scheduleData Is Nothing Then
                If scheduleData.Rows.Count > 0 Then
                    DevModule.LoadXtraGridFixed(scheduleData, gridControl1, gridView1)
                Else
                    DevModule.XtragridNoRecord(MainModule.JsonFormatSchedule, gridControl1, gridView1)
                End If
            Else
                DevModule.XtragridNoRecord(MainModule.JsonFormatSchedule, gridControl1, gridView1)
            End If

            DevModule.XtraFormatColumn("sequence", "Sequence", gridView1)
            DevModule.XtraFormatColumn("drawname", "Draw Name", gridView1)
            DevModule.XtraFormatColumn("cutoffbegin", "Cutoff Begin", gridView1)
            DevModule.XtraFormatColumn("cutoffend", "Cutoff End", gridView1)

            ' The masks allow one digit for sequence, uppercase letters, digits and spaces for
            ' drawname, and hh:mm:ss for the cutoff times. The lengths 1, 10 and 8 are passed with
            ' them.
            gridView1.Columns("sequence").ColumnEdit = DevModule.ColumnEditText("\d", DevExpress.XtraEditors.Mask.MaskType.RegEx, 1)
            gridView1.Columns("drawname").ColumnEdit = DevModule.ColumnEditText("[A-Z 0-9]+", DevExpress.XtraEditors.Mask.MaskType.RegEx, 10)
            gridView1.Columns("cutoffbegin").ColumnEdit = DevModule.ColumnEditText("\d\d:\d\d:\d\d", DevExpress.XtraEditors.Mask.MaskType.RegEx, 8)
            gridView1.Columns("cutoffend").ColumnEdit = DevModule.ColumnEditText("\d\d:\d\d:\d\d", DevExpress.XtraEditors.Mask.MaskType.RegEx, 8)

            DevModule.XgridColAlign({"sequence", "drawname", "cutoffbegin", "cutoffend"}, gridView1, DevExpress.Utils.HorzAlignment.Far)

            gridView1.BestFitColumns()
            gridView1.Focus()
            gridControl1.Refresh()
            gridView1.RefreshData()

            gridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
            gridView1.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            gridView1.OptionsSelection.InvertSelection = True
            gridView1.OptionsSelection.EnableAppearanceFocusedCell = True
            gridView1.OptionsView.ShowIndicator = True

        Catch ex As Exception
            MainModule.hideLoading()
            MsgBox(ex.ToString)
        End Try

        MainModule.hideLoading()
    End Sub

    Private Sub gridView1_ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs) Handles gridView1.ValidatingEditor
        Dim view As GridView = CType(sender, GridView)
        ' Collects the distinct values of the focused column across the visible rows and rejects
        ' the edit when any of them matches the new value as text. For example, typing 2 in
        ' sequence while a row already holds 2 fails with "sequence already exists". The edited
        ' row's own current value is also in the list.
        Dim allValues As Object() = view.DataController.GetUniqueColumnValues(view.FocusedColumn.FieldName, view.RowCount, True, True, Nothing)
        For Each existingValue As Object In allValues
            If existingValue.ToString() = e.Value.ToString() Then
                e.Valid = False
                e.ErrorText = view.FocusedColumn.Caption.ToLower & " already exists"
                Exit For
            End If
        Next
    End Sub


    <Obsolete>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If txtGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGame.Focus()
            Return
        ElseIf gridView1.RowCount = 0 OrElse (gridView1.RowCount = 1 AndAlso gridView1.GetRowCellValue(0, "drawname").ToString = "") Then
            XtraMessageBox.Show("Please enter game schedule", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim parameter As String = ""
        ' Rows with a blank sequence are skipped. Each remaining row becomes
        ' "sequence,drawname,cutoffbegin,cutoffend;", for example "1,MORNING,08:00:00,10:59:59;".
        For i As Integer = 0 To gridView1.RowCount - 1
            If gridView1.GetRowCellValue(i, "sequence").ToString.Length > 0 Then
                parameter &= gridView1.GetRowCellValue(i, "sequence").ToString & "," & gridView1.GetRowCellValue(i, "drawname").ToString & "," & gridView1.GetRowCellValue(i, "cutoffbegin").ToString & "," & gridView1.GetRowCellValue(i, "cutoffend").ToString & ";"
            End If
        Next

        If (XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then

            Dim response As JObject
            MainModule.showLoading()
            ' The loading indicator is hidden on both the connected and the offline branch.
            If MainModule.IsConnectionAvailable() = True Then
                response = Games.SaveGameDrawSchedule(CStr(txtGame.EditValue), parameter)
                MainModule.hideLoading()
                ' A null response ends the save silently, with no message.
                If Not response Is Nothing Then
                    ' Only the status "OK" refreshes the grid; any other status shows the returned
                    ' message as an error.
                    If JsonToken(response, "status") = "OK" Then
                        LoadGameData(False)
                        MainModule.XtraMessage(CStr(JsonToken(response, "message")), MessageBoxIcon.Information)
                    Else
                        MainModule.XtraMessage(CStr(JsonToken(response, "message")), MessageBoxIcon.Error)
                    End If
                End If
            Else
                MainModule.hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub
End Class
