' Shows one pending draw result picked by id, lets the user arm the confirm button by typing a
' keyword, and on confirmation sends the result to a remote service and prints a winnings summary
' on the POS printer. The caller sets id before the form loads. Load then reads the matching row
' from DataPendingResult and fills gameid and result, which cmdConfirm_Click later sends. After a
' successful confirmation the pending list on frmResultsForConfirmation is reloaded and this form
' closes.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Public Class frmConfirmResult
    ''' <summary>
    ''' Must be set before Load runs, because LoadResultInfo filters DataPendingResult on it.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Filled by LoadResultInfo and sent with id when the result is confirmed.
    ''' </summary>
    Public gameid As String
    ''' <summary>
    ''' The dash-separated combination; it is split for display, sent to the service and printed on
    ''' the receipt.
    ''' </summary>
    Public result As String
    ''' <summary>
    ''' Escape closes the form, but returning False still passes every key, Escape included, on to
    ''' normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
        Return False
    End Function
    ''' <summary>
    ''' Disposing on close frees the form and its controls, so a closed instance is not shown again.
    ''' </summary>
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = My.Resources.ico
        LoadResultInfo()
    End Sub
    Public Sub LoadResultInfo()
        ' DataRow arrays' CopyToDataTable throws when no rows match, so an unknown id fails here
        ' before the row count check is reached.
        Dim selectedGame() As DataRow = DataPendingResult.Select("id = '" & id & "'")
        Dim dt As DataTable = selectedGame.CopyToDataTable
        If dt.Rows.Count > 0 Then
            ' If several rows share the id, each pass overwrites the fields and text boxes, so the
            ' last row's values remain.
            For R As Integer = 0 To dt.Rows.Count - 1
                gameid = dt.Rows(R).Item("gameid").ToString
                result = dt.Rows(R).Item("result").ToString
                txtGameName.Text = dt.Rows(R).Item("gamename").ToString
                txtDateDraw.Text = ProperDate(CDate(dt.Rows(R).Item("datedraw").ToString))
                txtDrawSched.Text = dt.Rows(R).Item("draw").ToString
                ' For example, "3-7" splits into two parts, hides the third box and sets the
                ' columns to 50/50/0, while "1-2-3" fills three boxes at 33.33% each. Any part
                ' count other than two takes the three-box branch.
                Dim combination() As String = result.Split(New Char() {"-"c})
                If combination.Count = 2 Then
                    txtCombi3.Visible = False
                    txtCombi1.Text = combination(0)
                    txtCombi2.Text = combination(1)
                    TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(0).Width = 50.0F
                    TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(1).Width = 50.0F
                    TableLayoutPanel1.ColumnStyles(2).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(2).Width = 0.0F
                Else
                    txtCombi3.Visible = True
                    txtCombi1.Text = combination(0)
                    txtCombi2.Text = combination(1)
                    txtCombi3.Text = combination(2)
                    TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(0).Width = 33.33F
                    TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(1).Width = 33.33F
                    TableLayoutPanel1.ColumnStyles(2).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(2).Width = 33.33F
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The button is enabled and coloured red only while the text exactly equals "CONFIRM", case
    ''' included.
    ''' </summary>
    Private Sub txtConfirm_EditValueChanged(sender As Object, e As EventArgs) Handles txtConfirm.EditValueChanged
        If txtConfirm.Text = "CONFIRM" Then
            cmdConfirm.Enabled = True
            cmdConfirm.Appearance.BackColor = Color.Red
            cmdConfirm.Appearance.ForeColor = Color.White
        Else
            cmdConfirm.Enabled = False
            cmdConfirm.Appearance.BackColor = Nothing
            cmdConfirm.Appearance.ForeColor = Nothing
        End If
    End Sub

    Private Sub cmdConfirm_Click(sender As Object, e As EventArgs) Handles cmdConfirm.Click
        ' Blocks confirmation when no draw date was loaded.
        If txtDateDraw.Text = "" Then
            XtraMessage("Draw Schedule is required", MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Select Case XtraMessageBox.Show("Are you sure you want to Continue?",
                                        "Confirmation",
                                        MessageBoxButtons.YesNo,
                                        MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Yes
                ' The loading indicator is shown before the connectivity check, so each branch
                ' below hides it itself.
                showLoading()
                Dim res As Newtonsoft.Json.Linq.JObject
                If IsConnectionAvailable() Then
                    res = telnotec.Result.SetConfirmResult(gameid, id, result)
                    hideLoading()
                    ' A Nothing response leaves the form open and shows no message.
                    If Not res Is Nothing Then
                        If JsonToken(res, "status") = "OK" Then
                            Dim RawData As String = ""
                            ' The receipt is built as one text block of printer-formatted lines,
                            ' then printed in a single call.
                            RawData = RawData & POSPrinterSetup.PageHeader & Environment.NewLine
                            RawData = RawData & POSPrinterSetup.PrintCenterText("Winning Bets Summary") & Environment.NewLine
                            RawData = RawData & POSPrinterSetup.PrintSpaceLine & Environment.NewLine
                            RawData += POSPrinterSetup.PrintLeftText("Date: " & txtDateDraw.Text) & Environment.NewLine
                            RawData += POSPrinterSetup.PrintLeftText("Game: " & txtGameName.Text) & Environment.NewLine
                            RawData += POSPrinterSetup.PrintLeftText("Draw Schedule: " & txtDrawSched.Text) & Environment.NewLine
                            RawData += POSPrinterSetup.PrintLeftText("Result: " & result) & Environment.NewLine & Environment.NewLine
                            ' Each figure from the response goes through CC and Val and is then
                            ' shown with two decimals, so a value of "1250" prints as "1,250.00".
                            ' Counts are formatted the same way.
                            RawData += POSPrinterSetup.PrintLeftText("Total Straight: " & FormatNumber(Val(CC(JsonToken(res, "countwinstraight"))), 2)) & Environment.NewLine
                            RawData += POSPrinterSetup.PrintLeftText("Total Win Straight: " & FormatNumber(Val(CC(JsonToken(res, "winstraight"))), 2)) & Environment.NewLine
                            RawData += POSPrinterSetup.PrintLeftText("Total Rumble: " & FormatNumber(Val(CC(JsonToken(res, "countwinrumble"))), 2)) & Environment.NewLine
                            RawData += POSPrinterSetup.PrintLeftText("Total Win Rumble: " & FormatNumber(Val(CC(JsonToken(res, "winrumble"))), 2)) & Environment.NewLine & Environment.NewLine
                            RawData += POSPrinterSetup.PrintLeftText("Over All Total: " & FormatNumber(Val(CC(JsonToken(res, "totalwin"))), 2)) & Environment.NewLine & Environment.NewLine
                            'Winnings
                            Dim wins As DataTable = ConvertJsonToData(JsonToken(res, "winnings"))
                            If wins.Rows.Count > 0 Then
                                RawData += POSPrinterSetup.PrintLeftRigthText("Account #", "Combination Bets") & Environment.NewLine
                                For W As Integer = 0 To wins.Rows.Count - 1
                                    ' One line per winning row, for example an account id on the
                                    ' left and "12 S2 R1" on the right: the combination with its
                                    ' straight and rumble counts.
                                    RawData += POSPrinterSetup.PrintLeftRigthText(wins.Rows(W).Item("userid").ToString, wins.Rows(W).Item("combination").ToString & " S" & wins.Rows(W).Item("cntstraight").ToString & " R" & wins.Rows(W).Item("cntrumble").ToString) & Environment.NewLine
                                Next
                            End If
                            ' The winner total is the number of rows in the winnings table, and it
                            ' is printed even when that table is empty.
                            RawData += Environment.NewLine & POSPrinterSetup.PrintLeftText("Total No. of Winners: " & wins.Rows.Count) & Environment.NewLine
                            RawData = RawData & POSPrinterSetup.PrintSpaceLine & Environment.NewLine
                            RawData += POSPrinterSetup.LastPagepaper
                            ' A random ten-character string is passed to POSPrint together with
                            ' the receipt text.
                            Dim filenumber As String = Library.RandomString(10)
                            POSPrinterSetup.POSPrint(RawData, filenumber)
                            ' Reloads the pending list on frmResultsForConfirmation before this
                            ' form closes.
                            frmResultsForConfirmation.LoadPendingResult(False)
                            XtraMessage(JsonToken(res, "message"), MessageBoxIcon.Information)
                            Me.Close()
                        Else
                            ' On any status other than OK, the server's message is shown and the
                            ' form stays open, so the user can retry.
                            XtraMessage(JsonToken(res, "message"), MessageBoxIcon.Error)
                        End If
                    End If
                Else
                    hideLoading()
                    XtraMessageBox.Show("No network connection! Please try again",
                                        "Error Message",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Error)
                End If
            ' Answering No does nothing and leaves the form open.
            Case Else
        End Select
    End Sub
End Class
