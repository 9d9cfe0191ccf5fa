' Lists app admin accounts in a DevExpress grid and offers add, edit, delete and password-reset
' actions on them. LoadAppAdmin fills the grid either from a fresh Admin.FetchAppAdmin call or
' from the DataAppAdmin table without fetching. The delete handler uses the second path after the
' server reports success. Edit and reset read the focused row's accountid into fields on a modal
' form before calling ShowDialog, and add sets only the mode. Each action first checks its global
' permission flag, and Escape closes the form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json.Linq

Public Class frmAppAdminAccount
    Public gameid As String = ""
    ''' <summary>
    ''' Escape is the only key handled here, so pressing it closes the form whichever control has
    ''' focus.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message,
                                               ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.Escape Then
            Me.Close()
        End If

    End Function


    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ico
        LoadAppAdmin(True)
    End Sub

    ''' <summary>
    ''' When fetch is True the data comes from the server, otherwise from DataAppAdmin. A Nothing
    ''' table and a table with zero rows both show the NoDataRecords placeholder instead of columns.
    ''' Exceptions are shown in full through MsgBox.
    ''' </summary>
    Sub LoadAppAdmin(fetch As Boolean)
        showLoading()
        Try
            Dim dt As DataTable = If(fetch, Admin.FetchAppAdmin(), DataAppAdmin)


            If dt IsNot Nothing Then

                If dt.Rows.Count > 0 Then
                    LoadXtraGrid(dt, Em, gridview1)

                    XtraFormatColumn("accountid", "Account No.", gridview1)
                    XtraFormatColumn("username", "Username", gridview1)
                    XtraFormatColumn("fullname", "Account Name", gridview1)
                    XtraFormatColumn("mobilenumber", "Mobile Number", gridview1)
                    XtraFormatColumn("status", "Status", gridview1)
                    ' Full name is left out of this list, so it keeps the grid's default
                    ' alignment.
                    XgridColAlign({"accountid", "username", "status", "mobilenumber"}, gridview1, DevExpress.Utils.HorzAlignment.Center)
                    gridview1.BestFitColumns()
                Else
                    XtragridNoRecord(NoDataRecords, Em, gridview1)

                End If
            Else
                XtragridNoRecord(NoDataRecords, Em, gridview1)
            End If

        Catch ex As Exception
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()

    End Sub

    ''' <summary>
    ''' Colours the status cell ForestGreen only when its display text is exactly "Active". Any
    ''' other text keeps the default colour. If no column is bound to "status", the loop finds
    ''' nothing and no cell changes. Errors raised while styling are swallowed so that painting
    ''' carries on.
    ''' </summary>
    Private Sub gridview1_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gridview1.RowCellStyle
        Try
            Dim View As GridView = CType(sender, GridView)

            Dim SearchColumn = "status"

            For i As Integer = 0 To View.Columns.Count() - 1
                If SearchColumn = View.Columns(i).FieldName Then
                    If View.RowCount = 0 Then
                        Return
                    End If

                    ' Display text is compared rather than the raw value, so the check matches
                    ' what the user sees in the cell.
                    Dim status As String = View.GetRowCellDisplayText(e.RowHandle, View.Columns(SearchColumn))


                    If (e.Column.FieldName = SearchColumn) Then
                        If status = "Active" Then
                            e.Appearance.ForeColor = Color.ForestGreen
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ' The toolbar button and the menu item share sub_refresh's handler, so both always fetch
        ' from the server.
        sub_refresh.PerformClick()
    End Sub

    Private Sub sub_close_window_Click(sender As Object, e As EventArgs) Handles sub_close_window.Click
        Me.Close()
    End Sub

    Private Sub sub_refresh_Click(sender As Object, e As EventArgs) Handles sub_refresh.Click
        LoadAppAdmin(True)
    End Sub

    ''' <summary>
    ''' The delete runs only after four checks in order: the permission flag, a focused row with an
    ''' accountid, a Yes confirmation and a network connection. A "status" of "OK" reloads the grid
    ''' without fetching. Any other status shows the server's message as an error. A Nothing
    ''' response only hides the loading indicator.
    ''' </summary>
    Private Sub cmdDeleteAccount_Click(sender As Object, e As EventArgs) Handles cmdDeleteAccount.Click
        If globalAllowDelete = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A focused row with no accountid value ends the action without any message.
        If gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid") Is Nothing Then
            Exit Sub
        End If

        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showLoading()

            If IsConnectionAvailable() Then
                ' Both the account number and the full name of the focused row are sent with the
                ' delete request.
                Dim responds As JObject = Admin.SetDeleteAppAdmin(gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid").ToString, gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "fullname").ToString)
                hideLoading()
                If responds IsNot Nothing Then
                    If JsonToken(responds, "status") = "OK" Then
                        LoadAppAdmin(False)
                        XtraMessage(CStr(JsonToken(responds, "message")), MessageBoxIcon.Information)
                    Else
                        XtraMessage(CStr(JsonToken(responds, "message")), MessageBoxIcon.Error)
                    End If
                End If

            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub

    Private Sub cmdEditAccount_Click(sender As Object, e As EventArgs) Handles cmdEditAccount.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid") Is Nothing Then
            Exit Sub
        End If

        ' The grid is not reloaded here after the dialog closes; the refresh command fetches
        ' current data.
        frmAppAdminInfo.mode = "edit"
        frmAppAdminInfo.accountid = gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid").ToString
        frmAppAdminInfo.ShowDialog(Me)


    End Sub

    Private Sub cmdAddNew_Click(sender As Object, e As EventArgs) Handles cmdAddNew.Click
        If globalAllowAdd = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Only mode is set for adding, and no accountid is passed.
        frmAppAdminInfo.mode = "add"
        frmAppAdminInfo.ShowDialog(Me)
    End Sub
    Private Sub cmdResetPassword_Click(sender As Object, e As EventArgs) Handles cmdResetPassword.Click
        If globalAllowEdit = False Then
            XtraMessageBox.Show("Access not allowed", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid") Is Nothing Then
            Exit Sub
        End If


        ' The fullname column, not the username column, is what frmAgentPassword receives in its
        ' username field.
        frmAgentPassword.accountid = gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "accountid").ToString
        frmAgentPassword.username = gridview1.GetRowCellValue(gridview1.FocusedRowHandle, "fullname").ToString
        frmAgentPassword.ShowDialog(Me)
    End Sub

End Class
