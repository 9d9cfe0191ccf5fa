' The program's helper modules as the jobs use them: the receipt's lines, the receipt printer, and the
' character strip of the dashboard's search boxes.
Public Class ModulesTests
    <Fact>
    Public Sub ReceiptLinesAreCentredOrSpreadAcrossThePaperWidth()
        ' Signing in yields the settings that load the company name the header centres.
        Login.LoadGeneralSettings(SignInRoot())
        Dim header = POSPrinterSetup.PageHeader().Split({Environment.NewLine}, StringSplitOptions.None)
        ' The paper is 42 characters wide, so the company name is preceded by (42 - length) \ 2
        ' spaces.
        Assert.Equal(Space((42 - GlobalCompanyName.Length) \ 2) & GlobalCompanyName, header(0))
        Assert.StartsWith(Space(11) & Now.ToString("MM/dd/yyyy "), header(1))
        ' "Winning Bets Summary" has 20 characters, giving (42 - 20) \ 2 = 11 spaces. A
        ' 45-character line is wider than the paper and comes back unchanged.
        Assert.Equal(Space(11) & "Winning Bets Summary", POSPrinterSetup.PrintCenterText("Winning Bets Summary"))
        Dim wide = New String("x"c, 45)
        Assert.Equal(wide, POSPrinterSetup.PrintCenterText(wide))
        ' The two sides take 9 + 16 = 25 characters, leaving 42 - 25 = 17 spaces between them.
        Assert.Equal("Account #" & Space(17) & "Combination Bets", POSPrinterSetup.PrintLeftRigthText("Account #", "Combination Bets"))
        ' Sides too long for one line keep one space between them.
        Assert.Equal("Total No. of Winners " & wide, POSPrinterSetup.PrintLeftRigthText("Total No. of Winners", wide))
        Assert.Equal(New String("-"c, 42), POSPrinterSetup.PrintSpaceLine())
    End Sub

    <Fact>
    Public Sub AReceiptGoesToTheQueueNamedBesideTheProgramAndComesOutAsAPdf()
        Dim lpstat As Process = Nothing
        Try
            ' lpstat checks that a print queue named PDF exists. A missing lpstat throws
            ' Win32Exception, which is caught so the test skips rather than fails.
            lpstat = Process.Start(New ProcessStartInfo("lpstat", "-p PDF") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            lpstat.WaitForExit(10000)
        Catch ex As ComponentModel.Win32Exception
        End Try
        ' The test skips when lpstat could not start, did not finish within 10 seconds, or exited
        ' with an error.
        If lpstat Is Nothing OrElse Not lpstat.HasExited OrElse lpstat.ExitCode <> 0 Then Assert.Skip("No CUPS queue ""PDF"" on this machine (lpstat -p PDF fails); .ci/run sets one up.")
        Dim outDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' The start time is set one second early, so a PDF written in the same second still counts
        ' as new.
        Dim started = DateTime.UtcNow.AddSeconds(-1)
        ' telnotec.printer beside the program; beside the test runner here, named after it.
        Dim settings = Path.Combine(Application.StartupPath, Path.GetFileName(file_PrinterSettings.Replace("\"c, "/"c)))
        Try
            Begin()
            ' The first line of the settings file names the queue. An unknown name gives a
            ' not-found message and nothing is printed.
            File.WriteAllText(settings, "NoSuchQueue" & Environment.NewLine)
            OnUi(Sub() POSPrinterSetup.POSPrint("x", "receipt-test"))
            Assert.Equal("Message: Printer NoSuchQueue was not found.", LastMessage())
            Messages.Clear()
            File.WriteAllText(settings, "PDF" & Environment.NewLine)
            ' The job name is unique per run. The 50 sevens are wider than the paper.
            OnUi(Sub() POSPrinterSetup.POSPrint(POSPrinterSetup.PrintCenterText("Receipt Test") & vbCrLf & New String("7"c, 50), "receipt-test-" & Guid.NewGuid().ToString("N")))
            Assert.Empty(Messages)
            ' A line longer than the paper goes on the next line.
            Dim lines = CType(GetType(MainModule).Assembly.GetType("telnotec.POSPrinterSetup").GetField("printLines", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), List(Of String))
            Assert.Equal({New String("7"c, 42), New String("7"c, 8)}, lines.Skip(1))
            Dim pdf As String = Nothing
            Dim deadline = DateTime.UtcNow.AddSeconds(60)
            ' Polls every half second, for up to 60 seconds, for a non-empty PDF written since the
            ' start.
            Do While pdf Is Nothing AndAlso DateTime.UtcNow < deadline
                Threading.Thread.Sleep(500)
                If Directory.Exists(outDir) Then pdf = Directory.GetFiles(outDir, "*.pdf").FirstOrDefault(Function(x) File.GetLastWriteTimeUtc(x) >= started AndAlso New FileInfo(x).Length > 0)
            Loop
            Assert.True(pdf IsNot Nothing, "No new PDF in " & outDir & " within 60 s")
        Finally
            ' The settings file is removed even when an assertion fails, so it cannot steer later
            ' prints.
            File.Delete(settings)
        End Try
    End Sub

    <Fact>
    Public Sub SearchBoxesDropQuotesBracketsAndWildcardsAndStillNarrowTheGrid()
        SignInRoot()
        OnUi(Sub()
                 Dim d = OpenTab(Function(x) x.main_game)
                 Assert.Equal(3, d.grid_games.RowCount)
                 ' The bracket and the quote are stripped, so only "express" is searched and it
                 ' matches 3DX alone.
                 d.txtGameSearch.Text = "[express'"
                 Assert.Equal({"3DX"}, Cells(d.grid_games, "gameid"))
                 ' With every character stripped, the search is empty and all three games show.
                 d.txtGameSearch.Text = "%*'"
                 Assert.Equal(3, d.grid_games.RowCount)
                 d.main_operator.PerformClick()
                 ' The single quote here and the double quote in the agent search are dropped, and
                 ' the remaining words still match one row each.
                 d.txtOperatorSearch.Text = "bay'side"
                 Assert.Equal({"OP2"}, Cells(d.grid_operators, "companyid"))
                 d.sub_agent_management.PerformClick()
                 d.txtAgentSearch.Text = "dela ""cruz"
                 Assert.Equal({"1001"}, Cells(d.grid_agents, "accountid"))
             End Sub)
        ' None of the searches raised a message.
        Assert.Empty(Messages)
    End Sub

    ''' <summary>A query answered with a non-fatal ERROR gives Nothing and the server's message, not the rows that an
    ''' earlier query left in the shared table.</summary>
    <Fact>
    Public Sub AQueryAnsweredWithAnErrorGivesNothingNotTheLastQuerysRows()
        SignInRoot()
        ' Single-day queries use yesterday, and range queries run from three days back to today.
        Dim day = ConvertDate(Today.AddDays(-1)), from = ConvertDate(Today.AddDays(-3)), till = ConvertDate(Today)
        Dim queries As Func(Of DataTable)() = {
            Function() Bets.FetchCurrentDrawBets("OP1", "3D", "betting_details", day, "5PM"),
            Function() Bets.FetchResultBets("3D", day, "5PM"),
            Function() Bets.FetchAccountBets("OP1", "1201", "3D", from, till, "5PM"),
            Function() Tools.FetchActivityLogs(from, till),
            Function() Tools.FetchOperatorBets("OP1", "3D", from, till),
            Function() Sales.FetchGameSales("OP1", "", "3D", from, till, "5PM", False),
            Function() Result.FetchGameResult("3D", from, till),
            Function() Games.FetchGameLimit("OP1", "3D"),
            Function() Games.FetchGameSoldout("OP1", "3D")}
        For Each query In queries
            ' Each query first returns rows normally, so there is an earlier table that the error
            ' reply must not return.
            Assert.NotNull(query())
            Messages.Clear()
            ' While the query runs, the server answers with this ERROR body. The query must give
            ' Nothing, and the server's message is shown.
            Replying("{""status"":""ERROR"",""errorcode"":""input"",""message"":""Invalid filter.""}", Sub() Assert.Null(query()))
            Assert.Equal({"Message: Invalid filter."}, Messages)
        Next
    End Sub

    <Fact>
    Public Sub ServerRowsMissingAKeyOrWithANullAmountStillConvert()
        ' Three rows: one complete, one with both values null, and one with no fullname key.
        Dim t = ConvertJsonToData("[{""fullname"":""Ana Lopez"",""totalbet"":12.5},{""fullname"":null,""totalbet"":null},{""totalbet"":3}]")
        ' A null name and a missing name both read as empty text.
        Assert.Equal({"Ana Lopez", "", ""}, Cells(t, "fullname"))
        Assert.Equal({12.5, 0, 3.0}, t.Rows.Cast(Of DataRow).Select(Function(r) If(IsDBNull(r("totalbet")), 0, CDbl(r("totalbet")))))
        ' The null amount stays DBNull rather than becoming 0, so readers must test for it, as the
        ' Select above does.
        Assert.True(IsDBNull(t.Rows(1)("totalbet")))
    End Sub
End Class
