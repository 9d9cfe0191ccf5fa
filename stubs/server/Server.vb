' Stand-in for the dashboard's JSP server (index.jsp, dashboard/x*.jsp, game images, live trends page).
' Written from the client's calls in src/ and the contract in server-api.md. State lives in memory,
' seeded from seed.json beside the server; every reply is computed from that state.

''' <summary>Console entry: server.exe [host] [port] [config path]. Listens until the process is stopped.</summary>
Public Module Program
    Public Sub Main(args As String())
        Dim host As String = If(args.Length > 0, args(0), "127.0.0.1")
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 8080)
        Dim server As New JspServer()
        server.Start(host, port)
        Dim cfg As String = server.WriteConfig(If(args.Length > 2, args(2), Nothing))
        Console.WriteLine("Stand-in server listening on " & server.Url)
        Console.WriteLine("Config file written: " & cfg)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module

''' <summary>
''' The server. New JspServer(seedPath) loads the seed; Start(host, port) listens (port 0 picks a free
''' one); Url is the base URL (ending with "/"); Reset() reloads the seed; Stop() ends listening.
''' </summary>
Partial Public Class JspServer
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly Allows As String() = {"allow_add", "allow_edit", "allow_delete", "allow_tools", "allow_operator", "allow_area",
                                                  "allow_agent", "allow_games", "allow_draw", "allow_result", "allow_reports", "allow_sales"}
    ' Which endpoint answers which action (report actions are the report_template ids).
    Private Shared ReadOnly Routes As String() = {
        "xlogin.jsp check_license add_root_account login_admin",
        "xadmin.jsp load_admin set_admin_info block_admin unblock_admin delete_admin update_profile_info update_profile_password load_app_admin set_app_admin_info delete_app_admin",
        "xoperators.jsp load_operator select_operator set_operator_info block_operator unblock_operator",
        "xagents.jsp load_agents load_for_approval_agent agent_approval select_agent set_agent_info block_agent unblock_agent delete_agent reset_agent_password change_operator",
        "xarea.jsp load_municipal set_municipal delete_municipal load_barangay set_barangay delete_barangay",
        "xgame.jsp game_list set_game_info set_current_draw set_video_live_draw delete_game load_schedule save_game_schedule load_game_limit save_game_limit load_game_soldout save_game_soldout",
        "xresult.jsp load_game_result load_pending_result post_result confirm_result decline_result",
        "xbets.jsp load_bets load_bet_history load_account_bets cancel_ticket transfer_bets",
        "xreport.jsp report_template",
        "xtools.jsp load_activity_logs emergency_disable_app restore_bets load_operator_bets transfer_operator_bets",
        "xsales.jsp load_filter_barangay load_filter_municipal load_filter_gencoor load_game_sales"}

    Private ReadOnly gate As New Object
    Private listener As HttpListener
    Private st As JObject                      ' the whole state, shaped like seed.json (tickets expanded into bets)
    Private images As Dictionary(Of String, Byte())
    Private cur As JObject                     ' the admin of the request being answered

    Public ReadOnly Property SeedPath As String
    Public Property Url As String = ""

    Public Sub New(Optional seedPath As String = Nothing)
        Me.SeedPath = If(seedPath, Path.Combine(Path.GetDirectoryName(GetType(JspServer).Assembly.Location), "seed.json"))
        Reset()
    End Sub

    ' ---------------------------------------------------------------- listening

    Public Sub Start(Optional host As String = "127.0.0.1", Optional port As Integer = 0)
        If host <> "localhost" AndAlso Not IPAddress.IsLoopback(IPAddress.Parse(host)) Then Throw New ArgumentException("Loopback addresses only: " & host)
        If port = 0 Then port = FreePort()
        Url = "http://" & host & ":" & port & "/"
        listener = New HttpListener()
        listener.Prefixes.Add(Url)
        listener.Start()
        Dim l As HttpListener = listener
        Dim t As New Threading.Thread(Sub() Listen(l)) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        If listener Is Nothing Then Return
        Try
            listener.Stop()
            listener.Close()
        Catch
        End Try
        listener = Nothing
    End Sub

    Public Shared Function FreePort() As Integer
        Dim t As New Sockets.TcpListener(IPAddress.Loopback, 0)
        t.Start()
        Dim p As Integer = CType(t.LocalEndpoint, IPEndPoint).Port
        t.Stop()
        Return p
    End Function

    ''' <summary>Writes telnotec.config (the encrypted URL, as frmConfigFile imports it); returns its path.</summary>
    Public Function WriteConfig(Optional filePath As String = Nothing) As String
        If String.IsNullOrEmpty(filePath) Then filePath = Path.Combine(Path.GetDirectoryName(GetType(JspServer).Assembly.Location), "telnotec.config")
        If Directory.Exists(filePath) Then filePath = Path.Combine(filePath, "telnotec.config")
        File.WriteAllText(filePath, Security.EncryptTripleDES(Url, "CONFIG_PASSPHRASE") & Environment.NewLine)
        Return filePath
    End Function

    Private Sub Listen(l As HttpListener)
        While l.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = l.GetContext()
            Catch
                Return
            End Try
            Threading.ThreadPool.QueueUserWorkItem(Sub(o) Serve(ctx))
        End While
    End Sub

    Private Sub Serve(ctx As HttpListenerContext)
        Dim code As Integer = 200, type As String = "application/json", body As Byte()
        Try
            Dim raw As String = Regex.Replace(ctx.Request.Url.AbsolutePath, "/+", "/").TrimStart("/"c)
            Dim p As String = raw.ToLowerInvariant()
            If ctx.Request.HttpMethod = "POST" AndAlso p.StartsWith("dashboard/x") Then
                Dim text As String = New StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd()
                body = Encoding.ASCII.GetBytes(Json(Answer(p.Substring(10), ParseForm(text))))
            ElseIf p = "" OrElse p = "index.jsp" Then
                type = "text/html"
                body = Encoding.ASCII.GetBytes("<html><body>OK</body></html>")
            ElseIf p.StartsWith("images/") Then
                Dim name As String = Uri.UnescapeDataString(raw.Substring(7))
                SyncLock gate
                    body = If(images.ContainsKey(name), images(name), Nothing)
                End SyncLock
                If body Is Nothing Then
                    code = 404 : type = "text/plain" : body = Encoding.ASCII.GetBytes("Not found")
                Else
                    type = "image/png"
                End If
            ElseIf p = "auth" Then
                type = "text/html"
                SyncLock gate
                    body = Encoding.ASCII.GetBytes(Trends(ctx.Request.QueryString("sessionid"), ctx.Request.QueryString("gameid"), code))
                End SyncLock
            Else
                code = 404 : type = "text/plain" : body = Encoding.ASCII.GetBytes("Not found")
            End If
        Catch ex As Exception
            code = 500 : type = "text/plain" : body = Encoding.ASCII.GetBytes(Ascii(ex.Message))
        End Try
        Try
            ctx.Response.StatusCode = code
            ctx.Response.ContentType = type
            ctx.Response.ContentLength64 = body.Length
            ctx.Response.OutputStream.Write(body, 0, body.Length)
            ctx.Response.Close()
        Catch
        End Try
    End Sub

    Private Shared Function ParseForm(text As String) As NameValueCollection
        Dim nv As New NameValueCollection
        For Each part As String In text.Split("&"c)
            If part = "" Then Continue For
            Dim i As Integer = part.IndexOf("="c)
            Dim k As String = If(i < 0, part, part.Substring(0, i)), v As String = If(i < 0, "", part.Substring(i + 1))
            nv(Uri.UnescapeDataString(k.Replace("+", " "))) = Uri.UnescapeDataString(v.Replace("+", " "))
        Next
        Return nv
    End Function

    ''' <summary>Decrypts x, checks the endpoint and the session, and runs the action of the same name.</summary>
    Private Function Answer(endpoint As String, f As NameValueCollection) As JObject
        Dim action As String
        Try
            action = Security.Decrypt(If(f("x"), ""))
        Catch
            Return Fail("Invalid request.", "request")
        End Try
        SyncLock gate
            cur = Nothing
            Dim route As String = Routes.FirstOrDefault(Function(r) r.Split(" "c).Skip(1).Contains(action))
            Dim template As JObject = Nothing
            If endpoint = "xreport.jsp" AndAlso route Is Nothing Then
                template = Rows("report_templates").FirstOrDefault(Function(t) Str(t, "reportid") = action OrElse Str(t, "reportname") = action)
                If template Is Nothing Then Return Fail("Unknown report '" & action & "'.", "action")
            ElseIf route Is Nothing OrElse Not route.StartsWith(endpoint & " ") Then
                Return Fail("Unknown action '" & action & "' for " & endpoint & ".", "action")
            End If
            If action <> "check_license" AndAlso action <> "add_root_account" AndAlso action <> "login_admin" Then
                Dim a As JObject = Find("admins", "id", Arg(f, "userid"))
                If a Is Nothing OrElse Arg(f, "sessionid") = "" OrElse Str(a, "sessionid") <> Arg(f, "sessionid") Then Return Fail("Your session has expired. Please log in again.", "session")
                If Flag(a, "blocked") Then Return Fail("Your account has been blocked.", "blocked")
                cur = a
            End If
            Try
                If template IsNot Nothing Then Return Report(Str(template, "reportid"), f)
                Dim m = GetType(JspServer).GetMethod(action, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Return CType(m.Invoke(Me, New Object() {f}), JObject)
            Catch ex As Exception
                Dim e As Exception = If(ex.InnerException, ex)
                Return Fail("Server error: " & e.Message, "server")
            End Try
        End SyncLock
    End Function

    ' ---------------------------------------------------------------- state

    ''' <summary>Reloads the state from the seed file: "@N" at the start of a string is today + N days.</summary>
    Public Sub Reset()
        SyncLock gate
            Dim r As New JsonTextReader(New StringReader(File.ReadAllText(SeedPath))) With {.DateParseHandling = DateParseHandling.None}
            st = JObject.Load(r)
            For Each v As JValue In st.Descendants().OfType(Of JValue)().ToList()
                Dim m As Match = If(v.Type = JTokenType.String, Regex.Match(CStr(v.Value), "^@([+-]?\d+)(.*)$"), Match.Empty)
                If m.Success Then v.Value = Today.AddDays(CInt(m.Groups(1).Value)).ToString("yyyy-MM-dd", Inv) & m.Groups(2).Value
            Next
            images = New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
            For Each p As JProperty In If(st("images"), New JObject()).Children(Of JProperty)()
                images(p.Name) = Convert.FromBase64String(CStr(p.Value))
            Next
            For Each k As String In {"admins", "app_admins", "operators", "municipals", "barangays", "agents", "games", "schedules", "limits",
                                     "soldouts", "results", "tickets", "report_templates", "activity_logs"}
                If st(k) Is Nothing Then st(k) = New JArray()
            Next
            Dim bets As New JArray
            For Each t As JObject In Rows("tickets")
                For Each ln As String In Str(t, "lines").Split(";"c)
                    Dim c As String() = ln.Split(","c)
                    If c.Length < 3 Then Continue For
                    bets.Add(Obj("id", CStr(bets.Count + 1), "transactionno", Str(t, "transactionno"), "userid", Str(t, "userid"), "operatorid", Str(t, "operatorid"),
                               "gameid", Str(t, "gameid"), "datedraw", Str(t, "datedraw"), "draw", Str(t, "draw"), "combination", c(0).Trim(),
                               "straight", Num(c(1)), "rumble", Num(c(2)), "date_posted", Str(t, "date_posted"), "cancelled", Flag(t, "cancelled"),
                               "claimed", Flag(t, "claimed"), "winstraight", 0.0, "winrumble", 0.0))
                Next
            Next
            st("bets") = bets
            st.Remove("tickets")
            For Each res As JObject In Rows("results")
                If Str(res, "status") = "CONFIRMED" Then Settle(res)
            Next
        End SyncLock
    End Sub

    Private Function Arr(name As String) As JArray
        Return CType(st(name), JArray)
    End Function

    Private Function Rows(name As String) As List(Of JObject)
        Return Arr(name).Children(Of JObject)().ToList()
    End Function

    Private Function Find(name As String, key As String, value As String) As JObject
        If value Is Nothing OrElse value = "" Then Return Nothing
        Return Rows(name).FirstOrDefault(Function(o) Str(o, key) = value)
    End Function

    ''' <summary>Next number above every numeric id in the lists named (prefix kept, e.g. "OP" & 4).</summary>
    Private Function NextId(prefix As String, key As String, ParamArray names As String()) As String
        Dim n As Integer = 0
        For Each name As String In names
            For Each o As JObject In Rows(name)
                Dim v As String = Str(o, key), x As Integer
                If v.StartsWith(prefix) AndAlso Integer.TryParse(v.Substring(prefix.Length), x) Then n = Math.Max(n, x)
            Next
        Next
        Return prefix & (n + 1).ToString(Inv)
    End Function

    Private Sub Log(action As String, details As String)
        Arr("activity_logs").Add(Obj("id", NextId("", "id", "activity_logs"), "datelog", Stamp(), "username", If(cur Is Nothing, "", Str(cur, "username")),
                                    "action", action, "details", details))
    End Sub

    ' ---------------------------------------------------------------- values

    Private Shared Function Str(o As JToken, k As String) As String
        If o Is Nothing OrElse o(k) Is Nothing OrElse o(k).Type = JTokenType.Null Then Return ""
        Dim v As Object = CType(o(k), JValue).Value
        Return If(TypeOf v Is IFormattable, CType(v, IFormattable).ToString(Nothing, Inv), v.ToString())
    End Function

    Private Shared Function Dbl(o As JToken, k As String) As Double
        If o Is Nothing Then Return 0
        Return o.Value(Of Double)(k)
    End Function

    Private Shared Function Flag(o As JToken, k As String) As Boolean
        If o Is Nothing OrElse o(k) Is Nothing Then Return False
        Return Bool(Str(o, k))
    End Function

    Private Shared Function Arg(f As NameValueCollection, k As String) As String
        Return If(f(k), "")
    End Function

    Private Shared Function Bool(s As String) As Boolean
        Return {"true", "1", "yes", "checked", "on"}.Contains(s.Trim().ToLowerInvariant())
    End Function

    ''' <summary>A number as the PC sends it ("2.5" or "2,5", no thousands separator); 0 when empty.</summary>
    Private Shared Function Num(s As String) As Double
        Dim x As Double
        Double.TryParse(If(s, "").Trim().Replace(","c, "."c), NumberStyles.Float, Inv, x)
        Return x
    End Function

    Private Shared Function Txt(x As Double) As String
        Return x.ToString("0.##", Inv)
    End Function

    Private Shared Function IsDate(s As String) As Boolean
        Dim d As DateTime
        Return DateTime.TryParseExact(s, "yyyy-MM-dd", Inv, DateTimeStyles.None, d)
    End Function

    Private Shared Function Stamp() As String
        Return Now.ToString("yyyy-MM-dd HH:mm:ss", Inv)
    End Function

    Private Shared Function InRange(d As String, from As String, [to] As String) As Boolean
        Return (from = "" OrElse String.CompareOrdinal(d, from) >= 0) AndAlso ([to] = "" OrElse String.CompareOrdinal(d, [to]) <= 0)
    End Function

    ''' <summary>A draw list as the CheckedComboBoxEdit sends it ("1ST, 2ND"); empty means every draw.</summary>
    Private Shared Function DrawOk(list As String, draw As String) As Boolean
        Dim names = If(list, "").Split(","c).Select(Function(x) x.Trim()).Where(Function(x) x <> "").ToList()
        Return names.Count = 0 OrElse names.Contains(draw)
    End Function

    ''' <summary>Combination or result as numbers ("07-12" and "7-12" are the same).</summary>
    Private Shared Function Digits(comb As String) As Integer()
        Return If(comb, "").Split("-"c).Select(Function(x) CInt(Val(x.Trim()))).ToArray()
    End Function

    Private Shared Function Ascii(s As String) As String
        Return New String(s.Select(Function(c) If(AscW(c) < 128, c, "?"c)).ToArray())
    End Function

    ' ---------------------------------------------------------------- replies

    Private Shared Function Tok(v As Object) As JToken
        If v Is Nothing Then Return New JValue("")
        If TypeOf v Is JToken Then Return CType(v, JToken)
        Return JToken.FromObject(v)
    End Function

    ''' <summary>A JSON object from key, value, key, value ...</summary>
    Private Shared Function Obj(ParamArray kv As Object()) As JObject
        Dim j As New JObject
        For i As Integer = 0 To kv.Length - 2 Step 2
            j(CStr(kv(i))) = Tok(kv(i + 1))
        Next
        Return j
    End Function

    Private Shared Function Ok(message As String, ParamArray kv As Object()) As JObject
        Dim j As JObject = Obj("status", "OK", "message", message, "errorcode", "")
        For i As Integer = 0 To kv.Length - 2 Step 2
            j(CStr(kv(i))) = Tok(kv(i + 1))
        Next
        Return j
    End Function

    Private Shared Function Fail(message As String, code As String) As JObject
        Return Obj("status", "ERROR", "message", message, "errorcode", code)
    End Function

    Private Shared Function Json(j As JToken) As String
        Dim sw As New StringWriter(Inv)
        Dim w As New JsonTextWriter(sw) With {.StringEscapeHandling = StringEscapeHandling.EscapeNonAscii}
        j.WriteTo(w)
        w.Flush()
        Return sw.ToString()
    End Function

    Private Shared Function ToArr(rows As IEnumerable(Of JObject)) As JArray
        Return New JArray(rows.ToArray())
    End Function

    ' ---------------------------------------------------------------- live trends page

    Private Function Trends(sessionid As String, gameid As String, ByRef code As Integer) As String
        If String.IsNullOrEmpty(sessionid) OrElse Not Rows("admins").Any(Function(a) Str(a, "sessionid") = sessionid) Then
            code = 403
            Return "<html><body><h3>Session expired. Please log in again.</h3></body></html>"
        End If
        Dim g As JObject = Find("games", "gameid", gameid)
        If g Is Nothing Then
            code = 404
            Return "<html><body><h3>Game not found.</h3></body></html>"
        End If
        Dim sb As New StringBuilder
        sb.Append("<html><head><title>Live Trends</title><meta http-equiv=""refresh"" content=""30""></head><body>")
        sb.Append("<h3>" & Html(Str(g, "gamename")) & " - " & Str(g, "datedraw") & " " & Html(Str(g, "drawsched")) & "</h3>")
        sb.Append("<table border=""1"" cellpadding=""4""><tr><th>Combination</th><th>Straight</th><th>Rumble</th><th>Total</th></tr>")
        Dim groups = Live(gameid, Str(g, "datedraw"), Str(g, "drawsched"), "").GroupBy(Function(b) Str(b, "combination")).
                     Select(Function(x) New With {.c = x.Key, .s = x.Sum(Function(b) Dbl(b, "straight")), .r = x.Sum(Function(b) Dbl(b, "rumble"))}).
                     OrderByDescending(Function(x) x.s + x.r).ToList()
        For Each x In groups
            sb.Append("<tr><td>" & Html(x.c) & "</td><td>" & x.s.ToString("N2", Inv) & "</td><td>" & x.r.ToString("N2", Inv) & "</td><td>" & (x.s + x.r).ToString("N2", Inv) & "</td></tr>")
        Next
        sb.Append("<tr><th>Total</th><th>" & groups.Sum(Function(x) x.s).ToString("N2", Inv) & "</th><th>" & groups.Sum(Function(x) x.r).ToString("N2", Inv) &
                  "</th><th>" & groups.Sum(Function(x) x.s + x.r).ToString("N2", Inv) & "</th></tr></table></body></html>")
        Return sb.ToString()
    End Function

    Private Shared Function Html(s As String) As String
        Return Ascii(Net.WebUtility.HtmlEncode(s))
    End Function
End Class
