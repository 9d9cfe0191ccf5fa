' Stand-in for the dashboard's JSP server: the reply rows, computed from the stored records, with the
' keys and JSON types the client reads (numbers for its Double columns, true/false for its Boolean ones).
Partial Public Class JspServer

    Private Function ProfileRow(a As JObject) As JObject
        Dim j As JObject = Obj("id", Str(a, "id"), "username", Str(a, "username"), "sessionid", Str(a, "sessionid"), "fullname", Str(a, "fullname"),
                             "mobilenumber", Str(a, "mobilenumber"), "emailaddress", Str(a, "emailaddress"), "superadmin", Flag(a, "superadmin"))
        For Each k As String In Allows
            j(k) = Flag(a, k)
        Next
        Return j
    End Function

    Private Function SettingsRows() As JArray
        Dim c As JToken = st("settings")
        Return New JArray(Obj("maintenance", Flag(c, "maintenance"), "environment", Str(c, "environment"), "companyname", Str(c, "companyname"),
                            "shortname", Str(c, "shortname"), "website", Str(c, "website"), "mobile", Str(c, "mobile")))
    End Function

    Private Function AdminRows() As JArray
        Return ToArr(Rows("admins").Select(
            Function(a)
                Dim j As JObject = Obj("id", Str(a, "id"), "status", If(Flag(a, "blocked"), "Blocked", "Active"), "fullname", Str(a, "fullname"),
                                     "username", Str(a, "username"), "mobilenumber", Str(a, "mobilenumber"), "emailaddress", Str(a, "emailaddress"),
                                     "superadmin", Flag(a, "superadmin"))
                For Each k As String In Allows
                    j(k) = Flag(a, k)
                Next
                j("blocked") = Flag(a, "blocked")
                j("datereg") = Str(a, "datereg")
                j("datelog") = Str(a, "datelog")
                Return j
            End Function))
    End Function

    Private Function AppAdminRows() As JArray
        Return ToArr(Rows("app_admins").Select(Function(a) Obj("accountid", Str(a, "accountid"), "status", Str(a, "status"), "fullname", Str(a, "fullname"),
                                                              "username", Str(a, "username"), "mobilenumber", Str(a, "mobilenumber"))))
    End Function

    Private Function OperatorRows() As JArray
        Return ToArr(Rows("operators").Select(
            Function(o)
                Dim mine = Rows("agents").Where(Function(a) Str(a, "operatorid") = Str(o, "companyid") AndAlso Str(a, "status") <> "For Approval").ToList()
                Return Obj("companyid", Str(o, "companyid"), "companyname", Str(o, "companyname"), "shortname", Str(o, "shortname"),
                         "minbet", Dbl(o, "minbet"), "maxbet", Dbl(o, "maxbet"), "straightlimit", Dbl(o, "straightlimit"), "rumblelimit", Dbl(o, "rumblelimit"),
                         "active", Flag(o, "active"), "spillover", Flag(o, "spillover"), "blocked", Flag(o, "blocked"),
                         "totalmasteragent", mine.Where(Function(a) Str(a, "accounttype") = "gencoor").Count(),
                         "totalagent", mine.Where(Function(a) Str(a, "accounttype") <> "gencoor").Count())
            End Function))
    End Function

    Private Function SelectOperatorRows() As JArray
        Return ToArr(Rows("operators").Select(Function(o) Obj("companyid", Str(o, "companyid"), "companyname", Str(o, "companyname"), "shortname", Str(o, "shortname"),
                                                             "spillover", Flag(o, "spillover"), "active", Flag(o, "active"))))
    End Function

    Private Shared Function TypeLabel(t As String) As String
        Return If(t = "gencoor", "GEN COOR", If(t = "coordinator", "COORDINATOR", "TELLER"))
    End Function

    Private Function GencoorName(a As JObject) As String
        Return If(Str(a, "accounttype") = "gencoor", Str(a, "fullname"), Str(Find("agents", "accountid", Str(a, "gencoorid")), "fullname"))
    End Function

    Private Function CoordinatorName(a As JObject) As String
        Return If(Str(a, "accounttype") = "teller", Str(Find("agents", "accountid", Str(a, "coordinatorid")), "fullname"), "")
    End Function

    ''' <summary>An agent row; full adds the keys frmAgentInfo and the Agents grid read (the approval grid gets the short one).</summary>
    Private Function AgentRow(a As JObject, full As Boolean) As JObject
        Dim t As String = Str(a, "accounttype")
        Dim j As JObject = Obj("status", Str(a, "status"), "accountid", Str(a, "accountid"), "username", Str(a, "username"), "fullname", Str(a, "fullname"),
                             "mobilenumber", Str(a, "mobilenumber"), "commission", Txt(Dbl(a, "commission")), "winning3D", Txt(Dbl(a, "winning3D")),
                             "accountype", TypeLabel(t), "coordinator", CoordinatorName(a), "gencoorname", GencoorName(a),
                             "operatorname", Str(Find("operators", "companyid", Str(a, "operatorid")), "companyname"),
                             "municipal", Str(Find("municipals", "muncode", Str(a, "muncode")), "municipal"),
                             "barangay", Str(Find("barangays", "brgycode", Str(a, "brgycode")), "barangay"))
        If full Then
            For Each k As String In {"gencoorid", "coordinatorid", "operatorid", "muncode", "brgycode", "booth_code", "agent_code",
                                     "date_registered", "date_login", "time_login"}
                j(k) = Str(a, k)
            Next
            j("accounttype") = t
            j("iscoordinator") = If(t = "coordinator", "True", "False")
            j("blocked") = Flag(a, "blocked")
        End If
        Return j
    End Function

    Private Function AgentRows() As JArray
        Return ToArr(Rows("agents").Where(Function(a) Str(a, "status") <> "For Approval").Select(Function(a) AgentRow(a, True)))
    End Function

    Private Function ApprovalRows() As JArray
        Return ToArr(Rows("agents").Where(Function(a) Str(a, "status") = "For Approval").Select(Function(a) AgentRow(a, False)))
    End Function

    ''' <summary>Upline picker: active gen coors and coordinators.</summary>
    Private Function SelectAgentRows() As JArray
        Return ToArr(Rows("agents").Where(Function(a) Str(a, "status") = "Active" AndAlso Str(a, "accounttype") <> "teller").Select(
            Function(a) Obj("accountid", Str(a, "accountid"), "fullname", Str(a, "fullname"), "username", Str(a, "username"), "accounttype", Str(a, "accounttype"),
                          "accountype", TypeLabel(Str(a, "accounttype")), "gencoorid", Str(a, "gencoorid"), "coordinatorid", Str(a, "coordinatorid"),
                          "commission", Txt(Dbl(a, "commission")), "winning3D", Txt(Dbl(a, "winning3D")), "operatorid", Str(a, "operatorid"), "status", Str(a, "status"))))
    End Function

    Private Function MunicipalRows() As JArray
        Return ToArr(Rows("municipals").OrderBy(Function(m) Str(m, "municipal")).Select(Function(m) Obj("muncode", Str(m, "muncode"), "municipal", Str(m, "municipal"))))
    End Function

    Private Function BarangayRows() As JArray
        Return ToArr(Rows("barangays").OrderBy(Function(x) Str(x, "barangay")).Select(Function(x) Obj("brgycode", Str(x, "brgycode"), "barangay", Str(x, "barangay"), "muncode", Str(x, "muncode"))))
    End Function

    Private Function ImageUrl(name As String) As String
        Return If(name <> "" AndAlso images.ContainsKey(name), Url & "images/" & Uri.EscapeDataString(name), "")
    End Function

    Private Function GameRows() As JArray
        Return ToArr(Rows("games").Select(
            Function(g) Obj("status", If(Flag(g, "disablebet"), "DISABLED", "ENABLED"), "gameid", Str(g, "gameid"), "gamename", Str(g, "gamename"),
                          "digit", Str(g, "digit"), "mindigit", Str(g, "mindigit"), "maxdigit", Str(g, "maxdigit"), "winamount", Dbl(g, "winamount"),
                          "disablebet", Flag(g, "disablebet"), "datedraw", Str(g, "datedraw"), "drawdate", Str(g, "datedraw"), "drawsched", Str(g, "drawsched"),
                          "icon_name", Str(g, "icon_name"), "icon_url", ImageUrl(Str(g, "icon_name")), "banner_name", Str(g, "banner_name"),
                          "banner_url", ImageUrl(Str(g, "banner_name")), "videoid", Str(g, "videoid"), "video_title", Str(g, "video_title"),
                          "video_image_url", Str(g, "video_image_url"))))
    End Function

    ''' <summary>Draw schedule rows of one game, or of every game when gameid is "".</summary>
    Private Function ScheduleRows(gameid As String) As JArray
        Return ToArr(Rows("schedules").Where(Function(x) gameid = "" OrElse Str(x, "gameid") = gameid).
                     OrderBy(Function(x) Str(x, "gameid")).ThenBy(Function(x) Str(x, "sequence")).
                     Select(Function(x) Obj("gameid", Str(x, "gameid"), "sequence", Str(x, "sequence"), "drawname", Str(x, "drawname"),
                                          "cutoffbegin", Str(x, "cutoffbegin"), "cutoffend", Str(x, "cutoffend"))))
    End Function

    Private Function LimitRows(opid As String, gameid As String) As JArray
        Return ToArr(Rows("limits").Where(Function(x) Str(x, "operatorid") = opid AndAlso Str(x, "gameid") = gameid).
                     Select(Function(x) Obj("combination", Str(x, "combination"), "straight", Dbl(x, "straight"), "rumble", Dbl(x, "rumble"))))
    End Function

    Private Function SoldoutRows(opid As String, gameid As String) As JArray
        Return ToArr(Rows("soldouts").Where(Function(x) Str(x, "operatorid") = opid AndAlso Str(x, "gameid") = gameid).
                     Select(Function(x) Obj("combination", Str(x, "combination"))))
    End Function

    ' ---------------------------------------------------------------- bets and totals

    ''' <summary>Sums of bet lines: straight, rumble, wins and winning-line counts.</summary>
    Private Class Tot
        Public St, Ru, WSt, WRu As Double
        Public CSt, CRu As Integer
        Public Unclaimed As Boolean
        Public Function Add(b As JObject) As Tot
            St += Dbl(b, "straight") : Ru += Dbl(b, "rumble")
            WSt += Dbl(b, "winstraight") : WRu += Dbl(b, "winrumble")
            If Dbl(b, "winstraight") > 0 Then CSt += 1
            If Dbl(b, "winrumble") > 0 Then CRu += 1
            If Dbl(b, "winstraight") + Dbl(b, "winrumble") > 0 AndAlso Not Flag(b, "claimed") Then Unclaimed = True
            Return Me
        End Function
        Public ReadOnly Property Bet As Double
            Get
                Return Math.Round(St + Ru, 2)
            End Get
        End Property
        Public ReadOnly Property Win As Double
            Get
                Return Math.Round(WSt + WRu, 2)
            End Get
        End Property
    End Class

    Private Shared Function Sum(bets As IEnumerable(Of JObject)) As Tot
        Dim t As New Tot
        For Each b As JObject In bets
            t.Add(b)
        Next
        Return t
    End Function

    ''' <summary>The non-cancelled bet lines of one draw (one operator, or all when opid is "").</summary>
    Private Function Live(gameid As String, datedraw As String, draw As String, opid As String) As List(Of JObject)
        Return Rows("bets").Where(Function(b) Not Flag(b, "cancelled") AndAlso Str(b, "gameid") = gameid AndAlso Str(b, "datedraw") = datedraw AndAlso
                                      Str(b, "draw") = draw AndAlso (opid = "" OrElse Str(b, "operatorid") = opid)).ToList()
    End Function

    ''' <summary>The non-cancelled bet lines matching the usual report filters (empty filter = all).</summary>
    Private Function BetsIn(opid As String, gameid As String, from As String, [to] As String, draws As String) As List(Of JObject)
        Return Rows("bets").Where(Function(b) Not Flag(b, "cancelled") AndAlso (opid = "" OrElse Str(b, "operatorid") = opid) AndAlso
                                      (gameid = "" OrElse Str(b, "gameid") = gameid) AndAlso InRange(Str(b, "datedraw"), from, [to]) AndAlso
                                      DrawOk(draws, Str(b, "draw"))).
                            OrderBy(Function(b) Str(b, "datedraw")).ThenBy(Function(b) Str(b, "draw")).ThenBy(Function(b) CInt(Str(b, "id"))).ToList()
    End Function

    ''' <summary>One bet line with its agent, operator and area names; wins under both names the client uses.</summary>
    Private Function BetRow(b As JObject) As JObject
        Dim a As JObject = Find("agents", "accountid", Str(b, "userid"))
        Return Obj("id", Str(b, "id"), "operator", Str(Find("operators", "companyid", Str(b, "operatorid")), "companyname"), "gameid", Str(b, "gameid"),
                 "gamename", Str(Find("games", "gameid", Str(b, "gameid")), "gamename"), "datedraw", Str(b, "datedraw"), "draw", Str(b, "draw"),
                 "userid", Str(b, "userid"), "fullname", Str(a, "fullname"), "transactionno", Str(b, "transactionno"), "combination", Str(b, "combination"),
                 "straight", Dbl(b, "straight"), "rumble", Dbl(b, "rumble"), "totalbet", Math.Round(Dbl(b, "straight") + Dbl(b, "rumble"), 2),
                 "winstraight", Dbl(b, "winstraight"), "winrumble", Dbl(b, "winrumble"), "straightwin", Dbl(b, "winstraight"), "rumblewin", Dbl(b, "winrumble"),
                 "totalwin", Math.Round(Dbl(b, "winstraight") + Dbl(b, "winrumble"), 2), "gencoorname", If(a Is Nothing, "", GencoorName(a)),
                 "coordinatorname", If(a Is Nothing, "", CoordinatorName(a)), "municipal", Str(Find("municipals", "muncode", Str(a, "muncode")), "municipal"),
                 "barangay", Str(Find("barangays", "brgycode", Str(a, "brgycode")), "barangay"), "date_posted", Str(b, "date_posted"))
    End Function

    Private Function ResultRow(res As JObject) As JObject
        Dim t As Tot = Sum(Live(Str(res, "gameid"), Str(res, "datedraw"), Str(res, "draw"), ""))
        Return Obj("id", Str(res, "id"), "status", Str(res, "status"), "gameid", Str(res, "gameid"), "gamename", Str(Find("games", "gameid", Str(res, "gameid")), "gamename"),
                 "datedraw", Str(res, "datedraw"), "draw", Str(res, "draw"), "result", Str(res, "result"), "totalstraight", t.St, "totalrumble", t.Ru,
                 "totalbet", t.Bet, "countwinstraight", t.CSt, "countwintarget", t.CSt, "winstraight", t.WSt, "wintarget", t.WSt,
                 "countwinrumble", t.CRu, "winrumble", t.WRu, "totalwin", t.Win, "profit", Math.Round(t.Bet - t.Win, 2))
    End Function

    Private Function PendingRows() As JArray
        Return ToArr(Rows("results").Where(Function(r) Str(r, "status") = "PENDING").OrderBy(Function(r) CInt(Str(r, "id"))).Select(
            Function(r)
                Dim t As Tot = Sum(Live(Str(r, "gameid"), Str(r, "datedraw"), Str(r, "draw"), ""))
                Return Obj("id", Str(r, "id"), "status", Str(r, "status"), "gameid", Str(r, "gameid"), "gamename", Str(Find("games", "gameid", Str(r, "gameid")), "gamename"),
                         "datedraw", Str(r, "datedraw"), "draw", Str(r, "draw"), "result", Str(r, "result"), "totaltarget", t.St, "totalrumble", t.Ru, "totalbet", t.Bet)
            End Function))
    End Function

    ''' <summary>
    ''' Settles a draw against its result: a straight bet wins when the numbers match in order
    ''' (straight x winamount); a rumble bet wins when they match in any order (rumble x winamount
    ''' divided by the number of distinct orders of the result). Returns the winning lines.
    ''' </summary>
    Private Function Settle(res As JObject) As List(Of JObject)
        Dim prize As Double = Dbl(Find("games", "gameid", Str(res, "gameid")), "winamount")
        Dim r As Integer() = Digits(Str(res, "result")), sorted As Integer() = r.OrderBy(Function(x) x).ToArray()
        Dim orders As Double = Fact(r.Length)
        For Each grp In r.GroupBy(Function(x) x)
            orders /= Fact(grp.Count())
        Next
        Dim wins As New List(Of JObject)
        For Each b As JObject In Live(Str(res, "gameid"), Str(res, "datedraw"), Str(res, "draw"), "")
            Dim c As Integer() = Digits(Str(b, "combination"))
            b("winstraight") = If(c.SequenceEqual(r), Math.Round(Dbl(b, "straight") * prize, 2), 0.0)
            b("winrumble") = If(c.OrderBy(Function(x) x).SequenceEqual(sorted), Math.Round(Dbl(b, "rumble") * prize / orders, 2), 0.0)
            If Dbl(b, "winstraight") + Dbl(b, "winrumble") > 0 Then wins.Add(b)
        Next
        Return wins
    End Function

    Private Shared Function Fact(n As Integer) As Double
        Return If(n <= 1, 1.0, n * Fact(n - 1))
    End Function

    ''' <summary>Clears the wins of a draw (all its lines, cancelled or not).</summary>
    Private Sub Unsettle(gameid As String, datedraw As String, draw As String)
        For Each b As JObject In Rows("bets").Where(Function(x) Str(x, "gameid") = gameid AndAlso Str(x, "datedraw") = datedraw AndAlso Str(x, "draw") = draw)
            b("winstraight") = 0.0
            b("winrumble") = 0.0
        Next
    End Sub
End Class
