' Lets an operator pick a game and keep a grid of sold-out combinations for it, then sends the
' whole list to a save call. Loading fills the game lookup from the shared game list, fetching it
' first when it is not yet loaded. Each change of game reloads the grid from the server, and the
' game's digit count picks the input mask for the combination column. Saving joins the non-empty
' combinations, asks for confirmation and checks the connection first. On success it reloads the
' grid from DataGameSoldout instead of fetching again.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json.Linq

Public Class frmGameSoldout
    ''' <summary>
    ''' The caller sets these before showing the form; an empty gameid means no game is preselected
    ''' and no grid is loaded at startup.
    ''' </summary>
    Public gameid, operatorid, operatorname As String

    Public Sub New()
        gameid = ""
        operatorid = ""
        operatorname = ""

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Insert starts a new grid row and Escape does nothing. With no Return the function yields
    ''' False, so each key still goes on through normal handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
        ElseIf (keyData = Keys.Insert) Then
            gridView1.AddNewRow()
        End If
    End Function
    Private Sub XtraForm1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ico
        LoadRecord()
    End Sub

    Public Sub LoadRecord()
        txtOperator.Text = operatorname
        ' DataGameList is shared, so it is fetched only while it is still unset.
        If DataGameList Is Nothing Then
            FetchGames()
        End If
        LoadToLookupEdit(DataGameList, "gamename", "Game Name", gameid, txtGame, grid_game)

        If gameid <> "" Then
            LoadGameData(True)
        End If
    End Sub
    Private Sub txtGame_EditValueChanged(sender As Object, e As EventArgs) Handles txtGame.EditValueChanged
        ' The chosen game is also kept in the shared selectedgame before the grid is reloaded from
        ' the server.
        selectedgame = txtGame.EditValue
        LoadGameData(True)
    End Sub

    Public Sub LoadGameData(fetch As Boolean)
        ' The digit count is looked up in the game list by the selected game id before the loading
        ' indicator appears.
        If txtGame.Text = "" Then Exit Sub
        Dim digit As String = QuerySingleDataTable(DataGameList, "gameid", CStr(txtGame.EditValue), "digit")
        showLoading()
        Try


            Dim dt As DataTable
            ' True asks the server for this operator's sold-out list for the game; False reuses
            ' DataGameSoldout as it stands.
            If fetch Then
                dt = FetchGameSoldout(operatorid, txtGame.EditValue)
            Else
                dt = DataGameSoldout
            End If
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    LoadXtraGridFixed(dt, gridControl1, gridView1)

                Else

                    ' An empty or missing table still builds the grid from the JSON layout, so the
                    ' combination column exists for new entries.
                    XtragridNoRecord(JsonFormatGameSoldout, gridControl1, gridView1)
                End If
            Else

                XtragridNoRecord(JsonFormatGameSoldout, gridControl1, gridView1)
            End If

            XtraFormatColumn("combination", "Combination", gridView1)
            ' An empty digit value leaves the column unmasked, as does any count other than 2, 3
            ' or 4. For example, digit 3 gives the mask \d-\d-\d, so an entry looks like 1-2-3.
            If digit.Length > 0 Then
                Select Case CInt(digit)
                    Case 2
                        gridView1.Columns("combination").ColumnEdit = ColumnEditText("\d\d-\d\d", MaskType.RegEx, 5)
                    Case 3
                        gridView1.Columns("combination").ColumnEdit = ColumnEditText("\d-\d-\d", MaskType.RegEx, 5)
                    Case 4
                        gridView1.Columns("combination").ColumnEdit = ColumnEditText("\d-\d-\d-\d", MaskType.RegEx, 7)

                End Select
            End If
            gridView1.Focus()
            gridControl1.Refresh()
            gridView1.RefreshData()

            ' These grid options are applied again after every load.
            gridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            Me.gridView1.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
            Me.gridView1.OptionsSelection.InvertSelection = True
            Me.gridView1.OptionsSelection.EnableAppearanceFocusedCell = True
            Me.gridView1.OptionsView.ShowIndicator = True

        Catch ex As Exception
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub
    Private Sub gridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gridView1.ValidatingEditor

        ' Collects the distinct values already in the focused column across the grid's rows; a
        ' match with the edited value rejects the edit with an error text.
        Dim currentView As GridView = sender
        Dim row_values As Object() = _
            currentView.DataController.GetUniqueColumnValues( _
        currentView.FocusedColumn.FieldName, currentView.RowCount, True, True, Nothing)
        For Each value As Object In row_values

            If value.ToString = e.Value.ToString Then
                e.Valid = False
                e.ErrorText = "Combination already exists"
                Exit Sub
            End If
        Next
    End Sub
    <Obsolete>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If txtGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGame.Focus()
            Exit Sub
        End If

        ' A single row with no combination means nothing has been entered.
        If gridView1.RowCount = 1 AndAlso gridView1.GetRowCellValue(0, "combination").ToString = "" Then
            XtraMessageBox.Show("Please enter soldout combination", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim combination As String = ""
        ' Blank rows are skipped. For example, rows 12-34, an empty row and 56-78 give
        ' "12-34;56-78;".
        For x = 0 To gridView1.RowCount - 1
            If gridView1.GetRowCellValue(x, "combination").ToString.Length > 0 Then
                combination = combination & gridView1.GetRowCellValue(x, "combination").ToString & ";"
            End If
        Next


        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            showLoading()

            ' The loading indicator is hidden on both branches before any message is shown. A
            ' Nothing result shows no message at all.
            If IsConnectionAvailable() Then
                Dim result As JObject = SaveGameSoldout(operatorid, txtGame.EditValue, combination)
                hideLoading()

                If result IsNot Nothing Then
                    If JsonToken(result, "status") = "OK" Then

                        ' The grid is refreshed from DataGameSoldout before the server's message
                        ' is shown.
                        LoadGameData(False)
                        XtraMessage(JsonToken(result, "message"), MessageBoxIcon.Information)
                    Else
                        XtraMessage(JsonToken(result, "message"), MessageBoxIcon.Error)
                    End If

                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
End Class
