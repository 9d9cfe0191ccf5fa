''' <summary>
''' Tools menu viewer of the server's activity log for a date range (today to today on open).
''' </summary>
Public Class frmActivityLogs

    ''' <summary>
    ''' Escape closes the form whichever control has focus. The function never sets a return value,
    ''' so it returns False and every key still goes on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    ''' <summary>
    ''' The form disposes itself on close, so the next use of frmActivityLogs gets a new instance
    ''' whose Load resets both dates.
    ''' </summary>
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ico

        ' Both ends of the range start at the current date, so the first load shows today's
        ' entries.
        txtDateFrom.EditValue = Now()
        txtDateTo.EditValue = Now()

        LoadActivityLogs()
    End Sub

    Sub LoadActivityLogs()
        showLoading()
        ' The connection check runs before the Try and exits early, hiding the loading indicator
        ' itself because the hideLoading at the end is skipped.
        If IsConnectionAvailable() = False Then
            hideLoading()
            DevExpress.XtraEditors.XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            ' The dates go to the server as entered. Nothing here checks that the from date is on
            ' or before the to date.
            Dim dt_logs As DataTable = Tools.FetchActivityLogs(ConvertDate(txtDateFrom.EditValue), ConvertDate(txtDateTo.EditValue))

            If dt_logs IsNot Nothing Then
                If dt_logs.Rows.Count > 0 Then

                    ' Every column the server sends stays visible; the known ones get captions.
                    LoadXtraGrid(dt_logs, em_logs, grid_logs)

                    XtraFormatColumn("id", "ID", grid_logs)
                    XtraFormatColumn("datelog", "Date Log", grid_logs)
                    XtraFormatColumn("username", "Username", grid_logs)
                    XtraFormatColumn("action", "Action", grid_logs)
                    XtraFormatColumn("details", "Details", grid_logs)
                    XgridColAlign(New String() {"id", "datelog", "username"}, grid_logs, DevExpress.Utils.HorzAlignment.Center)

                    grid_logs.BestFitColumns()
                Else
                    ' An empty result and a missing table both show the NoDataRecords placeholder.
                    XtragridNoRecord(NoDataRecords(), em_logs, grid_logs)
                End If
            Else
                XtragridNoRecord(NoDataRecords(), em_logs, grid_logs)
            End If

        Catch ex As Exception
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub

    Private Sub cmdLoadLogs_Click(sender As Object, e As EventArgs) Handles cmdLoadLogs.Click
        ' This reloads with whatever dates are currently in the editors, the same as the Refresh
        ' button.
        LoadActivityLogs()
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        LoadActivityLogs()
    End Sub

    Private Sub sub_close_window_Click(sender As Object, e As EventArgs) Handles sub_close_window.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        showLoading()

        ' Columns are passed in on-screen order so the printout matches what the user sees.
        Dim columns() As String = (From column As DevExpress.XtraGrid.Columns.GridColumn In grid_logs.Columns Order By column.VisibleIndex Select column.Name).ToArray

        ' The date line on the printout uses the editors' displayed text.
        PrintDXDatagridview("ACTIVITY LOGS", "Activity Records", "Date: " & txtDateFrom.Text & " - " & txtDateTo.Text, grid_logs, columns, Me)

        hideLoading()
    End Sub

    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        ' The export title includes the same displayed date range.
        ExportGridToExcel("ACTIVITY LOGS " & txtDateFrom.Text & " - " & txtDateTo.Text, grid_logs)
    End Sub
End Class
