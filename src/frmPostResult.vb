' Lets the user post a draw result (a combination of two or three numbers) for one game and send
' it to a server. On load, the game's row supplies the digit count and the allowed number range,
' and the form shapes and enables its entry boxes from them. Key handlers accept only digits and
' Backspace and move focus forward box by box. Confirm checks the boxes in a fixed order, asks for
' confirmation, joins the numbers with hyphens and posts them with gameid.
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraGrid

Public Class frmPostResult
    ''' <summary>
    ''' gameid must be set before the form loads, because Load finds the game row by it.
    ''' </summary>
    Public edit As Boolean
    Public gameid As String
    ''' <summary>
    ''' These hold the game's count of numbers (2 or 3) and the allowed range, taken from the game
    ''' row at load; validation and focus movement both read them.
    ''' </summary>
    Public digit As Integer
    Public mindigit As Integer
    Public maxdigit As Integer

    ''' <summary>
    ''' Escape closes the form, but the method always returns False, so every key, Escape included,
    ''' still goes on to normal handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
        Return False
    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The game list is fetched again on every load and filtered to this gameid; with no matching
    ''' row the inputs stay disabled.
    ''' </summary>
    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ico
        DataGameList = FetchGames()
        Dim xRowsGl As DataRow() = DataGameList.Select("gameid = '" & gameid & "'")
        Dim xTableGl As DataTable = If(xRowsGl.Length > 0, xRowsGl.CopyToDataTable, New DataTable)
        If xTableGl.Rows.Count > 0 Then
            ' Each matching row overwrites the same fields, so if several rows match, the last
            ' one's values remain.
            For q As Integer = 0 To xTableGl.Rows.Count - 1
                'Draw Schedule
                digit = xTableGl.Rows(q)("digit").ToString
                mindigit = xTableGl.Rows(q)("mindigit").ToString
                maxdigit = xTableGl.Rows(q)("maxdigit").ToString
                txtDateDraw.Text = xTableGl.Rows(q)("drawdate").ToString + " - " + xTableGl.Rows(q)("drawsched").ToString
                Dim urlico As String = xTableGl.Rows(q)("icon_url").ToString
                If urlico.Length > 0 Then
                    img.LoadAsync(urlico)
                Else
                    img.Image = Nothing
                End If
                ' Two-character boxes are used only when the top number needs them, e.g. maxdigit
                ' 45 gives 2, maxdigit 9 gives 1.
                txtCombi1.Properties.MaxLength = If(maxdigit > 9, 2, 1)
                txtCombi2.Properties.MaxLength = If(maxdigit > 9, 2, 1)
                txtCombi3.Properties.MaxLength = If(maxdigit > 9, 2, 1)

                ' For a two-number game the third column is set to 0% width so the two remaining
                ' boxes split the row 50/50.
                If Val(digit) = 2 Then
                    txtCombi3.Visible = False
                    TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(0).Width = 50.0F
                    TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(1).Width = 50.0F
                    TableLayoutPanel1.ColumnStyles(2).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(2).Width = 0.0F
                Else
                    txtCombi3.Visible = True
                    TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(0).Width = 33.33F
                    TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(1).Width = 33.33F
                    TableLayoutPanel1.ColumnStyles(2).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(2).Width = 33.33F
                End If
                ' Entry is allowed only when the game has a draw date; the first box then gets
                ' focus with its text selected.
                If xTableGl.Rows(q)("drawdate").ToString.Length > 0 Then
                    EnableControl(True)
                    txtCombi1.Focus()
                    txtCombi1.SelectAll()
                Else
                    EnableControl(False)
                End If
            Next
        Else
            EnableControl(False)
        End If
    End Sub
    Private Sub EnableControl(ByVal isenable As Boolean)
        txtCombi1.Enabled = isenable
        txtCombi2.Enabled = isenable
        txtCombi3.Enabled = isenable
        cmdConfirm.Enabled = isenable
    End Sub
    <Obsolete>
    Private Sub cmdConfirm_Click(sender As Object, e As EventArgs) Handles cmdConfirm.Click
        Dim ccom1 As String = txtCombi1.Text
        Dim ccom2 As String = txtCombi2.Text
        Dim ccom3 As String = txtCombi3.Text

        If txtDateDraw.Text = "" Then
            XtraMessage("Draw Schedule is required", MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf txtCombi1.Text = "" Then
            XtraMessage("Please enter 1st digits required fields", MessageBoxIcon.Exclamation)
            txtCombi1.Focus()
            Exit Sub
        ElseIf txtCombi2.Text = "" Then
            XtraMessage("Please enter 2nd digits required fields", MessageBoxIcon.Exclamation)
            txtCombi2.Focus()
            Exit Sub
        ElseIf (txtCombi3.Text = "" And digit = 3) Then
            XtraMessage("Please enter 3 digits required fields", MessageBoxIcon.Exclamation)
            txtCombi3.Focus()
            Exit Sub
        ElseIf Not (ccom1 >= mindigit And ccom1 <= maxdigit) Then
            XtraMessage("Please enter digit from " & mindigit & " to " & maxdigit & " only!", MessageBoxIcon.Exclamation)
            txtCombi1.Focus()
            Exit Sub
        ElseIf Not (ccom2 >= mindigit And ccom2 <= maxdigit) Then
            XtraMessage("Please enter digit from " & mindigit & " to " & maxdigit & " only!", MessageBoxIcon.Exclamation)
            txtCombi2.Focus()
            Exit Sub
        ElseIf Not (Val(ccom3) >= mindigit And Val(ccom3) <= maxdigit) And digit = 3 Then
            XtraMessage("Please enter digit from " & mindigit & " to " & maxdigit & " only!", MessageBoxIcon.Exclamation)
            txtCombi3.Focus()
            Exit Sub
        End If

        If XtraMessageBox.Show("Are you sure you want to Continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            showLoading()
            If IsConnectionAvailable() Then
                Dim xcomb As String
                ' The numbers are trimmed and joined with hyphens, e.g. "12-5-33", or "12-5" for a
                ' two-number game.
                If (digit = 2) Then
                    xcomb = txtCombi1.Text.Trim & "-" & txtCombi2.Text.Trim
                Else
                    xcomb = txtCombi1.Text.Trim & "-" & txtCombi2.Text.Trim & "-" & txtCombi3.Text.Trim
                End If
                ' The loading indicator is hidden once the call returns. A Nothing result shows no
                ' message, and the form stays open.
                Dim jom As JObject = SetPostResult(gameid, xcomb)
                hideLoading()

                If jom IsNot Nothing Then
                    ' Only a status of "OK" closes the form; any other status keeps it open and
                    ' shows the server message as an error.
                    If JsonToken(jom, "status") = "OK" Then
                        XtraMessage(JsonToken(jom, "message"), MessageBoxIcon.Information)
                        Me.Close()
                    Else
                        XtraMessage(JsonToken(jom, "message"), MessageBoxIcon.Error)
                    End If
                End If
            Else
                hideLoading()
                XtraMessageBox.Show("No network connection! Please try again", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End If
    End Sub
    Private Sub txtCombi1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCombi1.KeyPress
        ' Non-digit keys other than Backspace are swallowed. Backspace also counts as accepted
        ' input, so it moves focus forward too.
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ControlChars.Back Then
            e.Handled = True
        Else
            ' For two-character numbers, focus moves on only when the box already holds one
            ' character, so this key is the second one. For one-character numbers, every accepted
            ' key moves focus on.
            If (Val(maxdigit) > 9) And txtCombi1.Text.Length = 1 Then
                txtCombi2.Focus()
                txtCombi2.SelectAll()
            ElseIf Val(maxdigit) <= 9 Then
                txtCombi2.Focus()
                txtCombi2.SelectAll()
            End If
        End If
    End Sub
    Private Sub txtCombi2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCombi2.KeyPress
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ControlChars.Back Then
            e.Handled = True
        Else
            ' Focus moves to the third box only for single-character, three-number games; for
            ' two-character ranges the user moves on by hand.
            If (Val(maxdigit) <= 9) And digit = 3 Then
                txtCombi3.Focus()
                txtCombi3.SelectAll()
            End If
        End If
    End Sub
    Private Sub txtCombi3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCombi3.KeyPress
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = ControlChars.Back Then
            e.Handled = True
        Else
            ' Any accepted key in the last box sends focus to the Confirm button.
            cmdConfirm.Focus()
        End If
    End Sub
End Class
