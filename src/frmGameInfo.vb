' A dialog for adding or editing a game record. On load in edit mode, it finds the row in
' DataGameList whose gameid equals id, fills the editors, and starts background loads of the icon
' and banner pictures. Otherwise it leaves gameid editable. Save validates the required fields,
' asks for confirmation, checks connectivity, and sends the fields and both images through
' SetGameInfo. On an OK status it reloads the dashboard's game list and closes. Callers set edit
' and id before showing the form, because Load reads them only once.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports Newtonsoft.Json.Linq

Public Class frmGameInfo
    ''' <summary>
    ''' Read in Load to choose between filling from a row or starting blank, and passed to
    ''' SetGameInfo with the field values.
    ''' </summary>
    Public edit As Boolean

    ''' <summary>
    ''' Game id matched against the gameid column when edit is True.
    ''' </summary>
    Public id As String = ""
    ''' <summary>
    ''' Filled from the matched row in edit mode and sent back on save. They stay empty for a new
    ''' game.
    ''' </summary>
    Public banner_name As String = ""
    Public icon_name As String = ""

    ''' <summary>
    ''' Escape closes the form even when a child control has focus, because this runs before the
    ''' control handles the key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If

    End Function

    ''' <summary>
    ''' Disposing here means the instance cannot be shown again after closing.
    ''' </summary>
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ico

        If edit Then
            If DataGameList.Rows.Count > 0 Then
                ' Exit For stops at the first matching row. If no row matches, no editor is
                ' filled.
                For i As Integer = 0 To DataGameList.Rows.Count - 1

                    If DataGameList.Rows(i)("gameid").ToString = id Then

                        ' The id is locked in edit mode because it is the key that located this
                        ' row.
                        gameid.ReadOnly = True

                        gameid.Text = DataGameList.Rows(i)("gameid").ToString
                        gamename.Text = DataGameList.Rows(i)("gamename").ToString
                        digit.Text = DataGameList.Rows(i)("digit").ToString
                        mindigit.Text = DataGameList.Rows(i)("mindigit").ToString
                        maxdigit.Text = DataGameList.Rows(i)("maxdigit").ToString
                        winamount.Text = DataGameList.Rows(i)("winamount").ToString
                        ' CBool accepts text such as "True" or a numeric string like "1". Other
                        ' text throws.
                        disablebet.Checked = CBool(DataGameList.Rows(i)("disablebet").ToString)


                        icon_name = DataGameList.Rows(i)("icon_name").ToString()
                        Dim icon_url As String = DataGameList.Rows(i)("icon_url").ToString()

                        If icon_url.Length > 0 Then
                            ' LoadAsync returns at once and the picture appears later. An empty
                            ' URL clears the picture, so save sends Nothing.
                            imgIcon.LoadAsync(icon_url)
                        Else
                            Me.imgIcon.Image = Nothing
                        End If


                        banner_name = DataGameList.Rows(i)("banner_name").ToString()
                        Dim banner_url As String = DataGameList.Rows(i)("banner_url").ToString()

                        If banner_url.Length > 0 Then
                            imgBanner.LoadAsync(banner_url)
                        Else
                            Me.imgBanner.Image = Nothing
                        End If

                        Exit For
                    End If

                Next
            End If
        Else
            gameid.ReadOnly = False
        End If


    End Sub

    <Obsolete>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click


        ' Checks run in order. The first failure shows its message, focuses that editor and stops.
        ' A value of 0 counts as missing.
        If gameid.Text = "" Then
            XtraMessageBox.Show("Please enter game id", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            gameid.Focus()
            Exit Sub
        ElseIf gamename.Text = "" Then
            XtraMessageBox.Show("Please enter game name", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            gamename.Focus()
            Exit Sub
        ElseIf digit.EditValue = 0 Then
            XtraMessageBox.Show("Please enter game digit", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            digit.Focus()
            Exit Sub
        ElseIf winamount.EditValue = 0 Then
            XtraMessageBox.Show("Please enter win amount", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            winamount.Focus()
            Exit Sub
        ElseIf winamount.EditValue = 0 Then
            XtraMessageBox.Show("Please enter win amount", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            winamount.Focus()
            Exit Sub
        End If

        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showLoading()

            ' The loading indicator is already shown here, so both branches hide it.
            If IsConnectionAvailable() Then

                Dim response As JObject = SetGameInfo(edit, gameid.EditValue, gamename.EditValue, digit.EditValue, mindigit.EditValue, maxdigit.EditValue, winamount.EditValue, disablebet.CheckState, icon_name, imgIcon.Image, banner_name, imgBanner.Image)

                hideLoading()

                ' A Nothing response shows no message and leaves the form open.
                If response IsNot Nothing Then
                    If JsonToken(response, "status") = "OK" Then
                        ' The game list is reloaded before closing so the dashboard shows the
                        ' saved values.
                        My.Forms.MainDashboard.LoadGames(False)

                        XtraMessage(JsonToken(response, "message"), MessageBoxIcon.Information)
                        Me.Close()
                    Else
                        XtraMessage(JsonToken(response, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


        End If


    End Sub
End Class
