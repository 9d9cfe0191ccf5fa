' Drives the agents and games tabs of the main dashboard. Each tab loads a DataTable into a
' binding source and grid, either fetched again or taken from a table cached in MainModule. It
' hides the columns, sets captions, alignment and currency formatting, and restyles cells as they
' are drawn. Ribbon and context-menu handlers check the global permission flags and read key
' values from the focused or selected rows. They then either open a dialog form after setting its
' public fields, or call an Agents method whose JObject reply carries a status and a message.
' After a successful server change the agent grid is reloaded with fetch False, so it reads
' MainModule.DataAgents rather than fetching again.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json.Linq

Partial Public Class MainDashboard
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shows the agent list. With fetch True it asks Agents.FetchAgents for a table; with fetch
    ''' False it reuses MainModule.DataAgents, which is how the unblock, delete and change-operator
    ''' handlers reload. A Nothing or zero-row table leaves the grid in its no-record state through
    ''' XtragridNoRecord. The approval counters are refreshed on both branches. hideLoading runs
    ''' after the Try block as well as in the Catch, because the Catch neither rethrows nor exits.
    ''' </summary>
    Sub LoadAgents(fetch As Boolean)
        Try
            Call MainModule.showLoading()
            Dim dt As DataTable = If(fetch = True, Agents.FetchAgents(), MainModule.DataAgents)

            If dt Is Nothing Then
                DevModule.XtragridNoRecord(NoDataRecords, Me.em_agents, Me.grid_agents)
            Else
                If dt.Rows.Count > 0 Then
                    ' Clearing first means that assigning the same cached table again, as fetch
                    ' False does, still registers as a change of data source on the BindingSource.
                    bs_agent.DataSource = Nothing
                    bs_agent.DataSource = dt
                    DevModule.LoadXtraGrid(dt, Me.em_agents, Me.grid_agents)
                    ' Every column is hidden before the XtraFormatColumn calls below, which
                    ' address each column by its exact DataTable field name, spelled as the table
                    ' has it, such as accountype and winning3D.
                    For i = 0 To grid_agents.Columns.Count - 1
                        grid_agents.Columns(i).Visible = False
                    Next
                    DevModule.XtraFormatColumn("accountid", "Account No.", Me.grid_agents)
                    DevModule.XtraFormatColumn("username", "Username", Me.grid_agents)
                    DevModule.XtraFormatColumn("fullname", "Account Name", Me.grid_agents)
                    DevModule.XtraFormatColumn("mobilenumber", "Mobile Number", Me.grid_agents)
                    DevModule.XtraFormatColumn("commission", "Commission", Me.grid_agents)
                    DevModule.XtraFormatColumn("winning3D", "Win (3D)", Me.grid_agents)
                    DevModule.XtraFormatColumn("accountype", "Account Type", Me.grid_agents)
                    DevModule.XtraFormatColumn("operatorname", "Operator", Me.grid_agents)
                    DevModule.XtraFormatColumn("coordinator", "Coordinator", Me.grid_agents)
                    DevModule.XtraFormatColumn("gencoorname", "General Coordinator", Me.grid_agents)
                    DevModule.XtraFormatColumn("municipal", "Municipal", Me.grid_agents)
                    DevModule.XtraFormatColumn("barangay", "Barangay", Me.grid_agents)
                    DevModule.XtraFormatColumn("date_registered", "Date Registered", Me.grid_agents)
                    DevModule.XtraFormatColumn("date_login", "Date Login", Me.grid_agents)
                    DevModule.XtraFormatColumn("time_login", "Time Login", Me.grid_agents)
                    DevModule.XtraFormatColumn("status", "Status", Me.grid_agents)

                    DevModule.XgridColCurrency({"commission"}, Me.grid_agents)
                    DevModule.XgridColAlign({"operatorname", "accountid", "commission", "winning3D", "username", "status", "mobilenumber", "gencoorname", "coordinator", "accountype", "municipal", "barangay", "date_registered", "date_login", "time_login"}, Me.grid_agents, DevExpress.Utils.HorzAlignment.Center)
                    Me.grid_agents.BestFitColumns()
                    ' Grouping by gencoorname places agents under each general coordinator, and
                    ' collapsing leaves only group rows showing. This is why the row handlers
                    ' below must cope with group rows that carry no accountid.
                    grid_agents.Columns("gencoorname").Group()
                    grid_agents.CollapseAllGroups()

                Else
                    DevModule.XtragridNoRecord(NoDataRecords, Me.em_agents, Me.grid_agents)
                End If
            End If
            LoadForApprovalAgent()

        Catch ex As Exception
            Call MainModule.hideLoading()
            MsgBox(ex.ToString)
        End Try
        Call MainModule.hideLoading()
    End Sub

    ''' <summary>
    ''' Sets the agent menu captions from the pending-approval table. For example, 3 rows give
    ''' "Agents (3)" in gold and "For Approval Agent (3)" in red. Zero rows and a Nothing table both
    ''' restore the plain captions and white text, but only the zero-row branch also resets the font
    ''' to Segoe UI 11.
    ''' </summary>
    Sub LoadForApprovalAgent()
        If DataForApprovalAgents IsNot Nothing Then
            Dim totalapprovals As Integer = DataForApprovalAgents.Rows.Count
            If totalapprovals > 0 Then
                main_agent.Text = "Agents (" & totalapprovals & ")"
                main_agent.ForeColor = Color.Gold
                sub_agent_for_approval.Text = "For Approval Agent (" & totalapprovals & ")"
                sub_agent_for_approval.ForeColor = Color.Red

            Else
                main_agent.Text = "Agents"
                main_agent.ForeColor = Color.White
                main_agent.Font = New Font("Segoe UI", 11)
                sub_agent_for_approval.Text = "For Approval Agent"
                ' Assigning Nothing to a Color yields Color.Empty, so the sub-item drops back to
                ' an unset fore colour.
                sub_agent_for_approval.ForeColor = Nothing
            End If

        Else
            main_agent.Text = "Agents"
            main_agent.ForeColor = Color.White
            sub_agent_for_approval.Text = "For Approval Agent"
            sub_agent_for_approval.ForeColor = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Colours agent cells while the grid draws them; the status and account-type rules touch only
    ''' their own column's cells.
    ''' </summary>
    Private Sub grid_agents_RowCellStyle(sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grid_agents.RowCellStyle
        ' Any exception raised while styling a cell is swallowed by the empty Catch, so the cell
        ' keeps whatever appearance it had been given up to that point.
        Try
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim fieldstatus As String = "status"
            Dim fieldType As String = "accountype"
            Dim fieldBlocked As String = "blocked"

            ' The status and account-type rules apply only when the view actually contains those
            ' columns, and an empty view exits before any cell text is read.
            For n = 0 To View.Columns.Count - 1
                If fieldstatus = View.Columns(n).FieldName Then
                    If View.RowCount = 0 Then Exit Sub
                    Dim status As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(fieldstatus))
                    If e.Column.FieldName = fieldstatus Then
                        ' This comparison is exact and case-sensitive, unlike FocusedRowChanged,
                        ' which upper-cases the status first; so "ACTIVE" would not turn green
                        ' here.
                        If status = "Active" Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        End If
                    End If
                End If

                If fieldType = View.Columns(n).FieldName Then
                    If View.RowCount = 0 Then Exit Sub
                    Dim type As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(fieldType))
                    If e.Column.FieldName = fieldType Then
                        ' Every account-type cell is made bold. GEN COOR is red, COORDINATOR is
                        ' blue, and any other type, including empty text, is orange.
                        e.Appearance.Font = New Font(e.Appearance.Font.FontFamily, e.Appearance.Font.Size, FontStyle.Bold)
                        If type = "GEN COOR" Then
                            e.Appearance.ForeColor = Color.Red
                        ElseIf type = "COORDINATOR" Then
                            e.Appearance.ForeColor = Color.Blue
                        Else
                            e.Appearance.ForeColor = Color.Orange
                        End If
                    End If
                End If

            Next

            ' This runs after the loop for every cell of the row, so a blocked agent's entire row
            ' becomes red strikeout, overriding the colours set above. It tests the rendered
            ' display text "Checked", not the underlying value.
            Dim blocked As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(fieldBlocked))
            If blocked = "Checked" Then
                e.Appearance.ForeColor = Color.Red
                e.Appearance.Font = New Font(e.Appearance.Font.FontFamily, e.Appearance.Font.Size, FontStyle.Strikeout)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches the shared context item between Block and Unblock so that its caption matches what
    ''' context_block_agent_Click will do for the focused row.
    ''' </summary>
    Private Sub grid_agents_FocusedRowChanged(sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles grid_agents.FocusedRowChanged
        ' A group row or an absent focused row gives Nothing here and leaves the item as it was. A
        ' DBNull status reads as empty text and so takes the Unblock branch.
        If grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "status") Is Nothing Then Exit Sub
        Dim status As String = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "status").ToString()

        If UCase(status) = "ACTIVE" Then
            context_block_agent.Text = "Block Account"
            context_block_agent.Image = img_block_user

        Else
            context_block_agent.Text = "Unblock Account"
            context_block_agent.Image = img_unblock
        End If
    End Sub

    ''' <summary>
    ''' Both refresh entry points pass True, so the table is fetched again instead of taken from the
    ''' cache.
    ''' </summary>
    Private Sub context_refresh1_Click(sender As Object, e As EventArgs) Handles context_refresh1.Click
        Call LoadAgents(True)
    End Sub

    Private Sub sub_refresh1_Click(sender As Object, e As EventArgs) Handles sub_refresh1.Click
        Call LoadAgents(True)
    End Sub

    ''' <summary>
    ''' Each add, edit and delete entry point checks its own global flag before reading any row.
    ''' </summary>
    Private Sub cmdaddAgent_Click(sender As Object, e As EventArgs) Handles cmdaddAgent.Click
        If globalAllowAdd = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The mode is set on the form's default instance before ShowDialog, so it is already in
        ' place when the dialog opens.
        frmAgentInfo.mode = "add"
        Call frmAgentInfo.ShowDialog(Me)
    End Sub

    Private Sub context_edit1_Click(sender As Object, e As EventArgs) Handles context_edit1.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Group rows have no accountid, so editing from a collapsed coordinator group does
        ' nothing.
        If grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "accountid") Is Nothing Then Exit Sub

        frmAgentInfo.mode = "edit"
        frmAgentInfo.accountid = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "accountid").ToString()
        Call frmAgentInfo.ShowDialog(Me)
    End Sub

    Private Sub sub_export1_Click(sender As Object, e As EventArgs) Handles sub_export1.Click
        Call DevModule.ExportGridToExcel("AGENT ACCOUNTS", grid_agents)
    End Sub

    Private Sub sub_print1_Click(sender As Object, e As EventArgs) Handles sub_print1.Click
        showLoading()
        ' Hidden columns have a VisibleIndex of -1 and therefore sort first. Every column's Name,
        ' hidden or not, is passed in this order; these are column Names, not FieldNames.
        Dim selectedColumns As String() = grid_agents.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().OrderBy(Function(column) column.VisibleIndex).Select(Function(column) column.Name).ToArray()
        DevModule.PrintDXDatagridview("AGENT ACCOUNTS", "Transaction Records", "", Me.grid_agents, selectedColumns, Me)
        hideLoading()
    End Sub

    Private Sub txtAgentSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtAgentSearch.EditValueChanged
        ' The emptiness test uses the raw text, while the pattern is built from the cleaned txt.
        Dim txt As String = WebPrinting.RemoveSpecialCharacter(txtAgentSearch.Text)

        If Not txtAgentSearch.Text = "" Then
            ' The filter is a DataView row-filter expression with % wildcards, so typing 0917
            ' keeps rows whose id, full name, username, mobile number or account type contains
            ' 0917.
            bs_agent.Filter = " (accountid Like '%" & txt & "%' or fullname like '%" & txt & "%' or username like '%" & txt & "%' or mobilenumber like '%" & txt & "%' or accountype like '%" & txt & "%')"
        Else
            bs_agent.Filter = ""
        End If

    End Sub


    ''' <summary>
    ''' Blocking and unblocking need globalSuperAdmin, which is stricter than the add, edit and
    ''' delete flags used elsewhere.
    ''' </summary>
    Private Sub context_block_agent_Click(sender As Object, e As EventArgs) Handles context_block_agent.Click
        If globalSuperAdmin = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "accountid") Is Nothing Then Exit Sub

        ' Only accountid was checked for Nothing above; a DBNull status becomes empty text here
        ' and therefore takes the unblock path.
        Dim status As String = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "status").ToString()
        Dim accountid As String = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "accountid").ToString()
        Dim fullname As String = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "fullname").ToString()

        ' Blocking is delegated entirely to frmBlockAccount, with mode "agent". Unblocking is done
        ' right here, after a confirmation, through Agents.setUnblockAgent.
        If UCase(status) = "ACTIVE" Then
            frmBlockAccount.accountid = accountid
            frmBlockAccount.fullname = fullname
            frmBlockAccount.mode = "agent"
            Call frmBlockAccount.ShowDialog(Me)
            Exit Sub
        Else
            If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Call MainModule.showLoading()
                If IsConnectionAvailable() Then
                    Dim res As JObject = Agents.setUnblockAgent(accountid, fullname)
                    Call MainModule.hideLoading()
                    ' A Nothing reply ends quietly with the loader hidden and no message shown.
                    If res IsNot Nothing Then
                        Call MainModule.hideLoading()
                        ' Only the status "OK" reloads the grid, from MainModule.DataAgents rather
                        ' than the server, and shows the reply's message as information. Any other
                        ' status shows that message with the Hand icon.
                        If JsonToken(res, "status") = "OK" Then
                            Call LoadAgents(False)
                            Call MainModule.XtraMessage(JsonToken(res, "message"), MessageBoxIcon.Asterisk)
                        Else
                            Call MainModule.XtraMessage(JsonToken(res, "message"), MessageBoxIcon.Hand)
                        End If
                    End If
                Else
                    Call MainModule.hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    Private Sub context_delete_agent_Click(sender As Object, e As EventArgs) Handles context_delete_agent.Click
        If globalAllowDelete = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "accountid") Is Nothing Then Exit Sub
        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Call MainModule.showLoading()
            If IsConnectionAvailable() Then
                ' The row values are read only after the user confirms and the connection check
                ' passes, so they come from whatever row has focus at that moment.
                Dim accountid As String = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "accountid").ToString()
                Dim fullname As String = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "fullname").ToString()

                ' The reply is handled the same way as for unblocking: "OK" reloads from the
                ' cache, and a Nothing reply shows nothing.
                Dim res As JObject = Agents.setDeleteAgent(accountid, fullname)
                Call MainModule.hideLoading()
                If res IsNot Nothing Then
                    Call MainModule.hideLoading()
                    If JsonToken(res, "status") = "OK" Then
                        Call LoadAgents(False)
                        Call MainModule.XtraMessage(JsonToken(res, "message"), MessageBoxIcon.Asterisk)
                    Else
                        Call MainModule.XtraMessage(JsonToken(res, "message"), MessageBoxIcon.Hand)
                    End If
                End If
            Else
                Call MainModule.hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub context_agent_reset_password_Click(sender As Object, e As EventArgs) Handles context_agent_reset_password.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "accountid") Is Nothing Then Exit Sub
        frmAgentPassword.accountid = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "accountid").ToString()
        ' The dialog's username field is filled from the fullname column, not from the username
        ' column.
        frmAgentPassword.username = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "fullname").ToString()
        Call frmAgentPassword.ShowDialog(Me)
    End Sub

    Private Sub sub_agent_for_approval_Click(sender As Object, e As EventArgs) Handles sub_agent_for_approval.Click
        ' Opened modeless with Show, so the dashboard stays usable while approvals are reviewed.
        Call frmAgentForApproval.Show()
    End Sub

    Private Sub cmdAgentChangeOperator_Click(sender As Object, e As EventArgs) Handles cmdAgentChangeOperator.Click
        ' The focused row's current operatorid is handed to frmSelectOperator before it opens. A
        ' group row has no operatorid and does nothing.
        If grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "operatorid") Is Nothing Then Exit Sub
        frmSelectOperator.mode = "agent"
        frmSelectOperator.operatorid = grid_agents.GetRowCellValue(grid_agents.FocusedRowHandle, "operatorid").ToString()
        ' If the selector is already open it is only brought to the front, and its mode and
        ' operatorid are updated in place.
        If frmSelectOperator.Visible = True Then
            Call frmSelectOperator.Focus()
        Else
            Call frmSelectOperator.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Moves every selected agent row to the operator given, sending one request for all of them.
    ''' </summary>
    Sub ChangeAgentOperator(operatorid As Object)
        Dim multiagents As String = ""
        ' The selected accountids are joined with a trailing semicolon, so rows A1 and A2 give
        ' "A1;A2;". Selected group rows are skipped, and with no agent rows selected an empty
        ' string is still sent.
        For i = 0 To grid_agents.SelectedRowsCount - 1
            ' A selected group row has no account of its own.
            If grid_agents.GetRowCellValue(grid_agents.GetSelectedRows()(i), "accountid") Is Nothing Then Continue For
            multiagents &= grid_agents.GetRowCellValue(grid_agents.GetSelectedRows()(i), "accountid").ToString() & ";"
        Next

        showLoading()
        If IsConnectionAvailable() Then
            ' operatorid arrives as Object and is converted with CStr for the request.
            Dim res As JObject = Agents.setChangeAgentOperator(CStr(operatorid), multiagents)
            hideLoading()
            If res IsNot Nothing Then
                ' A successful change reloads from MainModule.DataAgents. A status other than "OK"
                ' shows the server's message with the Error icon.
                If JsonToken(res, "status") = "OK" Then
                    Call LoadAgents(False)
                    XtraMessage(JsonToken(res, "message"), MessageBoxIcon.Asterisk)
                Else
                    Call MainModule.XtraMessage(JsonToken(res, "message"), MessageBoxIcon.Error)
                End If
            Else
                ' A Nothing reply is reported with the same no-connection message as a failed
                ' connection check.
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            hideLoading()
            XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors LoadAgents for games, with Games.FetchGames as the fresh source and
    ''' MainModule.DataGameList as the cached one. A Nothing table and an empty table both end in
    ''' the no-record state, and there is no grouping or approval step.
    ''' </summary>
    Sub LoadGames(fetch As Boolean)
        Try
            showLoading()
            Dim dt As DataTable = If(fetch = True, Games.FetchGames(), MainModule.DataGameList)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Here the binding source is assigned directly, without first being cleared.
                    bs_games.DataSource = dt
                    DevModule.LoadXtraGrid(dt, Me.em_games, Me.grid_games)
                    ' All columns are hidden before the seven formatted ones are set up, so any
                    ' other field stays hidden unless it is added below.
                    For i = 0 To grid_games.Columns.Count - 1
                        grid_games.Columns(i).Visible = False
                    Next
                    DevModule.XtraFormatColumn("status", "Status", Me.grid_games)
                    DevModule.XtraFormatColumn("gameid", "Game ID", Me.grid_games)
                    DevModule.XtraFormatColumn("gamename", "Game Name", Me.grid_games)
                    DevModule.XtraFormatColumn("digit", "Digit", Me.grid_games)
                    DevModule.XtraFormatColumn("mindigit", "Min Digit", Me.grid_games)
                    DevModule.XtraFormatColumn("maxdigit", "Max Digit", Me.grid_games)
                    DevModule.XtraFormatColumn("winamount", "Win Amount", Me.grid_games)

                    DevModule.XgridColAlign({"gameid", "gamename", "digit", "mindigit", "maxdigit", "status"}, Me.grid_games, DevExpress.Utils.HorzAlignment.Center)
                    DevModule.XgridColCurrency({"winamount"}, Me.grid_games)
                    Me.grid_games.BestFitColumns()
                Else
                    DevModule.XtragridNoRecord(NoDataRecords, Me.em_games, Me.grid_games)
                End If
            Else
                DevModule.XtragridNoRecord(NoDataRecords, Me.em_games, Me.grid_games)
            End If
        Catch ex As Exception
            Call MainModule.hideLoading()
            MsgBox(ex.ToString)
        End Try
        Call MainModule.hideLoading()
    End Sub

    ''' <summary>
    ''' Only the status cell is coloured. It is lime with black text when the status is exactly
    ''' "ENABLED", and red with white text for every other value, including other casings and empty
    ''' text.
    ''' </summary>
    Private Sub grid_games_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grid_games.RowCellStyle
        Try
            Dim View As GridView = CType(sender, GridView)
            Dim fieldstatus As String = "status"

            For n = 0 To View.Columns.Count - 1
                If fieldstatus = View.Columns(n).FieldName Then
                    ' An empty view exits before any display text is read.
                    If View.RowCount = 0 Then Exit Sub
                    Dim status As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(fieldstatus))
                    If e.Column.FieldName = fieldstatus Then
                        If status = "ENABLED" Then
                            e.Appearance.BackColor = Color.LimeGreen
                            e.Appearance.ForeColor = Color.Black
                        Else
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.White
                        End If
                    End If
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub sub_game_refresh_Click(sender As Object, e As EventArgs) Handles sub_game_refresh.Click
        ' Fetches the game list again rather than reusing the cached table.
        Call LoadGames(True)
    End Sub

    Private Sub sub_game_add_Click(sender As Object, e As EventArgs) Handles sub_game_add.Click
        If globalAllowAdd = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' edit False puts frmGameInfo in add mode; the edit handler sets it to True along with an
        ' id.
        frmGameInfo.edit = False
        frmGameInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' The ribbon versions of the draw dialogs open without assigning gameid; the context-menu
    ''' versions below set it from the focused game first.
    ''' </summary>
    Private Sub sub_game_current_draw_Click(sender As Object, e As EventArgs) Handles sub_game_current_draw.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        frmCurrentDraw.ShowDialog()
    End Sub

    Private Sub sub_game_draw_shcedule_Click(sender As Object, e As EventArgs) Handles sub_game_draw_shcedule.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        frmDrawSchedule.ShowDialog()
    End Sub

    Private Sub context_current_draw_Click(sender As Object, e As EventArgs) Handles context_current_draw.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' A group row or an absent focused row yields Nothing and opens no dialog.
        If grid_games.GetRowCellValue(grid_games.FocusedRowHandle, "gameid") Is Nothing Then Exit Sub
        frmCurrentDraw.gameid = grid_games.GetRowCellValue(grid_games.FocusedRowHandle, "gameid").ToString()
        frmCurrentDraw.ShowDialog()
    End Sub

    Private Sub context_draw_schedule_Click(sender As Object, e As EventArgs) Handles context_draw_schedule.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The focused game's id is copied as text onto the schedule form before it opens modally.
        If grid_games.GetRowCellValue(grid_games.FocusedRowHandle, "gameid") Is Nothing Then Exit Sub
        frmDrawSchedule.gameid = grid_games.GetRowCellValue(grid_games.FocusedRowHandle, "gameid").ToString()
        frmDrawSchedule.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets edit True and the focused game's id on frmGameInfo before ShowDialog, so the form opens
    ''' on an existing game.
    ''' </summary>
    Private Sub context_game_edit_Click(sender As Object, e As EventArgs) Handles context_game_edit.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If grid_games.GetRowCellValue(grid_games.FocusedRowHandle, "gameid") Is Nothing Then Exit Sub
        frmGameInfo.edit = True
        frmGameInfo.id = grid_games.GetRowCellValue(grid_games.FocusedRowHandle, "gameid").ToString()
        frmGameInfo.ShowDialog()
    End Sub

End Class
