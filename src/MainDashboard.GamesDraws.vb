' Drives two parts of the dashboard: the games list and the bets report for one game's current
' draw. The games list can be deleted from, reloaded, printed, exported and filtered as you type.
' For the report, choosing a game in txtDrawGame stores it in selectedgame and calls LoadDrawInfo,
' which fills the draw date, schedule items and schedule value. LoadDrawBets then reads those
' controls with the operator and report type, fetches the bets, binds them to grid_draw, and sets
' captions and context-menu items for the chosen report. The selected rows or the whole grid can
' be sent as plain text to the POS printer, and shared fields selectedgame, selectedOperator and
' DataGameSchedule carry state between handlers.
Imports Newtonsoft.Json.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class MainDashboard
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Deletes the focused game after a permission check and a confirmation; on an "OK" status the
    ''' list is reloaded before the server message is shown, and a Nothing response just closes the
    ''' loading indicator with no message.
    ''' </summary>
    Private Sub context_game_delete_Click(sender As Object, e As EventArgs) Handles context_game_delete.Click

        ' The permission gate comes before the confirmation, so a user without delete rights never
        ' sees the Yes/No prompt.
        If Not globalAllowDelete Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() Then
                ' The game id is taken from the focused grid row, and hideLoading runs straight
                ' after the call so the indicator is closed whether or not a response came back.
                Dim jsonData As JObject = Games.DeleteGame(grid_games.GetRowCellValue(grid_games.FocusedRowHandle, "gameid").ToString)
                hideLoading()
                If Not jsonData Is Nothing Then
                    hideLoading()
                    ' Only the exact string "OK" counts as success; any other status, empty
                    ' included, shows the server's message as an error.
                    If JsonToken(jsonData, "status") = "OK" Then
                        ' Reloading before the message box means the deleted row is already gone
                        ' when the user reads the confirmation.
                        LoadGames(False)
                        XtraMessage(JsonToken(jsonData, "message"), MessageBoxIcon.Information)
                    Else
                        XtraMessage(JsonToken(jsonData, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub context_game_refresh_Click(sender As Object, e As EventArgs) Handles context_game_refresh.Click
        ' Manual refresh passes True, while the reload after a delete passes False.
        LoadGames(True)
    End Sub

    Private Sub sub_game_print_Click(sender As Object, e As EventArgs) Handles sub_game_print.Click
        showLoading()
        ' Names are ordered by VisibleIndex so the printout follows the on-screen column order;
        ' hidden columns, whose VisibleIndex is -1, sort to the front and are still in the array.
        Dim descClms As String() = (From column As GridColumn In grid_games.Columns Order By column.VisibleIndex Select column.Name).ToArray

        ' The loading indicator wraps the print call and is hidden only after it returns.
        Call PrintDXDatagridview("GAMES", "Transaction Records", "", grid_games, descClms, Me)
        hideLoading()
    End Sub

    Private Sub sub_game_export_Click(sender As Object, e As EventArgs) Handles sub_game_export.Click
        ExportGridToExcel("GAMES", grid_games)
    End Sub

    Private Sub txtGameSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtGameSearch.EditValueChanged

        ' The raw text decides whether to filter, but only the cleaned text goes into the filter
        ' expression.
        Dim sTextsearch As String = WebPrinting.RemoveSpecialCharacter(txtGameSearch.Text)

        If txtGameSearch.Text <> "" Then
            ' Each term is a substring match on three columns; typing "12" gives (gameid Like
            ' '%12%' or gamename like '%12%' or status like '%12%').
            bs_games.Filter = " (gameid Like '%" & sTextsearch & "%' or gamename like '%" & sTextsearch & "%' or status like '%" & sTextsearch & "%')"
        Else
            ' An empty filter string removes filtering so every game row shows again.
            bs_games.Filter = ""
        End If
    End Sub

    Private Sub LoadCurrentDrawSched(gameid As String)
        ' The schedule table is fetched while it is Nothing or has no rows of this game (the game
        ' dialogs leave one game's rows in it). Otherwise it is reused and filtered by gameid below.
        If DataGameSchedule Is Nothing OrElse DataGameSchedule.Select("gameid ='" & Replace(gameid, "'", "''") & "'").Length = 0 Then
            Games.FetchGameSchedule(gameid)
        End If
        ' This line needs DataGameSchedule to be set once the fetch above returns. The combo is
        ' cleared and refilled only when the table has rows; an empty table leaves the previous
        ' game's items in place.
        If DataGameSchedule.Rows.Count > 0 Then
            txtDrawSchedule.Properties.Items.Clear()
            ' Single quotes are doubled for the DataTable.Select expression, so a gameid of O'X is
            ' matched as 'O''X'.
            Dim drow As DataRow() = DataGameSchedule.Select("gameid ='" & Replace(gameid, "'", "''") & "'")
            For Each frow As DataRow In drow
                txtDrawSchedule.Properties.Items.Add(frow("drawname").ToString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checking "view all" clears and locks the operator, so LoadDrawBets skips its operator check
    ''' and passes Nothing as the operator; clearing EditValue also raises
    ''' txtDrawOperator_EditValueChanged, which resets selectedOperator.
    ''' </summary>
    Private Sub cb_draw_viewall_CheckedChanged(sender As Object, e As EventArgs) Handles cb_draw_viewall.CheckedChanged
        If cb_draw_viewall.Checked Then
            txtDrawOperator.Enabled = False
            txtDrawOperator.EditValue = Nothing
        Else
            txtDrawOperator.Enabled = True
        End If
    End Sub


#Region "Bets Transaction Searching"

    Private Sub txtDrawGame_EditValueChanged(sender As Object, e As EventArgs) Handles txtDrawGame.EditValueChanged
        ' A change that leaves the lookup with no focused gameid, such as clearing it, is ignored,
        ' so selectedgame keeps its last value.
        If txtDrawGame.Properties.View.GetFocusedRowCellValue("gameid") Is Nothing Then Exit Sub

        selectedgame = txtDrawGame.EditValue
        LoadDrawInfo(selectedgame)
    End Sub

    ''' <summary>
    ''' Fetches the full games table on every call, refreshes the schedule items, then scans the
    ''' rows for the first matching gameid. On a match it fills the draw date and schedule and
    ''' resets the report type to index 0. With no match the fields keep their old values. Any
    ''' exception, such as a datedraw CDate cannot parse, blanks the date and schedule, so
    ''' LoadDrawBets then stops with "Date draw not available".
    ''' </summary>
    Public Sub LoadDrawInfo(gameid As String)

        Try
            Dim dt As DataTable = Games.FetchGames()

            If dt.Rows.Count > 0 Then
                ' The schedule items are loaded before the schedule value is set below, and only
                ' when the games table has rows.
                LoadCurrentDrawSched(gameid)
                Dim rowCount As Int32 = dt.Rows.Count - 1

                For x As Integer = 0 To rowCount
                    If dt.Rows(x).Item("gameid").ToString = gameid Then
                        ' datedraw is parsed by CDate with the current culture, then reformatted
                        ' for display by ProperDate.
                        txtDrawDate.Text = ProperDate(CDate(dt.Rows(x).Item("datedraw").ToString))

                        txtDrawSchedule.EditValue = dt.Rows(x).Item("drawsched").ToString
                        txtDrawReportType.SelectedIndex = 0
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            txtDrawDate.Text = ""
            txtDrawSchedule.EditValue = ""
        End Try

    End Sub

    ''' <summary>
    ''' Validates in a fixed order and stops at the first failure: operator (unless view all is
    ''' checked), draw date, then report type. It then fetches the bets and lays out grid_draw for
    ''' the chosen report.
    ''' </summary>
    Public Sub LoadDrawBets()

        If txtDrawOperator.Text = "" And Not cb_draw_viewall.Checked Then
            XtraMessageBox.Show("Please select operator", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDrawOperator.Focus()
            Exit Sub
        ElseIf txtDrawDate.Text = "" Then
            XtraMessageBox.Show("Date draw not available", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf txtDrawReportType.Text = "" Then
            XtraMessageBox.Show("Please select report type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDrawReportType.Focus()
            Exit Sub
        End If

        Try
            showLoading()
            ' The report type text is lowercased with spaces turned into underscores, so a type
            ' shown as "Live Draw" is sent as "live_draw"; the draw date is parsed with CDate and
            ' passed through ConvertDate.
            Dim dt As DataTable = Bets.FetchCurrentDrawBets(txtDrawOperator.EditValue, txtDrawGame.EditValue, LCase(txtDrawReportType.Text.Replace(" ", "_")), ConvertDate(CDate(txtDrawDate.EditValue)), txtDrawSchedule.EditValue)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    bs_games.DataSource = dt
                    ' The same DataTable is given to bs_games and then to grid_draw through
                    ' LoadXtraGrid before the columns are captioned.
                    LoadXtraGrid(dt, em_draw, grid_draw)

                    ' The report index picks the captions and the row actions: transfer for index
                    ' 0, cancel ticket for index 1, text export for index 2. Any other index
                    ' leaves the menu items as they were.
                    If txtDrawReportType.SelectedIndex = 0 Then '// Betting Details Report

                        XtraFormatColumn("gameid", "Game", grid_draw)
                        XtraFormatColumn("datedraw", "Date Draw", grid_draw)
                        XtraFormatColumn("draw", "Draw Sched", grid_draw)
                        XtraFormatColumn("userid", "Account ID", grid_draw)
                        XtraFormatColumn("fullname", "Account Name", grid_draw)
                        XtraFormatColumn("transactionno", "Transaction No", grid_draw)
                        XtraFormatColumn("combination", "Combination", grid_draw)
                        XtraFormatColumn("straight", "Straight", grid_draw)
                        XtraFormatColumn("rumble", "Rumble", grid_draw)
                        XtraFormatColumn("totalbet", "Total Bet", grid_draw)
                        XtraFormatColumn("winstraight", "Win Straight", grid_draw)
                        XtraFormatColumn("winrumble", "Win Rumble", grid_draw)
                        XtraFormatColumn("totalwin", "Total Win", grid_draw)
                        XtraFormatColumn("operator", "Operator", grid_draw)
                        XtraFormatColumn("gencoorname", "Gen Coor", grid_draw)
                        XtraFormatColumn("coordinatorname", "Coordinator", grid_draw)
                        XtraFormatColumn("date_posted", "Date Posted", grid_draw)

                        em_draw.ContextMenuStrip = cmsDraw
                        cmdTransferBets.Visible = True
                        cmdCancelTicket.Visible = False
                        line_export_text.Visible = False
                        sub_export_text.Visible = False
                        cmdExportSelectedText.Visible = False

                    ElseIf txtDrawReportType.SelectedIndex = 1 Then '// Cancelled Ticket Details Report
                        XtraFormatColumn("transactionno", "Transaction No", grid_draw)
                        XtraFormatColumn("gameid", "Game", grid_draw)
                        XtraFormatColumn("datedraw", "Date Draw", grid_draw)
                        XtraFormatColumn("draw", "Draw Sched", grid_draw)
                        XtraFormatColumn("userid", "Account ID", grid_draw)
                        XtraFormatColumn("fullname", "Account Name", grid_draw)
                        XtraFormatColumn("transactionno", "Transaction No", grid_draw)
                        XtraFormatColumn("totalstraight", "Total Straight", grid_draw)
                        XtraFormatColumn("totalrumble", "Total Rumble", grid_draw)
                        XtraFormatColumn("totalamount", "Total Bet", grid_draw)
                        XtraFormatColumn("operator", "Operator", grid_draw)
                        XtraFormatColumn("gencoorname", "Gen Coor", grid_draw)
                        XtraFormatColumn("coordinatorname", "Coordinator", grid_draw)
                        XtraFormatColumn("date_posted", "Date Posted", grid_draw)

                        em_draw.ContextMenuStrip = cmsDraw
                        cmdTransferBets.Visible = False
                        cmdCancelTicket.Visible = True
                        line_export_text.Visible = False
                        sub_export_text.Visible = False
                        cmdExportSelectedText.Visible = False
                    ElseIf txtDrawReportType.SelectedIndex = 2 Then '// Live Draw
                        XtraFormatColumn("operator", "Operator", grid_draw)
                        XtraFormatColumn("gameid", "Game", grid_draw)
                        XtraFormatColumn("datedraw", "Date Draw", grid_draw)
                        XtraFormatColumn("draw", "Draw Sched", grid_draw)
                        XtraFormatColumn("combination", "Combination", grid_draw)
                        XtraFormatColumn("totalstraight", "Total Straight", grid_draw)
                        XtraFormatColumn("totalrumble", "Total Rumble", grid_draw)
                        XtraFormatColumn("totalamount", "Total Amount", grid_draw)


                        em_draw.ContextMenuStrip = cmsDraw
                        line_export_text.Visible = True
                        sub_export_text.Visible = True
                        cmdTransferBets.Visible = False
                        cmdCancelTicket.Visible = False
                        cmdExportSelectedText.Visible = True
                    End If

                    ' One shared column list covers all three report layouts, so the same call
                    ' serves whichever report is loaded.
                    XgridColAlign({"operator", "gameid", "datedraw", "draw", "userid", "transactionno", "combination", "operator", "municipal", "barangay"}, grid_draw, DevExpress.Utils.HorzAlignment.Center)

                    ' Currency format and a summary are applied to the amount columns of every
                    ' layout; the summary text is what the full-grid text export prints as its
                    ' totals.
                    XgridColCurrency({"straight", "totalstraight", "rumble", "totalrumble", "totalbet", "totalamount", "winstraight", "winrumble", "totalwin"}, grid_draw)
                    XgridGeneralSummaryCurrency({"straight", "totalstraight", "rumble", "totalrumble", "totalbet", "totalamount", "winstraight", "winrumble", "totalwin"}, grid_draw)

                    ' Best fit runs after captions and formats are set, so widths match the final
                    ' text.
                    grid_draw.BestFitColumns()
                Else
                    ' A table with no rows shows the same no-record state as a Nothing result
                    ' below.
                    XtragridNoRecord(NoDataRecords(), em_draw, grid_draw)
                End If
            Else
                XtragridNoRecord(NoDataRecords(), em_draw, grid_draw)
            End If
        Catch ex As Exception
            ' On an error the indicator is hidden and the full exception text is shown;
            ' hideLoading after the Try also runs on this path.
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()

    End Sub

    Private Sub cmdDrawReport_Click(sender As Object, e As EventArgs) Handles cmdDrawReport.Click
        LoadDrawBets()
    End Sub

    Private Sub sub_post_result_Click(sender As Object, e As EventArgs) Handles sub_post_result.Click
        If txtDrawGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDrawGame.Focus()
            Exit Sub
        Else
            ' The game id is set on the dialog before it is shown modally.
            frmPostResult.gameid = txtDrawGame.EditValue
            frmPostResult.ShowDialog()
        End If
    End Sub

    Private Sub sub_post_live_draw_Click(sender As Object, e As EventArgs) Handles sub_post_live_draw.Click
        ' The game is checked before the add permission, so a missing game is reported first.
        If txtDrawGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDrawGame.Focus()
            Exit Sub
        ElseIf Not globalAllowAdd Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        frmPostLiveDraw.gameid = txtDrawGame.EditValue
        frmPostLiveDraw.ShowDialog()
    End Sub

    Private Sub txtDrawOperator_EditValueChanged(sender As Object, e As EventArgs) Handles txtDrawOperator.EditValueChanged
        ' Mirrors the operator selection into the shared selectedOperator field.
        selectedOperator = txtDrawOperator.EditValue
    End Sub

    Private Sub sub_draw_print_Click(sender As Object, e As EventArgs) Handles sub_draw_print.Click
        showLoading()
        Dim descClms As String() = (From column As GridColumn In grid_draw.Columns Order By column.VisibleIndex Select column.Name).ToArray

        ' The subtitle joins game, a <br/> line break, then "date - schedule", so it reads as two
        ' lines.
        Call PrintDXDatagridview(txtDrawOperator.Text, "Bets Transaction", txtDrawGame.Text & "<br/>" & txtDrawDate.Text & " - " & txtDrawSchedule.Text, grid_draw, descClms, Me)
        hideLoading()

    End Sub

    Private Sub sub_draw_export_Click(sender As Object, e As EventArgs) Handles sub_draw_export.Click
        ' The export title is built from operator, game, date and schedule, separated by spaces
        ' and a dash.
        ExportGridToExcel(txtDrawOperator.Text & " " & txtDrawGame.Text & " " & txtDrawDate.Text & " - " & txtDrawSchedule.Text, grid_draw)
    End Sub

    Private Sub sub_draw_refresh_Click(sender As Object, e As EventArgs) Handles sub_draw_refresh.Click
        LoadDrawBets()
    End Sub

    Private Sub sub_live_trends_Click(sender As Object, e As EventArgs) Handles sub_live_trends.Click
        If txtDrawGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDrawGame.Focus()
            Exit Sub
        Else
            ' Builds the trends address from the server URL, the session id and the selected
            ' gameid, e.g. <server>/auth?sessionid=<id>&gameid=<game>.
            Dim url As String = globalServerURL & "/auth?sessionid=" & globalSessionid & "&gameid=" & txtDrawGame.EditValue
            frmLiveTrends.url = url
            ' The trends form is shown non-modally, so the dashboard stays usable while it is
            ' open.
            frmLiveTrends.Show()
        End If
    End Sub

    Private Sub cmdDrawRefresh_Click(sender As Object, e As EventArgs) Handles cmdDrawRefresh.Click
        LoadDrawBets()
    End Sub

    ''' <summary>
    ''' Only super admins may cancel. The user id and ticket number are read from the focused row
    ''' before the prompt, so the confirmation names the ticket. After an "OK" status the report is
    ''' reloaded.
    ''' </summary>
    Private Sub cmdCancelTicket_Click(sender As Object, e As EventArgs) Handles cmdCancelTicket.Click
        If Not globalSuperAdmin Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim userid As String = grid_draw.GetRowCellValue(grid_draw.FocusedRowHandle, "userid").ToString
        Dim transactionno As String = grid_draw.GetRowCellValue(grid_draw.FocusedRowHandle, "transactionno").ToString
        If XtraMessageBox.Show("Are you sure you want to cancel ticket No " & transactionno & "?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() Then
                Dim jsonData As JObject = Bets.setCancelTicket(userid, transactionno)
                hideLoading()
                If Not jsonData Is Nothing Then
                    hideLoading()
                    If JsonToken(jsonData, "status") = "OK" Then
                        LoadDrawBets()
                        XtraMessage(JsonToken(jsonData, "message"), MessageBoxIcon.Information)
                    Else
                        XtraMessage(JsonToken(jsonData, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub sub_export_text_Click(sender As Object, e As EventArgs) Handles sub_export_text.Click
        ' Although at least one selected row is required, the loop below prints every row in the
        ' view, selected or not.
        If grid_draw.SelectedRowsCount = 0 Then
            XtraMessageBox.Show("No entries to be exported", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim content As String = ""
        For count As Integer = 0 To grid_draw.RowCount - 1
            ' Each line is the combination without dashes followed by straight and rumble totals;
            ' "1-2-3" with 10 and 5 becomes "123 - S10 R5".
            content = content & grid_draw.GetRowCellValue(count, "combination").ToString.Replace("-", "") & " - S" & grid_draw.GetRowCellValue(count, "totalstraight").ToString & " R" & grid_draw.GetRowCellValue(count, "totalrumble").ToString & vbNewLine
        Next
        content = content & "--------------------------- " & vbNewLine
        content = content & "Draw: " & txtDrawDate.Text & " - " & txtDrawSchedule.Text & vbNewLine
        ' Totals come from the column summaries as displayed, so they follow the currency format
        ' set in LoadDrawBets.
        content = content & "Total Straight: " & grid_draw.Columns("totalstraight").SummaryText & vbNewLine
        content = content & "Total Rumble: " & grid_draw.Columns("totalrumble").SummaryText & vbNewLine
        content = content & "Total Amount: " & grid_draw.Columns("totalamount").SummaryText & vbNewLine
        ' A random 10-character string is passed to POSPrint along with the text.
        Dim origin As String = Library.RandomString(10)
        POSPrinterSetup.POSPrint(content, origin)
    End Sub

    ''' <summary>
    ''' Prints only the selected rows and computes its own totals instead of reading the column
    ''' summaries.
    ''' </summary>
    Private Sub cmdExportSelectedText_Click(sender As Object, e As EventArgs) Handles cmdExportSelectedText.Click
        If grid_draw.SelectedRowsCount = 0 Then
            XtraMessageBox.Show("Please select entries to export", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim content As String = ""
        Dim totalstraight As Double = 0
        Dim totalrumble As Double = 0
        For count As Integer = 0 To grid_draw.SelectedRowsCount - 1
            ' GetSelectedRows returns the handles of the selected rows, indexed here by position;
            ' Val turns a non-numeric cell into 0.
            Dim totalrowstraight As Double = Val(grid_draw.GetRowCellValue(grid_draw.GetSelectedRows(count), "totalstraight").ToString)
            Dim totalrowrumble As Double = Val(grid_draw.GetRowCellValue(grid_draw.GetSelectedRows(count), "totalrumble").ToString)
            content = content & grid_draw.GetRowCellValue(grid_draw.GetSelectedRows(count), "combination").ToString.Replace("-", "") & " - S" & totalrowstraight & " R" & totalrowrumble & vbNewLine

            totalstraight = totalstraight + totalrowstraight
            totalrumble = totalrumble + totalrowrumble
        Next
        content = content & "--------------------------- " & vbNewLine
        content = content & "Draw: " & txtDrawDate.Text & " - " & txtDrawSchedule.Text & vbNewLine
        ' Totals are formatted with two decimals; selected rows of 10/5 and 20/0 give Straight
        ' 30.00, Rumble 5.00, Amount 35.00.
        content = content & "Total Straight: " & FormatNumber(totalstraight, 2) & vbNewLine
        content = content & "Total Rumble: " & FormatNumber(totalrumble, 2) & vbNewLine
        content = content & "Total Amount: " & FormatNumber(totalstraight + totalrumble, 2) & vbNewLine
        Dim origin As String = Library.RandomString(10)
        POSPrinterSetup.POSPrint(content, origin)

    End Sub

#End Region

End Class
