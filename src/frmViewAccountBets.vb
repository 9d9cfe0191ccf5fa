' Shows one account's bet history in a grid for the game, date range and draw held in the public
' fields, which the caller must set before the form loads. On load it fills the draw list from the
' shared game schedule, copies the fields into the filter editors, then runs LoadBetHistory. The
' load and refresh buttons rerun that query with whatever the editors hold at that moment. Print
' and export work on the grid as last loaded.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Public Class frmViewAccountBets

    ''' <summary>
    ''' Filter values set by the caller; date_from and date_to must convert with CDate, or
    ''' LoadReportInfo throws outside any Try.
    ''' </summary>
    Public userid, fullname, operatorid, gameid, date_from, date_to, draw As String
    ''' <summary>
    ''' Escape closes the form from any focused control; other keys are returned False, so they are
    ''' not marked handled here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
        Return False
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ico
        LoadReportInfo()
    End Sub
    Public Sub LoadReportInfo()

        ' The schedule is fetched only when none is cached, so one cached earlier is reused and
        ' filtered by gameid below.
        If DataGameSchedule Is Nothing Then
            FetchGameSchedule(gameid)
        End If

        If DataGameSchedule.Rows.Count > 0 Then
            ' The draw list is cleared only when the schedule has rows, so an empty schedule
            ' leaves earlier items in place.
            txtReportDraw.Properties.Items.Clear()
            For Each r As DataRow In DataGameSchedule.Select("gameid ='" & gameid & "'")
                txtReportDraw.Properties.Items.Add(r("drawname").ToString())
            Next
        End If

        txtAccountName.Text = fullname
        txtReportDateFrom.EditValue = CDate(date_from)
        txtReportDateTo.EditValue = CDate(date_to)
        ' The editors are filled before LoadBetHistory because it reads the dates and draw from
        ' them rather than from the fields.
        txtReportDraw.EditValue = draw

        LoadBetHistory()
    End Sub

    Public Sub LoadBetHistory()
        showLoading()
        Try
            ' Operator, user and game come from the fields, while the dates and draw come from the
            ' editors; the dates pass through ConvertDate before becoming strings.
            Dim datasource As DataTable = FetchAccountBets(operatorid, userid, gameid, CStr(ConvertDate(CDate(txtReportDateFrom.EditValue))), CStr(ConvertDate(CDate(txtReportDateTo.EditValue))), CStr(txtReportDraw.EditValue))
            If datasource IsNot Nothing Then
                If datasource.Rows.Count > 0 Then
                    LoadXtraGrid(datasource, Em, Gridview1)

                    XtraFormatColumn("datedraw", "Date Draw", Gridview1)
                    XtraFormatColumn("draw", "Draw Sched", Gridview1)
                    XtraFormatColumn("transactionno", "Transaction No", Gridview1)
                    XtraFormatColumn("combination", "Combination", Gridview1)
                    XtraFormatColumn("straight", "Straight", Gridview1)
                    XtraFormatColumn("rumble", "Rumble", Gridview1)
                    XtraFormatColumn("totalbet", "Total Bet", Gridview1)
                    XtraFormatColumn("winstraight", "Win Straight", Gridview1)
                    XtraFormatColumn("winrumble", "Win Rumble", Gridview1)
                    XtraFormatColumn("totalwin", "Total Win", Gridview1)
                    XtraFormatColumn("date_posted", "Date Posted", Gridview1)

                    ' Formats are applied by field name after the grid is bound; the six money
                    ' columns get both currency display and a summary.
                    XgridColAlign(New String() {"operator", "gamename", "datedraw", "draw", "userid", "transactionno", "combination", "operator", "municipal", "barangay"}, Gridview1, HorzAlignment.Center)
                    XgridColCurrency(New String() {"straight", "rumble", "totalbet", "winstraight", "winrumble", "totalwin"}, Gridview1)
                    XgridGeneralSummaryCurrency(New String() {"straight", "rumble", "totalbet", "winstraight", "winrumble", "totalwin"}, Gridview1)

                    Gridview1.BestFitColumns()
                Else

                XtragridNoRecord(NoDataRecords, Em, Gridview1)

            End If
            Else
                XtragridNoRecord(NoDataRecords, Em, Gridview1)
            End If

        Catch ex As Exception
            ' The loading indicator is hidden before the message box, and hidden again after the
            ' Try on both paths.
            hideLoading()
            MsgBox(ex.ToString)
        End Try
        hideLoading()
    End Sub


    Private Sub cmdLoadReport_Click(sender As Object, e As EventArgs) Handles cmdLoadReport.Click
        LoadBetHistory()
    End Sub

    Private Sub cmdReportRefresh_Click(sender As Object, e As EventArgs) Handles cmdReportRefresh.Click
        LoadBetHistory()
    End Sub

    Private Sub sub_close_window_Click(sender As Object, e As EventArgs) Handles sub_close_window.Click
        Me.Close()
    End Sub

    Private Sub cmdReportPrint_Click(sender As Object, e As EventArgs) Handles cmdReportPrint.Click
        showLoading()

        ' Column names are taken in on-screen order, so the printout follows the user's column
        ' arrangement.
        Dim columns() As String = (From column As GridColumn In Gridview1.Columns Order By column.VisibleIndex Select column.Name).ToArray

        PrintDXDatagridview("BET REPORTS", "Transaction Records", "Game: " & gameid & "<br/>Account Name: " & fullname & "<br/>" & "Date Draw: " & txtReportDateFrom.Text & " " & txtReportDateTo.Text & "<br/>" & "Draw: " & txtReportDraw.Text, Gridview1, columns, Me)

        hideLoading()
    End Sub

    Private Sub cmdReportExport_Click(sender As Object, e As EventArgs) Handles cmdReportExport.Click
        ' The export name combines the account name, the date editors' text and the draw.
        ExportGridToExcel("BET REPORTS " & fullname & " " & txtReportDateFrom.Text & " - " & txtReportDateTo.Text & " " & txtReportDraw.Text, Gridview1)
    End Sub
End Class
