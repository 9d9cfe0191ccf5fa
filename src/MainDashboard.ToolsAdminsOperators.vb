' Event handlers on the main ribbon form for the tools menu, admin accounts and operators. The
' admin and operator lists load the same way: a loader takes either a freshly fetched DataTable or
' the stored one, binds it to a BindingSource and a grid, hides every column and then sets up a
' chosen set. Menu handlers read cells of the focused grid row and then either open a dialog form
' or make a remote call. A remote call is made only after a confirmation and a network check, and
' it succeeds only when the JSON "status" is "OK". Search boxes filter through the BindingSource's
' Filter expression rather than querying again, and several actions check global permission flags
' first.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class MainDashboard
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Turns maintenance mode on or off. The prompt changes with the current state: when
    ''' GlobalMaintainanceMode is False, it warns that mobile app access will be disabled.
    ''' </summary>
    Private Sub cmdEmergencyDisableApp_Click(sender As Object, e As EventArgs) Handles cmdEmergencyDisableApp.Click
        If XtraMessageBox.Show(If(GlobalMaintainanceMode, "Are you sure you want to continue?", "Are you sure you want to continue app maintenance?" & Environment.NewLine & Environment.NewLine & "NOTE: This will disable all mobile app access"), "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() Then
                ' Sends the opposite of the current flag. For example, with GlobalMaintainanceMode
                ' False, True is sent and maintenance is requested.
                Dim data As JObject = Tools.setEmergencyDisable(Not GlobalMaintainanceMode)
                hideLoading()
                ' A Nothing response ends the handler without any message. The loading indicator
                ' was already hidden on the line above.
                If data IsNot Nothing Then
                    hideLoading()
                    If JsonToken(data, "status") = "OK" Then
                        ' The response is handed to Login.LoadGeneralSettings before
                        ' FilterMaintenance runs, and the server's message is shown only after
                        ' both.
                        Call Login.LoadGeneralSettings(data)
                        Call FilterMaintenance()
                        XtraMessage(JsonToken(data, "message"), MessageBoxIcon.Information)
                    Else
                        XtraMessage(JsonToken(data, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub cmdErrorPostingResult_Click(sender As Object, e As EventArgs) Handles cmdErrorPostingResult.Click
        frmErrorPostingResult.ShowDialog()
    End Sub

    Private Sub cmdTransferOperatorBets_Click(sender As Object, e As EventArgs) Handles cmdTransferOperatorBets.Click
        frmTransferOperatorBets.ShowDialog()
    End Sub

    Private Sub cmdActivityLogs_Click(sender As Object, e As EventArgs) Handles cmdActivityLogs.Click
        frmActivityLogs.ShowDialog()
    End Sub

    ''' <summary>
    ''' This is the only tool form here opened with Show instead of ShowDialog. It is modeless, so
    ''' the dashboard stays usable while it is open.
    ''' </summary>
    Private Sub cmdAdminApp_Click(sender As Object, e As EventArgs) Handles cmdAdminApp.Click
        frmAppAdminAccount.Show()
    End Sub

    ''' <summary>
    ''' This only switches the tab. The admin list is not reloaded here.
    ''' </summary>
    Private Sub cmdAdminDashboard_Click(sender As Object, e As EventArgs) Handles cmdAdminDashboard.Click
        MainTabControl.SelectedTabPage = tabAdmin
    End Sub

    ''' <summary>
    ''' When fetch is True, rows come from Admin.FetchAdminAccounts; when False, DataAdmins is
    ''' reused with no remote call. A Nothing or empty table shows the no-record state instead of
    ''' binding. On an exception, the full exception text is shown, and hideLoading runs both in the
    ''' Catch block and after it.
    ''' </summary>
    Public Sub LoadAdminAccount(fetch As Boolean)
        Try
            showLoading()
            Dim tbl As DataTable = If(fetch, Admin.FetchAdminAccounts, DataAdmins)
            If tbl IsNot Nothing Then
                If tbl.Rows.Count > 0 Then
                    ' The BindingSource gets the same table as the grid, so the Filter set by the
                    ' search box acts on these rows.
                    bs_admin.DataSource = tbl
                    LoadXtraGrid(tbl, em_admin, grid_admin)

                    ' Every column is hidden first, so any field the following calls do not handle
                    ' stays out of view.
                    For x As Integer = 0 To grid_admin.Columns.Count - 1
                        grid_admin.Columns(x).Visible = False
                    Next
                    XtraFormatColumn("id", "ID", grid_admin)
                    XtraFormatColumn("status", "Status", grid_admin)
                    XtraFormatColumn("fullname", "Fullname", grid_admin)
                    XtraFormatColumn("username", "Username", grid_admin)
                    XtraFormatColumn("allow_add", "Allow Add", grid_admin)
                    XtraFormatColumn("allow_edit", "Allow Edit", grid_admin)
                    XtraFormatColumn("allow_delete", "Allow Delete", grid_admin)
                    XtraFormatColumn("allow_tools", "Allow Tools", grid_admin)
                    XtraFormatColumn("allow_operator", "Allow Operator", grid_admin)
                    XtraFormatColumn("allow_area", "Allow Area", grid_admin)
                    XtraFormatColumn("allow_agent", "Allow Agent", grid_admin)
                    XtraFormatColumn("allow_games", "Allow Games", grid_admin)
                    XtraFormatColumn("allow_draw", "Allow Draw", grid_admin)
                    XtraFormatColumn("allow_result", "Allow Result", grid_admin)
                    XtraFormatColumn("allow_reports", "Allow Reports", grid_admin)
                    XtraFormatColumn("allow_sales", "Allow Sales", grid_admin)

                    XtraFormatColumn("datereg", "Date Added", grid_admin)
                    XtraFormatColumn("datelog", "Last Login", grid_admin)
                    XgridColAlign({"id", "status", "username", "operatoradmin", "mobilenumber", "emailaddress", "datereg", "operator"}, grid_admin, HorzAlignment.Center)
                    XgridColAlign({"allow_add", "allow_edit", "allow_delete", "allow_dummy", "allow_bet_watcher", "allow_banker", "allow_tools", "allow_dashboard", "allow_controller", "allow_operator", "allow_agent", "allow_score", "allow_event", "allow_video", "allow_reports", "allow_profit", "allow_promo"}, grid_admin, HorzAlignment.Center)
                    ' Column widths are fitted only after captions and alignment are set, so the
                    ' widths account for the final headers.
                    grid_admin.BestFitColumns()
                Else
                    XtragridNoRecord(NoDataRecords, em_admin, grid_admin)
                End If
            Else
                XtragridNoRecord(NoDataRecords, em_admin, grid_admin)
            End If
        Catch ex As Exception
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub

    ''' <summary>
    ''' Colours only the status cell: the display text "Active" gets green text, and any other value
    ''' gets white text on red. If the view has no "status" column, the loop never matches and
    ''' nothing is styled. Exceptions are swallowed, so a styling error does not interrupt drawing
    ''' the grid.
    ''' </summary>
    Private Sub grid_admin_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grid_admin.RowCellStyle
        Try
            Dim View As GridView = DirectCast(sender, GridView)
            Dim fieldName As String = "status"

            For x As Integer = 0 To View.Columns.Count - 1
                If fieldName = View.Columns(x).FieldName Then
                    ' An empty view returns before any cell is read.
                    If View.RowCount = 0 Then
                        Return
                    End If
                    ' The formatted display text is compared, not the raw value, so the match
                    ' depends on the text the grid shows.
                    Dim status As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(fieldName))
                    If e.Column.FieldName = fieldName Then
                        If status = "Active" Then
                            e.Appearance.ForeColor = Color.ForestGreen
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

    ''' <summary>
    ''' Keeps the block menu item in line with the focused admin, so its caption and icon match the
    ''' action the block handler will take. A Nothing status means no data row is focused, and the
    ''' menu is left as it is.
    ''' </summary>
    Private Sub grid_admin_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grid_admin.FocusedRowChanged
        If grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "status") Is Nothing Then Return
        ' The cell is turned into text and then into a Boolean by VB's implicit conversion. That
        ' conversion accepts "True"/"False" or a numeric string such as "0" or "1"; any other text
        ' throws.
        Dim blocked As Boolean = grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "blocked").ToString
        If blocked Then
            context_block_admin.Text = "Unblock Admin"
            context_block_admin.Image = img_unblock
        Else
            context_block_admin.Text = "Block Admin"
            context_block_admin.Image = img_block_user
        End If
    End Sub
    Private Sub sub_admin_refresh_Click(sender As Object, e As EventArgs) Handles sub_admin_refresh.Click
        LoadAdminAccount(True)
    End Sub

    ''' <summary>
    ''' frmAdminInfo is used through its default instance, which is only hidden after ShowDialog.
    ''' Clearing edit and id here stops values left by an earlier edit from carrying into the add
    ''' dialog.
    ''' </summary>
    Private Sub sub_add_admin_Click(sender As Object, e As EventArgs) Handles sub_add_admin.Click
        frmAdminInfo.edit = False
        frmAdminInfo.id = ""
        frmAdminInfo.ShowDialog()
    End Sub

    Private Sub sub_print_admin_Click(sender As Object, e As EventArgs) Handles sub_print_admin.Click
        showLoading()
        ' Column names are ordered by VisibleIndex. In DevExpress, hidden columns have
        ' VisibleIndex -1, so they sort to the front, and they are still included in the array.
        Dim columnNames() As String = (From column As DevExpress.XtraGrid.Columns.GridColumn In grid_admin.Columns Order By column.VisibleIndex Select column.Name).ToArray
        PrintDXDatagridview("ADMIN ACCOUNTS", "Transaction Records", "", grid_admin, columnNames, Me)
        hideLoading()
    End Sub

    Private Sub sub_export_admin_Click(sender As Object, e As EventArgs) Handles sub_export_admin.Click
        ExportGridToExcel("ADMIN ACCOUNTS", grid_admin)
    End Sub

    ''' <summary>
    ''' A Nothing id means no data row is focused, so the dialog is not opened.
    ''' </summary>
    Private Sub context_edit_admin_Click(sender As Object, e As EventArgs) Handles context_edit_admin.Click
        If grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "id") Is Nothing Then Exit Sub
        frmAdminInfo.edit = True
        frmAdminInfo.id = grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "id").ToString
        frmAdminInfo.ShowDialog()
    End Sub
    ''' <summary>
    ''' Deletes the focused admin by id after confirmation and a network check. On "OK", the list is
    ''' reloaded with fetch False, which rebinds DataAdmins instead of calling
    ''' Admin.FetchAdminAccounts.
    ''' </summary>
    Private Sub context_delete_admin_Click(sender As Object, e As EventArgs) Handles context_delete_admin.Click
        If grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "id") Is Nothing Then Exit Sub
        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() Then
                Dim data As JObject = Admin.DeleteAdmin(grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "id").ToString)
                hideLoading()
                If data IsNot Nothing Then
                    hideLoading()
                    If JsonToken(data, "status") = "OK" Then
                        Call LoadAdminAccount(False)
                        XtraMessage(JsonToken(data, "message"), MessageBoxIcon.Information)
                    Else
                        XtraMessage(JsonToken(data, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocking and unblocking take different paths. An unblocked admin is handed to
    ''' frmBlockAccount (mode "admin", owned by this form), where the block itself happens. A
    ''' blocked admin is unblocked right away through Admin.setUnblockAdmin after confirmation. Only
    ''' RowCount is checked here, so the focused row is assumed to hold data.
    ''' </summary>
    Private Sub context_block_admin_Click(sender As Object, e As EventArgs) Handles context_block_admin.Click
        If grid_admin.RowCount = 0 Then Return
        ' Uses the same text-to-Boolean conversion as the focus handler, so the same "blocked"
        ' values are accepted.
        Dim blocked As Boolean = grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "blocked").ToString
        Dim accountid As String = grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "id").ToString
        Dim Fullname As String = grid_admin.GetRowCellValue(grid_admin.FocusedRowHandle, "fullname").ToString
        If Not blocked Then
            ' The current user cannot block their own account, which is found by comparing the row
            ' id with globaluserid. Unblocking has no such check.
            If accountid = globaluserid Then
                XtraMessageBox.Show("Blocking own account is not allowed!", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            frmBlockAccount.accountid = accountid
            frmBlockAccount.fullname = Fullname
            frmBlockAccount.mode = "admin"
            frmBlockAccount.ShowDialog(Me)
        Else
            If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                showLoading()
                If IsConnectionAvailable() Then
                    Dim result As JObject = Admin.setUnblockAdmin(accountid, Fullname)
                    hideLoading()
                    If result IsNot Nothing Then
                        hideLoading()
                        If JsonToken(result, "status") = "OK" Then
                            Call LoadAdminAccount(False)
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
        End If
    End Sub
    Private Sub context_refresh_admin_Click(sender As Object, e As EventArgs) Handles context_refresh_admin.Click
        LoadAdminAccount(True)
    End Sub

    ''' <summary>
    ''' Builds a DataView row filter with LIKE '%text%' over fullname, username and id. For example,
    ''' typing "ana" gives "fullname like '%ana%' or username like '%ana%' or id like '%ana%'". The
    ''' empty-check uses the raw trimmed text, but the filter uses the text returned by
    ''' RemoveSpecialCharacter.
    ''' </summary>
    Private Sub txtSearchAdmin_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearchAdmin.EditValueChanged
        Dim searchText As String = WebPrinting.RemoveSpecialCharacter(txtSearchAdmin.Text)
        If txtSearchAdmin.Text.Trim <> "" Then
            Me.bs_admin.Filter = "fullname like '%" + searchText + "%' or username like '%" + searchText + "%' or id like '%" + searchText + "%' "
        Else
            ' An empty Filter removes filtering, so all bound rows show again.
            Me.bs_admin.Filter = ""
        End If
    End Sub

#Region "OPERATOR RELATED CLASS"
    ''' <summary>
    ''' Follows the same steps as LoadAdminAccount. Operators.FetchOperators is used when fetch is
    ''' True, and the stored DataOperators otherwise.
    ''' </summary>
    Public Sub LoadOperators(fetch As Boolean)
        Try
            showLoading()
            Dim tbl As DataTable = If(fetch, Operators.FetchOperators, DataOperators)
            If tbl IsNot Nothing Then
                If tbl.Rows.Count > 0 Then
                    bs_operator.DataSource = tbl
                    LoadXtraGrid(tbl, em_operators, grid_operators)

                    For i As Integer = 0 To grid_operators.Columns.Count - 1
                        grid_operators.Columns(i).Visible = False
                    Next
                    XtraFormatColumn("companyid", "ID", grid_operators)
                    XtraFormatColumn("companyname", "Company Name", grid_operators)
                    XtraFormatColumn("shortname", "Alias", grid_operators)
                    XtraFormatColumn("minbet", "Min Bet", grid_operators)
                    XtraFormatColumn("maxbet", "Max Bet", grid_operators)
                    XtraFormatColumn("straightlimit", "Straight Limit ", grid_operators)
                    XtraFormatColumn("rumblelimit", "Rumble Limit", grid_operators)
                    XtraFormatColumn("active", "Active", grid_operators)
                    XtraFormatColumn("spillover", "Spill Over", grid_operators)
                    ' The bet and limit fields get currency formatting in addition to the captions
                    ' set above.
                    XgridColCurrency({"minbet", "maxbet", "straightlimit", "rumblelimit"}, grid_operators)
                    XgridColAlign({"companyid", "shortname", "totalmasteragent", "totalagent", "totalplayer", "active", "spillover"}, grid_operators, HorzAlignment.Center)
                    grid_operators.BestFitColumns()
                Else
                    XtragridNoRecord(NoDataRecords, em_operators, grid_operators)
                End If
            Else
                XtragridNoRecord(NoDataRecords, em_operators, grid_operators)
            End If
        Catch ex As Exception
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub
    Private Sub context_refresh_Click(sender As Object, e As EventArgs) Handles context_refresh.Click
        LoadOperators(True)
    End Sub

    Private Sub sub_refresh_Click(sender As Object, e As EventArgs) Handles sub_refresh.Click
        LoadOperators(True)
    End Sub

    ''' <summary>
    ''' Opens the operator form in "add" mode, owned by this form. companyid is not set on this
    ''' path.
    ''' </summary>
    Private Sub sub_add_operator_Click(sender As Object, e As EventArgs) Handles sub_operator_add.Click
        frmOperatorInfo.mode = "add"
        frmOperatorInfo.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Editing needs a non-empty grid and globalAllowEdit. The form receives the focused row's
    ''' companyid as text.
    ''' </summary>
    Private Sub context_edit_operator_Click(sender As Object, e As EventArgs) Handles context_edit.Click
        If grid_operators.RowCount = 0 Then Return
        If Not globalAllowEdit Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        frmOperatorInfo.mode = "edit"
        frmOperatorInfo.companyid = grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "companyid").ToString
        frmOperatorInfo.ShowDialog(Me)
    End Sub

    Private Sub sub_export_Click(sender As Object, e As EventArgs) Handles sub_export.Click
        ExportGridToExcel("OPERATORS", grid_operators)
    End Sub

    Private Sub sub_print_Click(sender As Object, e As EventArgs) Handles sub_print.Click
        showLoading()
        ' Same column ordering as the admin print, with hidden columns first because of
        ' VisibleIndex -1.
        Dim columnNames() As String = (From column As DevExpress.XtraGrid.Columns.GridColumn In grid_operators.Columns Order By column.VisibleIndex Select column.Name).ToArray
        PrintDXDatagridview("OPERATORS", "Transaction Records", "", grid_operators, columnNames, Me)
        hideLoading()
    End Sub


    ''' <summary>
    ''' Same LIKE filter as the admin search, but over companyid, companyname and shortname.
    ''' </summary>
    Private Sub txtOperatorSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtOperatorSearch.EditValueChanged
        Dim searchText As String = WebPrinting.RemoveSpecialCharacter(txtOperatorSearch.Text)
        If txtOperatorSearch.Text.Trim <> "" Then
            Me.bs_operator.Filter = "companyid like '%" + searchText + "%' or companyname like '%" + searchText + "%' or shortname like '%" + searchText + "%' "
        Else
            Me.bs_operator.Filter = ""
        End If
    End Sub
    ''' <summary>
    ''' Opens the combination-limit window for the focused operator and the game in selectedgame.
    ''' Spillover operators are refused, and rows without a spillover value are ignored. Edit
    ''' permission is checked first.
    ''' </summary>
    Private Sub context_game_limit_Click(sender As Object, e As EventArgs) Handles context_game_limit.Click
        If Not globalAllowEdit Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "spillover") Is Nothing Then Return
        ' Spillover goes through the same text-to-Boolean conversion as the admin blocked flag.
        Dim spillover As Boolean = grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "spillover").ToString
        If spillover Then
            XtraMessageBox.Show("Combination limit for this operator is not available", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            frmGameLimit.gameid = selectedgame
            frmGameLimit.operatorid = grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "companyid").ToString
            frmGameLimit.operatorname = grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "companyname").ToString
            ' LoadRecord runs before the window is shown or focused, so an already open window
            ' switches to the newly chosen operator instead of a second copy opening.
            frmGameLimit.LoadRecord()
            If frmGameLimit.Visible Then
                frmGameLimit.Focus()
            Else
                frmGameLimit.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the game-limit handler, but for the sold-out window. The same edit-permission and
    ''' spillover rules apply.
    ''' </summary>
    Private Sub context_game_soldout_Click(sender As Object, e As EventArgs) Handles context_game_soldout.Click
        If Not globalAllowEdit Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "spillover") Is Nothing Then Return
        Dim spillover As Boolean = grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "spillover").ToString
        If spillover Then
            XtraMessageBox.Show("Combination sold-out for this operator is not available", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            frmGameSoldout.gameid = selectedgame
            frmGameSoldout.operatorid = grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "companyid").ToString
            frmGameSoldout.operatorname = grid_operators.GetRowCellValue(grid_operators.FocusedRowHandle, "companyname").ToString
            ' The record is reloaded before the window is shown or focused, so a window that is
            ' already visible shows the newly selected operator.
            frmGameSoldout.LoadRecord()
            If frmGameSoldout.Visible Then
                frmGameSoldout.Focus()
            Else
                frmGameSoldout.Show()
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opening the barangay dialog requires globalAllowAdd. Without it, only an error message is
    ''' shown.
    ''' </summary>
    Private Sub cmdAreaBarangay_Click(sender As Object, e As EventArgs) Handles cmdAreaBarangay.Click
        If Not globalAllowAdd Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        frmBarangay.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the same globalAllowAdd check as the barangay dialog before opening the municipal
    ''' dialog modally.
    ''' </summary>
    Private Sub cmdAreaMunicipal_Click(sender As Object, e As EventArgs) Handles cmdAreaMunicipal.Click
        If Not globalAllowAdd Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        frmMunicipal.ShowDialog()
    End Sub

End Class
