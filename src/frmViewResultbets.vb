' Shows the bets placed on one game draw and lets the user refresh, export or print them. On load,
' the game-result row whose id matches the public id field is looked up. Its gameid, datedraw and
' draw values are stored in form fields. Those fields then key the bet fetch, the export file
' name, the print header and the restore request, so id must be set before the form loads.
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq

Public Class frmViewResultbets
    Public id As String
    Dim gameid As String
    Dim datedraw As String
    Dim draw As String

    ''' <summary>
    ''' Pressing Escape closes the form; other keys are not handled here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If (keyData = Keys.Escape) Then
            Me.Close()
        End If
    End Function


    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the form once it has closed, so its grid and data are released rather than
        ' reused.
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = MainModule.ico
        LoadReportInfo()
    End Sub

    Public Sub LoadReportInfo()
        Dim oTable As DataTable
        ' Doubles any single quote in id so the filter expression stays valid; for example, id a'b
        ' becomes the filter id = 'a''b'.
        oTable = New DataView(DataGameResult, "id = '" & Replace(id, "'", "''") & "'", "", DataViewRowState.CurrentRows).ToTable()
        If oTable.Rows.Count > 0 Then
            ' If several rows match, each pass overwrites the fields, so the last row's values
            ' win. If none match, the fields keep their earlier values and the fetch below still
            ' runs.
            For i As Integer = 0 To oTable.Rows.Count - 1
                gameid = oTable.Rows(i).Item("gameid").ToString
                datedraw = oTable.Rows(i).Item("datedraw").ToString
                draw = oTable.Rows(i).Item("draw").ToString
            Next
        End If
        LoadBetHistory()
    End Sub


    Public Sub LoadBetHistory()

        showLoading()
        Try
            ' Bets are fetched by the three draw keys, not by id, so a refresh reloads whatever
            ' those keys currently select.
            Dim result As DataTable = Bets.FetchResultBets(gameid, datedraw, draw)
            If result IsNot Nothing Then
                If result.Rows.Count > 0 Then
                    LoadXtraGrid(result, Em, Gridview1)
                    XtraFormatColumn("operator", "Operator", Gridview1)
                    XtraFormatColumn("gamename", "Game Name", Gridview1)
                    XtraFormatColumn("datedraw", "Date Draw", Gridview1)
                    XtraFormatColumn("draw", "Draw Sched", Gridview1)
                    XtraFormatColumn("userid", "Account ID", Gridview1)
                    XtraFormatColumn("fullname", "Account Name", Gridview1)
                    XtraFormatColumn("transactionno", "Transaction No", Gridview1)
                    XtraFormatColumn("combination", "Combination", Gridview1)
                    XtraFormatColumn("straight", "Straight", Gridview1)
                    XtraFormatColumn("rumble", "Rumble", Gridview1)
                    XtraFormatColumn("totalbet", "Total Bet", Gridview1)
                    XtraFormatColumn("straightwin", "Win Straight", Gridview1)
                    XtraFormatColumn("rumblewin", "Win Rumble", Gridview1)
                    XtraFormatColumn("totalwin", "Total Win", Gridview1)
                    XtraFormatColumn("gencoorname", "Gen Coor", Gridview1)
                    XtraFormatColumn("coordinatorname", "Coordinator", Gridview1)
                    XtraFormatColumn("municipal", "Municipal", Gridview1)
                    XtraFormatColumn("barangay", "Barangay", Gridview1)
                    XtraFormatColumn("date_posted", "Date Posted", Gridview1)
                    ' These columns are centred, while the money columns below get currency
                    ' formatting and grid summaries.
                    XgridColAlign({"operator", "gamename", "datedraw", "draw", "userid", "transactionno", "combination", "operator", "municipal", "barangay"}, Gridview1, DevExpress.Utils.HorzAlignment.Center)
                    XgridColCurrency({"straight", "rumble", "totalbet", "straightwin", "rumblewin", "totalwin"}, Gridview1)
                    XgridGeneralSummaryCurrency({"straight", "rumble", "totalbet", "straightwin", "rumblewin", "totalwin"}, Gridview1)
                    ' Column widths are fitted after all captions and formats are set, so the fit
                    ' uses the final text.
                    Gridview1.BestFitColumns()
                Else
                    ' An empty table and a null result both show the same no-records state.
                    XtragridNoRecord(NoDataRecords, Em, Gridview1)
                End If
            Else
                XtragridNoRecord(NoDataRecords, Em, Gridview1)
            End If
        Catch ex As Exception
            ' The loading indicator is hidden before the message box, so the exception text is not
            ' hidden behind it.
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub

    Private Sub context_refresh_Click(sender As Object, e As EventArgs) Handles context_refresh.Click
        LoadBetHistory()
    End Sub

    Private Sub cmdResultLoadReports_Click(sender As Object, e As EventArgs)
        ' Asks for confirmation and checks connectivity before sending the restore request for the
        ' current draw keys.
        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() Then
                Dim o As JObject = Tools.SetRestoreBets(gameid, datedraw, draw)
                hideLoading()
                If Not o Is Nothing Then
                    ' On status OK, frmErrorPostingResult reloads its results, the message is
                    ' shown and this form closes. Any other status shows the message as an error.
                    ' A null response shows nothing.
                    If JsonToken(o, "status") = "OK" Then
                        frmErrorPostingResult.LoadResult(True)
                        XtraMessage(JsonToken(o, "message"), MessageBoxIcon.Information)
                        Me.Close()
                    Else
                        XtraMessage(JsonToken(o, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub cmdReportExport_Click(sender As Object, e As EventArgs) Handles cmdReportExport.Click
        ' The export name joins the three draw keys with spaces, for example BET REPORTS followed
        ' by the gameid, datedraw and draw values.
        ExportGridToExcel("BET REPORTS " & gameid & " " & datedraw & " " & draw, Gridview1)
    End Sub

    Private Sub cmdReportPrint_Click(sender As Object, e As EventArgs) Handles cmdReportPrint.Click
        showLoading()
        ' Column names are passed in on-screen order, sorted by VisibleIndex, so the printout
        ' follows the grid's current layout.
        Dim fields As String() = (From column In Gridview1.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)()
                                  Order By column.VisibleIndex
                                  Select column.Name).ToArray()

        ' The subtitle puts game, date and draw on separate lines joined by br tags.
        PrintDXDatagridview("BET REPORTS",
                            "Transaction Records",
                            "Game: " & gameid &
                            "<br/>Date Draw: " & datedraw &
                            "<br/>Draw: " & draw, Gridview1, fields, Me)

        hideLoading()
    End Sub

    Private Sub cmdReportRefresh_Click(sender As Object, e As EventArgs) Handles cmdReportRefresh.Click
        ' Reuses the keys loaded at start-up, so this refresh does not look up id again.
        LoadBetHistory()
    End Sub

    Private Sub sub_close_window_Click(sender As Object, e As EventArgs) Handles sub_close_window.Click
        Me.Close()

    End Sub
End Class
