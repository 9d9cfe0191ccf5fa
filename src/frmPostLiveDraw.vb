' Lets the user attach a video ID and title to a game's live draw and post them. When the form
' loads with a non-empty gameid, it prefills both fields from that game's row in DataGameList.
' Each edit of the ID refreshes a thumbnail preview. Save validates, asks for confirmation and
' checks the connection, then sends the ID, title and thumbnail URL through
' Games.SetVideoLiveDraw.
Imports DevExpress.XtraEditors
Imports Newtonsoft

Public Class frmPostLiveDraw

    Public edit As Boolean
    Public gameid As String = ""

    ''' <summary>
    ''' The function returns no value, so it yields False for every key, Escape included, after
    ''' closing the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
    End Function

    ''' <summary>
    ''' Disposing on close means this form instance cannot be shown again.
    ''' </summary>
    Private Sub XtraForm1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = ico

        ' An empty gameid skips prefill, and only the first row whose gameid matches as text is
        ' used.
        If gameid.Length > 0 Then
            If DataGameList.Rows.Count > 0 Then
                For i As Integer = 0 To DataGameList.Rows.Count - 1
                    If DataGameList.Rows(i)("gameid").ToString = gameid Then
                        txtYoutubeID.Text = DataGameList.Rows(i)("videoid").ToString
                        video_title.Text = DataGameList.Rows(i)("video_title").ToString
                        Exit For
                    End If
                Next
            End If
        End If


    End Sub


    Private Sub txtYoutubeID_EditValueChanged(sender As Object, e As EventArgs) Handles txtYoutubeID.EditValueChanged

        If txtYoutubeID.Text = "" Then
            imgPreview.Image = Nothing
        Else
            imgPreview.LoadAsync("https://img.youtube.com/vi/" & txtYoutubeID.Text & "/maxresdefault.jpg")
        End If

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Only empty text is rejected, so a whitespace ID or title passes.
        If txtYoutubeID.Text = "" Then
            XtraMessageBox.Show("Please enter youtube video ID", "Error Message", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            txtYoutubeID.Focus()
            Return
        End If
        If video_title.Text = "" Then
            XtraMessageBox.Show("Please enter video title", "Error Message", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            video_title.Focus()
            Return
        End If

        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

        ' Both branches call hideLoading so the indicator is always dismissed.
        showLoading()
        If IsConnectionAvailable() Then
            Dim json As Newtonsoft.Json.Linq.JObject =
                Games.SetVideoLiveDraw(gameid, txtYoutubeID.Text, video_title.Text, "https://img.youtube.com/vi/" & txtYoutubeID.Text & "/maxresdefault.jpg")

            hideLoading()

            ' A Nothing response shows no message and leaves the form open.
            If Not json Is Nothing Then
                ' The form closes only on an exact "OK" status. Otherwise the message is shown as
                ' an error and the user can retry.
                If JsonToken(json, "status") = "OK" Then
                    XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Asterisk)
                    Me.Close()
                Else
                    XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                End If
            End If
        Else
            hideLoading()
            XtraMessageBox.Show("No network connection! Please try again", "Error Message", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return
        End If
    End Sub
End Class
