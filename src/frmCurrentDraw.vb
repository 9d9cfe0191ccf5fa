' A form for viewing and setting a game's current draw date, draw schedule and bet-disable flag,
' backed by the shared tables DataGameList and DataGameSchedule. Loading fills the game lookup and
' preselects gameid. Each game selection runs LoadDrawInfo, which filters schedules to that game
' and copies the game's stored values into the editors. Saving validates the fields, asks for
' confirmation, checks the connection, then sends the values through SetCurrentDraw and reports
' the returned message.
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq

Public Class frmCurrentDraw

    Public edit As Boolean
    ''' <summary>
    ''' Game id set by the caller before showing the form; when it stays empty nothing is
    ''' preselected and LoadDrawInfo is skipped on load.
    ''' </summary>
    Public gameid As String = ""

    ''' <summary>
    ''' Escape closes the form; no value is returned, so the function yields False for every key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = ico

        ' The game list is fetched only when it has not been loaded yet, so later openings reuse
        ' it.
        If DataGameList Is Nothing Then FetchGames()

        LoadToLookupEdit(DataGameList, "gamename", "Game Name", gameid, txtGame, grid_game)

        If gameid.Length > 0 Then LoadDrawInfo()

    End Sub

    Private Sub txtGame_EditValueChanged(sender As Object, e As EventArgs) Handles txtGame.EditValueChanged
        LoadDrawInfo()
    End Sub

    Public Sub LoadDrawInfo()

        If txtGame.Text = "" Then Exit Sub

        FetchGameSchedule(txtGame.EditValue)

        If DataGameSchedule.Rows.Count > 0 Then
            Dim filteredTable As DataTable
            ' Single quotes are doubled for the Select filter, so an id ab'c becomes 'ab''c'.
            filteredTable = DataGameSchedule.Select("gameid = '" & Replace(CStr(txtGame.EditValue), "'", "''") & "'").CopyToDataTable

            LoadToLookupEdit(filteredTable, "drawname", "Draw Schedule", "", txtSchedule, grid_schedule)
        End If

        If DataGameList.Rows.Count > 0 Then

            For a = 0 To DataGameList.Rows.Count - 1
                ' The first row whose gameid matches wins, and its saved date, schedule and flag
                ' overwrite the editors.
                If DataGameList.Rows(a)("gameid").ToString = txtGame.EditValue Then
                    txtDateDraw.Text = DataGameList.Rows(a)("datedraw").ToString
                    txtSchedule.EditValue = DataGameList.Rows(a)("drawsched").ToString
                    ' The stored text such as "True" is converted to Boolean on assignment.
                    disablebet.Checked = DataGameList.Rows(a)("disablebet").ToString
                    Exit For
                End If
            Next

        End If

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        If txtGame.Text = "" Then
            XtraMessageBox.Show("Please select game type", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtGame.Focus()
            Exit Sub
        End If

        If txtDateDraw.Text = "" Then
            XtraMessageBox.Show("Please draw date", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDateDraw.Focus()
            Exit Sub
        End If

        If txtSchedule.Text = "" Then
            XtraMessageBox.Show("Please select schedule", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSchedule.Focus()
            Exit Sub
        End If

        Dim status As MsgBoxResult = XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If status = vbYes Then

            Dim token As JObject

            showLoading()

            If IsConnectionAvailable() Then
                ' The check box's CheckState is passed to SetCurrentDraw rather than its Boolean
                ' value.
                token = SetCurrentDraw(txtGame.EditValue, ConvertDate(txtDateDraw.EditValue), txtSchedule.EditValue, disablebet.CheckState)

                hideLoading()

                If token IsNot Nothing Then
                    ' Only a status of exactly OK counts as success; any other status keeps the
                    ' form open and shows the returned message as an error.
                    If JsonToken(token, "status") = "OK" Then
                        LoadDrawInfo()
                        XtraMessage(JsonToken(token, "message"), MessageBoxIcon.Information)
                        Me.Close()
                    Else
                        XtraMessage(JsonToken(token, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If

    End Sub
End Class
