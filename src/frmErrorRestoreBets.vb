' Shows the bets tied to one game-result record and lets the user restore them. On load, the
' public id selects rows from DataGameResult, and their gameid, datedraw and draw are kept in
' fields. LoadBetHistory fetches the bets for those three values and formats the grid, and the
' restore button sends the same three values to the server. The id must therefore be set before
' the form loads. After a successful restore, LoadResult(True) is called on frmErrorPostingResult
' and this form closes.
Imports System.Linq
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Public Class frmErrorRestoreBets

    ''' <summary>
    ''' Set by the caller before showing the form; it is matched as a quoted string against the id
    ''' column of DataGameResult.
    ''' </summary>
    Public id As String
    Private gameid As String
    Private datedraw As String
    Private draw As String

    ''' <summary>
    ''' Escape closes the form; no other key gets any handling here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Close()
        End If
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = ico
        LoadReportInfo()
    End Sub

    Sub LoadReportInfo()
        ' The id is placed inside single quotes in the row filter. If several rows match, the loop
        ' leaves the last row's values in the fields. If none match, the fields keep whatever they
        ' held before and the fetch still runs.
        Dim xDt As DataTable = New DataView(DataGameResult, "id = '" & id & "'", "", DataViewRowState.CurrentRows).ToTable
        If xDt.Rows.Count > 0 Then
            For I As Integer = 0 To xDt.Rows.Count - 1
                gameid = xDt.Rows(I)("gameid").ToString()
                datedraw = xDt.Rows(I)("datedraw").ToString()
                draw = xDt.Rows(I)("draw").ToString()
            Next
        End If
        LoadBetHistory()
    End Sub
    Public Sub LoadBetHistory()
        showLoading()
        Try
            ' A Nothing table and a table with zero rows both lead to the no-record view.
            Dim xDtGameResult As DataTable = FetchResultBets(gameid, datedraw, draw)
            If xDtGameResult IsNot Nothing Then
                If xDtGameResult.Rows.Count > 0 Then
                    LoadXtraGrid(xDtGameResult, Me.Em, Me.Gridview1)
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
                    XtraFormatColumn("gencoorname", "Gen Coor", Gridview1)
                    XtraFormatColumn("coordinatorname", "Coordinator", Gridview1)
                    XtraFormatColumn("municipal", "Municipal", Gridview1)
                    XtraFormatColumn("barangay", "Barangay", Gridview1)
                    XtraFormatColumn("date_posted", "Date Posted", Gridview1)
                    ' Only the listed text columns are centred; the amount columns are set to
                    ' currency below.
                    XgridColAlign(New String() {"operator", "gamename", "datedraw", "draw", "userid", "transactionno", "combination", "operator", "municipal", "barangay"}, Gridview1, DevExpress.Utils.HorzAlignment.Center)
                    XgridColCurrency(New String() {"straight", "rumble", "totalbet"}, Gridview1)
                    ' Adds currency summaries for the three amount columns.
                    XgridGeneralSummaryCurrency(New String() {"straight", "rumble", "totalbet"}, Gridview1)
                    Gridview1.BestFitColumns()
                Else
                    XtragridNoRecord(NoDataRecords(), Me.Em, Me.Gridview1)
                End If
            Else
                XtragridNoRecord(NoDataRecords(), Me.Em, Me.Gridview1)
            End If

        Catch ex As Exception
            ' The loading indicator is hidden here and again after the Try block, so it closes on
            ' both paths.
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub

    Private Sub context_refresh_Click(sender As Object, e As EventArgs) Handles context_refresh.Click
        LoadBetHistory()
    End Sub

    Private Sub cmdRestoreBets_Click(sender As Object, e As EventArgs) Handles cmdRestoreBets.Click
        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showLoading()
            ' The connection is checked only after the user confirms, while the loading indicator
            ' is showing; each branch hides it.
            If IsConnectionAvailable() Then
                Dim objJson As Newtonsoft.Json.Linq.JObject = SetRestoreBets(gameid, datedraw, draw)
                hideLoading()

                ' If SetRestoreBets returns Nothing, no message is shown and the form stays open.
                If objJson IsNot Nothing Then
                    If JsonToken(objJson, "status") = "OK" Then
                        ' Reloads the other form's list before this form closes, so the restored
                        ' record is reflected there.
                        frmErrorPostingResult.LoadResult(True)
                        XtraMessage(JsonToken(objJson, "message"), MessageBoxIcon.Information)
                        Close()
                    Else
                        XtraMessage(JsonToken(objJson, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub
End Class
