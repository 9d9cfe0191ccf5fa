' Stand-in for the dashboard's JSP server: one method per action, named as the action (the decrypted x).
' Each takes the posted form and answers from, or changes, the stored state.
Partial Public Class JspServer

    ' ================================================================ xLogin.jsp

    ''' <summary>The licence check stays in force: always BLOCKED, whatever is sent.</summary>
    Private Function check_license(f As NameValueCollection) As JObject
        Return Obj("status", "BLOCKED", "message", "This dashboard is not licensed for use. Please contact your system provider.", "errorcode", "")
    End Function

    Private Function add_root_account(f As NameValueCollection) As JObject
        If Rows("admins").Any(Function(x) Str(x, "username") = "root") Then Return Fail("The root account already exists.", "exists")
        If Arg(f, "fullname").Trim() = "" Then Return Fail("Please enter the full name.", "input")
        If Arg(f, "password").Length < 6 OrElse Arg(f, "password").Contains(" ") Then Return Fail("The password must have at least 6 characters and no spaces.", "input")
        Dim a As JObject = Obj("id", NextId("", "id", "admins"), "username", "root", "password", Arg(f, "password"), "fullname", Arg(f, "fullname").Trim(),
                             "mobilenumber", Arg(f, "mobilenumber"), "emailaddress", Arg(f, "emailaddress"), "superadmin", True, "blocked", False,
                             "reason", "", "datereg", Stamp(), "datelog", "", "sessionid", "")
        For Each k As String In Allows
            a(k) = True
        Next
        Arr("admins").Add(a)
        cur = a
        Log("add_root_account", "Root account created for " & Str(a, "fullname"))
        Return Ok("Root account created. Please log in with username root.")
    End Function

    Private Function login_admin(f As NameValueCollection) As JObject
        Dim a As JObject = Find("admins", "username", Arg(f, "username").Trim())
        If a Is Nothing OrElse Str(a, "password") <> Arg(f, "password") Then Return Fail("Invalid username or password.", "login")
        If Flag(a, "blocked") Then Return Fail("Your account has been blocked. " & Str(a, "reason"), "blocked")
        a("sessionid") = Guid.NewGuid().ToString("N")
        a("datelog") = Stamp()
        cur = a
        Log("login_admin", "Logged in")
        Return Ok("Welcome " & Str(a, "fullname"), "profile", New JArray(ProfileRow(a)), "settings", SettingsRows(),
                  "operators", OperatorRows(), "for_approval_agent", ApprovalRows())
    End Function

    ' ================================================================ xAdmin.jsp

    Private Function load_admin(f As NameValueCollection) As JObject
        Return Ok("", "admin", AdminRows())
    End Function

    Private Function UsernameTaken(list As String, idKey As String, username As String, id As String) As Boolean
        Return Rows(list).Any(Function(x) Str(x, "username").Equals(username, StringComparison.OrdinalIgnoreCase) AndAlso Str(x, idKey) <> id)
    End Function

    Private Function set_admin_info(f As NameValueCollection) As JObject
        Dim edit As Boolean = Bool(Arg(f, "edit")), id As String = Arg(f, "id"), user As String = Arg(f, "username").Trim()
        If Arg(f, "fullname").Trim() = "" OrElse user.Length < 4 Then Return Fail("Please enter the full name and a username of at least 4 characters.", "input")
        If UsernameTaken("admins", "id", user, If(edit, id, "")) Then Return Fail("Username " & user & " is already taken.", "exists")
        Dim a As JObject
        If edit Then
            a = Find("admins", "id", id)
            If a Is Nothing Then Return Fail("Account not found.", "notfound")
        Else
            If Arg(f, "password").Length < 6 Then Return Fail("The password must have at least 6 characters.", "input")
            a = Obj("id", NextId("", "id", "admins"), "blocked", False, "reason", "", "datereg", Stamp(), "datelog", "", "sessionid", "")
            Arr("admins").Add(a)
        End If
        a("fullname") = Arg(f, "fullname").Trim()
        a("mobilenumber") = Arg(f, "mobile")
        a("emailaddress") = Arg(f, "email")
        a("username") = user
        If Arg(f, "password") <> "" Then a("password") = Arg(f, "password")
        For Each k As String In {"superadmin", "allow_add", "allow_edit", "allow_delete"}
            a(k) = Bool(Arg(f, k))
        Next
        For Each pair As String In Arg(f, "allow_menu_access").Split(","c)
            Dim kv As String() = pair.Split("="c)
            If kv.Length = 2 AndAlso Allows.Contains(kv(0).Trim()) Then a(kv(0).Trim()) = Bool(kv(1))
        Next
        For Each k As String In Allows
            If a(k) Is Nothing Then a(k) = False
        Next
        Log("set_admin_info", If(edit, "Updated", "Added") & " admin " & user)
        Return Ok(If(edit, "Account updated.", "Account added."), "admin", AdminRows())
    End Function

    Private Function block_admin(f As NameValueCollection) As JObject
        Dim a As JObject = Find("admins", "id", Arg(f, "id"))
        If a Is Nothing Then Return Fail("Account not found.", "notfound")
        a("blocked") = True
        a("reason") = Arg(f, "reason")
        a("sessionid") = ""
        Log("block_admin", "Blocked admin " & Str(a, "username") & ": " & Arg(f, "reason"))
        Return Ok(Str(a, "fullname") & " has been blocked.", "admin", AdminRows())
    End Function

    Private Function unblock_admin(f As NameValueCollection) As JObject
        Dim a As JObject = Find("admins", "id", Arg(f, "id"))
        If a Is Nothing Then Return Fail("Account not found.", "notfound")
        a("blocked") = False
        a("reason") = ""
        Log("unblock_admin", "Unblocked admin " & Str(a, "username"))
        Return Ok(Str(a, "fullname") & " has been unblocked.", "admin", AdminRows())
    End Function

    Private Function delete_admin(f As NameValueCollection) As JObject
        Dim a As JObject = Find("admins", "id", Arg(f, "id"))
        If a Is Nothing Then Return Fail("Account not found.", "notfound")
        a.Remove()
        Log("delete_admin", "Deleted admin " & Str(a, "username"))
        Return Ok("Account deleted.", "admin", AdminRows())
    End Function

    Private Function update_profile_info(f As NameValueCollection) As JObject
        Dim user As String = Arg(f, "username").Trim()
        If Arg(f, "fullname").Trim() = "" OrElse user = "" Then Return Fail("Please enter the full name and username.", "input")
        If UsernameTaken("admins", "id", user, Str(cur, "id")) Then Return Fail("Username " & user & " is already taken.", "exists")
        cur("fullname") = Arg(f, "fullname").Trim()
        cur("mobilenumber") = Arg(f, "mobile")
        cur("emailaddress") = Arg(f, "email")
        cur("username") = user
        Log("update_profile_info", "Updated own profile")
        Return Ok("Profile updated.", "profile", New JArray(ProfileRow(cur)))
    End Function

    Private Function update_profile_password(f As NameValueCollection) As JObject
        If Str(cur, "password") <> Arg(f, "old_password") Then Return Fail("The old password is not correct.", "password")
        If Arg(f, "new_password").Length < 6 Then Return Fail("The new password must have at least 6 characters.", "input")
        cur("password") = Arg(f, "new_password")
        Log("update_profile_password", "Changed own password")
        Return Ok("Password changed.")
    End Function

    Private Function load_app_admin(f As NameValueCollection) As JObject
        Return Ok("", "app_admin", AppAdminRows())
    End Function

    Private Function AccountUsernameTaken(user As String, id As String) As Boolean
        Return UsernameTaken("agents", "accountid", user, id) OrElse UsernameTaken("app_admins", "accountid", user, id)
    End Function

    Private Function set_app_admin_info(f As NameValueCollection) As JObject
        Dim edit As Boolean = Arg(f, "mode") = "edit", user As String = Arg(f, "username").Trim()
        If Arg(f, "fullname").Trim() = "" OrElse user.Length < 3 OrElse user.Contains(" ") Then Return Fail("Please enter the full name and a username of at least 3 characters without spaces.", "input")
        If AccountUsernameTaken(user, If(edit, Arg(f, "accountid"), "")) Then Return Fail("Username " & user & " is already taken.", "exists")
        Dim a As JObject
        If edit Then
            a = Find("app_admins", "accountid", Arg(f, "accountid"))
            If a Is Nothing Then Return Fail("Account not found.", "notfound")
        Else
            If Arg(f, "password").Length < 6 Then Return Fail("The password must have at least 6 characters.", "input")
            a = Obj("accountid", NextId("", "accountid", "agents", "app_admins"), "status", "Active", "datereg", Stamp())
            Arr("app_admins").Add(a)
        End If
        a("fullname") = Arg(f, "fullname").Trim()
        a("mobilenumber") = Arg(f, "mobile")
        a("username") = user
        If Arg(f, "password") <> "" Then a("password") = Arg(f, "password")
        Log("set_app_admin_info", If(edit, "Updated", "Added") & " app admin " & user)
        Return Ok(If(edit, "App admin updated.", "App admin added."), "app_admin", AppAdminRows())
    End Function

    Private Function delete_app_admin(f As NameValueCollection) As JObject
        Dim a As JObject = Find("app_admins", "accountid", Arg(f, "accountid"))
        If a Is Nothing Then Return Fail("Account not found.", "notfound")
        a.Remove()
        Log("delete_app_admin", "Deleted app admin " & Str(a, "username"))
        Return Ok("App admin deleted.", "app_admin", AppAdminRows())
    End Function

    ' ================================================================ xOperators.jsp

    Private Function load_operator(f As NameValueCollection) As JObject
        Return Ok("", "operators", OperatorRows(), "select_operator", SelectOperatorRows())
    End Function

    Private Function select_operator(f As NameValueCollection) As JObject
        Return Ok("", "select_operator", SelectOperatorRows())
    End Function

    Private Function set_operator_info(f As NameValueCollection) As JObject
        Dim edit As Boolean = Arg(f, "mode") = "edit", name As String = Arg(f, "companyname").Trim()
        If name = "" OrElse Arg(f, "shortname").Trim() = "" Then Return Fail("Please enter the company name and short name.", "input")
        If Rows("operators").Any(Function(x) Str(x, "companyname").Equals(name, StringComparison.OrdinalIgnoreCase) AndAlso (Not edit OrElse Str(x, "companyid") <> Arg(f, "companyid"))) Then
            Return Fail("Operator " & name & " already exists.", "exists")
        End If
        Dim o As JObject
        If edit Then
            o = Find("operators", "companyid", Arg(f, "companyid"))
            If o Is Nothing Then Return Fail("Operator not found.", "notfound")
        Else
            o = Obj("companyid", NextId("OP", "companyid", "operators"), "blocked", False, "reason", "")
            Arr("operators").Add(o)
        End If
        o("companyname") = name
        o("shortname") = Arg(f, "shortname").Trim()
        For Each k As String In {"minbet", "maxbet", "straightlimit", "rumblelimit"}
            o(k) = Num(Arg(f, k))
        Next
        o("active") = Bool(Arg(f, "active"))
        o("spillover") = Bool(Arg(f, "spillover"))
        Log("set_operator_info", If(edit, "Updated", "Added") & " operator " & name)
        Return Ok(If(edit, "Operator updated.", "Operator added."), "operators", OperatorRows())
    End Function

    Private Function block_operator(f As NameValueCollection) As JObject
        Dim o As JObject = Find("operators", "companyid", Arg(f, "companyid"))
        If o Is Nothing Then Return Fail("Operator not found.", "notfound")
        o("blocked") = True
        o("reason") = Arg(f, "reason")
        Log("block_operator", "Blocked operator " & Str(o, "companyname") & ": " & Arg(f, "reason"))
        Return Ok(Str(o, "companyname") & " has been blocked.", "operators", OperatorRows())
    End Function

    Private Function unblock_operator(f As NameValueCollection) As JObject
        Dim o As JObject = Find("operators", "companyid", Arg(f, "companyid"))
        If o Is Nothing Then Return Fail("Operator not found.", "notfound")
        o("blocked") = False
        o("reason") = ""
        Log("unblock_operator", "Unblocked operator " & Str(o, "companyname"))
        Return Ok(Str(o, "companyname") & " has been unblocked.", "operators", OperatorRows())
    End Function

    ' ================================================================ xAgents.jsp

    Private Function load_agents(f As NameValueCollection) As JObject
        Return Ok("", "agents", AgentRows(), "select_agent", SelectAgentRows(), "for_approval_agent", ApprovalRows())
    End Function

    Private Function load_for_approval_agent(f As NameValueCollection) As JObject
        Return Ok("", "for_approval_agent", ApprovalRows())
    End Function

    Private Function select_agent(f As NameValueCollection) As JObject
        Return Ok("", "select_agent", SelectAgentRows())
    End Function

    Private Function agent_approval(f As NameValueCollection) As JObject
        Dim a As JObject = Find("agents", "accountid", Arg(f, "accountid"))
        If a Is Nothing OrElse Str(a, "status") <> "For Approval" Then Return Fail("Registration not found.", "notfound")
        Dim yes As Boolean = Bool(Arg(f, "approved"))
        If yes Then
            a("status") = "Active"
            a("date_registered") = Today.ToString("yyyy-MM-dd", Inv)
        Else
            a.Remove()
        End If
        Log("agent_approval", If(yes, "Approved", "Declined") & " agent " & Str(a, "username"))
        Return Ok(Str(a, "fullname") & If(yes, " has been approved.", " has been declined."), "for_approval_agent", ApprovalRows())
    End Function

    ''' <summary>
    ''' Saves an agent. Gen coors are their own gencoorid; a coordinator's gencoorid is its gen coor
    ''' upline; a teller's coordinatorid is its coordinator and its gencoorid that coordinator's gen coor.
    ''' </summary>
    Private Function set_agent_info(f As NameValueCollection) As JObject
        Dim edit As Boolean = Arg(f, "mode") = "edit", user As String = Arg(f, "username").Trim(), t As String = Arg(f, "accounttype").ToLowerInvariant()
        If t <> "coordinator" AndAlso t <> "teller" Then t = "gencoor"
        If Arg(f, "fullname").Trim() = "" OrElse user.Length < 3 OrElse user.Contains(" ") Then Return Fail("Please enter the full name and a username of at least 3 characters without spaces.", "input")
        If AccountUsernameTaken(user, If(edit, Arg(f, "accountid"), "")) Then Return Fail("Username " & user & " is already taken.", "exists")
        If Find("operators", "companyid", Arg(f, "operatorid")) Is Nothing Then Return Fail("Please select an operator.", "input")
        Dim up As JObject = Nothing
        If t = "coordinator" Then
            up = If(Find("agents", "accountid", Arg(f, "coordinatorid")), Find("agents", "accountid", Arg(f, "gencoorid")))
            If Str(up, "accounttype") <> "gencoor" Then Return Fail("Please select the gen coor of this coordinator.", "input")
        ElseIf t = "teller" Then
            up = Find("agents", "accountid", Arg(f, "coordinatorid"))
            If Str(up, "accounttype") <> "coordinator" Then Return Fail("Please select the coordinator of this teller.", "input")
        End If
        Dim a As JObject
        If edit Then
            a = Find("agents", "accountid", Arg(f, "accountid"))
            If a Is Nothing Then Return Fail("Account not found.", "notfound")
        Else
            If Arg(f, "password").Length < 6 Then Return Fail("The password must have at least 6 characters.", "input")
            a = Obj("accountid", NextId("", "accountid", "agents", "app_admins"), "status", "Active", "blocked", False, "reason", "",
                  "date_registered", Today.ToString("yyyy-MM-dd", Inv), "date_login", "", "time_login", "")
            Arr("agents").Add(a)
        End If
        a("fullname") = Arg(f, "fullname").Trim()
        a("mobilenumber") = Arg(f, "mobile")
        a("accounttype") = t
        a("gencoorid") = If(t = "gencoor", Str(a, "accountid"), If(t = "coordinator", Str(up, "accountid"), Str(up, "gencoorid")))
        a("coordinatorid") = If(t = "teller", Str(up, "accountid"), "")
        a("commission") = Num(Arg(f, "commission"))
        a("winning3D") = Num(Arg(f, "winning3D"))
        For Each k As String In {"operatorid", "muncode", "brgycode", "booth_code", "agent_code"}
            a(k) = Arg(f, k)
        Next
        a("username") = user
        If Arg(f, "password") <> "" Then a("password") = Arg(f, "password")
        Log("set_agent_info", If(edit, "Updated", "Added") & " agent " & user)
        Return Ok(If(edit, "Agent updated.", "Agent added."), "agents", New JArray(AgentRow(a, True)), "select_agent", SelectAgentRows())
    End Function

    Private Function SetAgentBlock(f As NameValueCollection, block As Boolean) As JObject
        Dim a As JObject = Find("agents", "accountid", Arg(f, "accountid"))
        If a Is Nothing Then Return Fail("Account not found.", "notfound")
        a("blocked") = block
        a("status") = If(block, "Blocked", "Active")
        a("reason") = If(block, Arg(f, "reason"), "")
        Log(If(block, "block_agent", "unblock_agent"), If(block, "Blocked", "Unblocked") & " agent " & Str(a, "username") & If(block, ": " & Arg(f, "reason"), ""))
        Return Ok(Str(a, "fullname") & If(block, " has been blocked.", " has been unblocked."), "agents", New JArray(AgentRow(a, True)))
    End Function

    Private Function block_agent(f As NameValueCollection) As JObject
        Return SetAgentBlock(f, True)
    End Function

    Private Function unblock_agent(f As NameValueCollection) As JObject
        Return SetAgentBlock(f, False)
    End Function

    Private Function delete_agent(f As NameValueCollection) As JObject
        Dim a As JObject = Find("agents", "accountid", Arg(f, "accountid"))
        If a Is Nothing Then Return Fail("Account not found.", "notfound")
        Dim id As String = Str(a, "accountid")
        If Rows("agents").Any(Function(x) Str(x, "accountid") <> id AndAlso (Str(x, "gencoorid") = id OrElse Str(x, "coordinatorid") = id)) Then
            Return Fail(Str(a, "fullname") & " still has downline accounts.", "downline")
        End If
        a.Remove()
        Log("delete_agent", "Deleted agent " & Str(a, "username"))
        Return Ok(Str(a, "fullname") & " has been deleted.")
    End Function

    Private Function reset_agent_password(f As NameValueCollection) As JObject
        Dim a As JObject = If(Find("agents", "accountid", Arg(f, "accountid")), Find("app_admins", "accountid", Arg(f, "accountid")))
        If a Is Nothing Then Return Fail("Account not found.", "notfound")
        If Arg(f, "password").Length < 6 Then Return Fail("The password must have at least 6 characters.", "input")
        a("password") = Arg(f, "password")
        Log("reset_agent_password", "Reset the password of " & Str(a, "username"))
        Return Ok("Password of " & Str(a, "fullname") & " has been changed.")
    End Function

    Private Function change_operator(f As NameValueCollection) As JObject
        Dim o As JObject = Find("operators", "companyid", Arg(f, "operatorid"))
        If o Is Nothing Then Return Fail("Operator not found.", "notfound")
        Dim n As Integer = 0
        For Each id As String In Arg(f, "selectedAccount").Split(";"c)
            Dim a As JObject = Find("agents", "accountid", id.Trim())
            If a IsNot Nothing Then a("operatorid") = Str(o, "companyid") : n += 1
        Next
        Log("change_operator", n & " agent(s) moved to " & Str(o, "companyname"))
        Return Ok(n & " account(s) moved to " & Str(o, "companyname") & ".", "agents", AgentRows())
    End Function

    ' ================================================================ xArea.jsp

    Private Function load_municipal(f As NameValueCollection) As JObject
        Return Ok("", "municipal", MunicipalRows())
    End Function

    Private Function set_municipal(f As NameValueCollection) As JObject
        Dim edit As Boolean = Arg(f, "mode") = "edit", name As String = Arg(f, "municipal").Trim()
        If name = "" Then Return Fail("Please enter the municipal name.", "input")
        If Rows("municipals").Any(Function(x) Str(x, "municipal").Equals(name, StringComparison.OrdinalIgnoreCase) AndAlso (Not edit OrElse Str(x, "muncode") <> Arg(f, "muncode"))) Then
            Return Fail(name & " already exists.", "exists")
        End If
        Dim m As JObject
        If edit Then
            m = Find("municipals", "muncode", Arg(f, "muncode"))
            If m Is Nothing Then Return Fail("Municipal not found.", "notfound")
        Else
            m = Obj("muncode", NextId("M", "muncode", "municipals"))
            Arr("municipals").Add(m)
        End If
        m("municipal") = name
        Log("set_municipal", If(edit, "Updated", "Added") & " municipal " & name)
        Return Ok(If(edit, "Municipal updated.", "Municipal added."), "municipal", MunicipalRows())
    End Function

    Private Function delete_municipal(f As NameValueCollection) As JObject
        Dim m As JObject = Find("municipals", "muncode", Arg(f, "muncode"))
        If m Is Nothing Then Return Fail("Municipal not found.", "notfound")
        If Rows("barangays").Any(Function(x) Str(x, "muncode") = Str(m, "muncode")) OrElse Rows("agents").Any(Function(x) Str(x, "muncode") = Str(m, "muncode")) Then
            Return Fail(Str(m, "municipal") & " still has barangays or agents.", "inuse")
        End If
        m.Remove()
        Log("delete_municipal", "Deleted municipal " & Str(m, "municipal"))
        Return Ok(Str(m, "municipal") & " has been deleted.", "municipal", MunicipalRows())
    End Function

    Private Function load_barangay(f As NameValueCollection) As JObject
        Return Ok("", "barangay", BarangayRows())
    End Function

    Private Function set_barangay(f As NameValueCollection) As JObject
        Dim edit As Boolean = Arg(f, "mode") = "edit", name As String = Arg(f, "barangay").Trim(), mun As String = Arg(f, "muncode")
        If name = "" Then Return Fail("Please enter the barangay name.", "input")
        If Find("municipals", "muncode", mun) Is Nothing Then Return Fail("Please select the municipal.", "input")
        If Rows("barangays").Any(Function(x) Str(x, "muncode") = mun AndAlso Str(x, "barangay").Equals(name, StringComparison.OrdinalIgnoreCase) AndAlso
                                     (Not edit OrElse Str(x, "brgycode") <> Arg(f, "brgycode"))) Then
            Return Fail(name & " already exists in this municipal.", "exists")
        End If
        Dim x0 As JObject
        If edit Then
            x0 = Find("barangays", "brgycode", Arg(f, "brgycode"))
            If x0 Is Nothing Then Return Fail("Barangay not found.", "notfound")
        Else
            x0 = Obj("brgycode", NextId("B", "brgycode", "barangays"))
            Arr("barangays").Add(x0)
        End If
        x0("barangay") = name
        x0("muncode") = mun
        Log("set_barangay", If(edit, "Updated", "Added") & " barangay " & name)
        Return Ok(If(edit, "Barangay updated.", "Barangay added."), "barangay", BarangayRows())
    End Function

    Private Function delete_barangay(f As NameValueCollection) As JObject
        Dim x0 As JObject = Find("barangays", "brgycode", Arg(f, "brgycode"))
        If x0 Is Nothing Then Return Fail("Barangay not found.", "notfound")
        If Rows("agents").Any(Function(a) Str(a, "brgycode") = Str(x0, "brgycode")) Then Return Fail(Str(x0, "barangay") & " still has agents.", "inuse")
        x0.Remove()
        Log("delete_barangay", "Deleted barangay " & Str(x0, "barangay"))
        Return Ok(Str(x0, "barangay") & " has been deleted.", "barangay", BarangayRows())
    End Function

    ' ================================================================ xGame.jsp

    Private Function game_list(f As NameValueCollection) As JObject
        Return Ok("", "game_list", GameRows())
    End Function

    ''' <summary>Stores a Base64 PNG under its name (or gameid_kind.png); "" clears the image.</summary>
    Private Function SaveImage(gameid As String, kind As String, name As String, data As String) As String
        If data = "" Then Return ""
        name = Regex.Replace(If(name = "", gameid & "_" & kind & ".png", name), "[^A-Za-z0-9._-]", "_")
        images(name) = Convert.FromBase64String(data)
        Return name
    End Function

    Private Function set_game_info(f As NameValueCollection) As JObject
        Dim edit As Boolean = Arg(f, "mode") = "edit", id As String = Arg(f, "gameid").Trim()
        If id = "" OrElse Arg(f, "gamename").Trim() = "" Then Return Fail("Please enter the game id and name.", "input")
        Dim g As JObject = Find("games", "gameid", id)
        If edit AndAlso g Is Nothing Then Return Fail("Game not found.", "notfound")
        If Not edit AndAlso g IsNot Nothing Then Return Fail("Game id " & id & " already exists.", "exists")
        Dim dg As Integer = CInt(Val(Arg(f, "digit"))), lo As Integer = CInt(Val(Arg(f, "mindigit"))), hi As Integer = CInt(Val(Arg(f, "maxdigit")))
        If dg < 2 OrElse lo > hi Then Return Fail("Please check the digit, min digit and max digit.", "input")
        If g Is Nothing Then
            g = Obj("gameid", id, "datedraw", "", "drawsched", "", "videoid", "", "video_title", "", "video_image_url", "")
            Arr("games").Add(g)
        End If
        g("gamename") = Arg(f, "gamename").Trim()
        g("digit") = dg : g("mindigit") = lo : g("maxdigit") = hi
        g("winamount") = Num(Arg(f, "winamount"))
        g("disablebet") = Bool(Arg(f, "disablebet"))
        g("icon_name") = SaveImage(id, "icon", Arg(f, "icon_name"), Arg(f, "imgicon"))
        g("banner_name") = SaveImage(id, "banner", Arg(f, "banner_name"), Arg(f, "imgbanner"))
        Log("set_game_info", If(edit, "Updated", "Added") & " game " & id)
        Return Ok(If(edit, "Game updated.", "Game added."), "game_list", GameRows(), "game_schedule", ScheduleRows(""))
    End Function

    Private Function set_current_draw(f As NameValueCollection) As JObject
        Dim g As JObject = Find("games", "gameid", Arg(f, "gameid"))
        If g Is Nothing Then Return Fail("Game not found.", "notfound")
        If Not IsDate(Arg(f, "datedraw")) Then Return Fail("Please select the draw date.", "input")
        If Not Rows("schedules").Any(Function(x) Str(x, "gameid") = Str(g, "gameid") AndAlso Str(x, "drawname") = Arg(f, "drawsched")) Then
            Return Fail("Please select a draw schedule of this game.", "input")
        End If
        g("datedraw") = Arg(f, "datedraw")
        g("drawsched") = Arg(f, "drawsched")
        g("disablebet") = Bool(Arg(f, "disablebet"))
        Log("set_current_draw", Str(g, "gameid") & " current draw " & Arg(f, "datedraw") & " " & Arg(f, "drawsched"))
        Return Ok("Current draw of " & Str(g, "gamename") & " set to " & Arg(f, "datedraw") & " " & Arg(f, "drawsched") & ".", "game_list", GameRows())
    End Function

    Private Function set_video_live_draw(f As NameValueCollection) As JObject
        Dim g As JObject = Find("games", "gameid", Arg(f, "gameid"))
        If g Is Nothing Then Return Fail("Game not found.", "notfound")
        For Each k As String In {"videoid", "video_title", "video_image_url"}
            g(k) = Arg(f, k)
        Next
        Log("set_video_live_draw", Str(g, "gameid") & " live video " & Arg(f, "videoid"))
        Return Ok("Live draw video posted.", "game_list", GameRows())
    End Function

    Private Function delete_game(f As NameValueCollection) As JObject
        Dim g As JObject = Find("games", "gameid", Arg(f, "gameid"))
        If g Is Nothing Then Return Fail("Game not found.", "notfound")
        Dim id As String = Str(g, "gameid")
        For Each k As String In {"schedules", "limits", "soldouts"}
            For Each x As JObject In Rows(k).Where(Function(r) Str(r, "gameid") = id)
                x.Remove()
            Next
        Next
        g.Remove()
        Log("delete_game", "Deleted game " & id)
        Return Ok(Str(g, "gamename") & " has been deleted.", "game_list", GameRows())
    End Function

    Private Function load_schedule(f As NameValueCollection) As JObject
        Return Ok("", "game_schedule", ScheduleRows(Arg(f, "gameid")))
    End Function

    Private Function save_game_schedule(f As NameValueCollection) As JObject
        Dim id As String = Arg(f, "gameid")
        If Find("games", "gameid", id) Is Nothing Then Return Fail("Game not found.", "notfound")
        Dim rowsIn As New List(Of JObject)
        For Each ln As String In Arg(f, "data").Split(";"c)
            If ln.Trim() = "" Then Continue For
            Dim c As String() = ln.Split(","c).Select(Function(x) x.Trim()).ToArray()
            If c.Length < 4 OrElse c(1) = "" OrElse Not Regex.IsMatch(c(2), "^\d\d:\d\d:\d\d$") OrElse Not Regex.IsMatch(c(3), "^\d\d:\d\d:\d\d$") Then
                Return Fail("Invalid schedule row: " & ln, "input")
            End If
            If rowsIn.Any(Function(r) Str(r, "drawname") = c(1)) Then Return Fail("Draw " & c(1) & " is listed twice.", "input")
            rowsIn.Add(Obj("gameid", id, "sequence", c(0), "drawname", c(1), "cutoffbegin", c(2), "cutoffend", c(3)))
        Next
        For Each x As JObject In Rows("schedules").Where(Function(r) Str(r, "gameid") = id)
            x.Remove()
        Next
        For Each r As JObject In rowsIn
            Arr("schedules").Add(r)
        Next
        Log("save_game_schedule", id & ": " & rowsIn.Count & " draw(s)")
        Return Ok("Draw schedule saved.", "game_schedule", ScheduleRows(id))
    End Function

    Private Function load_game_limit(f As NameValueCollection) As JObject
        Return Ok("", "game_limit", LimitRows(Arg(f, "operatorid"), Arg(f, "gameid")))
    End Function

    ''' <summary>Replaces the rows of one operator and game in a list with the rows of data (split on ";").</summary>
    Private Function ReplaceRows(list As String, f As NameValueCollection, make As Func(Of String(), JObject)) As String
        Dim op As String = Arg(f, "operatorid"), g As String = Arg(f, "gameid")
        If Find("operators", "companyid", op) Is Nothing OrElse Find("games", "gameid", g) Is Nothing Then Return "Operator or game not found."
        Dim made As New List(Of JObject)
        For Each ln As String In Arg(f, "data").Split(";"c)
            If ln.Trim() = "" Then Continue For
            Dim r As JObject = make(ln.Split(","c).Select(Function(x) x.Trim()).ToArray())
            If r Is Nothing OrElse Str(r, "combination") = "" Then Return "Invalid row: " & ln
            r("operatorid") = op : r("gameid") = g
            made.Add(r)
        Next
        For Each x As JObject In Rows(list).Where(Function(r) Str(r, "operatorid") = op AndAlso Str(r, "gameid") = g)
            x.Remove()
        Next
        For Each r As JObject In made
            Arr(list).Add(r)
        Next
        Log("save_" & list, op & " " & g & ": " & made.Count & " row(s)")
        Return ""
    End Function

    Private Function save_game_limit(f As NameValueCollection) As JObject
        Dim e As String = ReplaceRows("limits", f, Function(c) If(c.Length < 3, Nothing, Obj("combination", c(0), "straight", Num(c(1)), "rumble", Num(c(2)))))
        If e <> "" Then Return Fail(e, "input")
        Return Ok("Game limits saved.", "game_limit", LimitRows(Arg(f, "operatorid"), Arg(f, "gameid")))
    End Function

    Private Function load_game_soldout(f As NameValueCollection) As JObject
        Return Ok("", "game_soldout", SoldoutRows(Arg(f, "operatorid"), Arg(f, "gameid")))
    End Function

    Private Function save_game_soldout(f As NameValueCollection) As JObject
        Dim e As String = ReplaceRows("soldouts", f, Function(c) Obj("combination", c(0)))
        If e <> "" Then Return Fail(e, "input")
        Return Ok("Sold-out combinations saved.", "game_soldout", SoldoutRows(Arg(f, "operatorid"), Arg(f, "gameid")))
    End Function

    ' ================================================================ xResult.jsp

    Private Function load_game_result(f As NameValueCollection) As JObject
        Return Ok("", "game_result", ToArr(Rows("results").Where(Function(r) (Arg(f, "gameid") = "" OrElse Str(r, "gameid") = Arg(f, "gameid")) AndAlso InRange(Str(r, "datedraw"), Arg(f, "date_from"), Arg(f, "date_to"))).
                                           OrderByDescending(Function(r) Str(r, "datedraw")).ThenByDescending(Function(r) Str(r, "draw")).Select(Function(r) ResultRow(r))))
    End Function

    Private Function load_pending_result(f As NameValueCollection) As JObject
        Return Ok("", "game_result", PendingRows())
    End Function

    ''' <summary>Posts a PENDING result for the game's current draw (date and draw are not sent).</summary>
    Private Function post_result(f As NameValueCollection) As JObject
        Dim g As JObject = Find("games", "gameid", Arg(f, "gameid"))
        If g Is Nothing Then Return Fail("Game not found.", "notfound")
        If Str(g, "datedraw") = "" OrElse Str(g, "drawsched") = "" Then Return Fail("The game has no current draw.", "input")
        Dim parts As String() = Arg(f, "result").Split("-"c).Select(Function(x) x.Trim()).ToArray()
        Dim want As Integer = CInt(Dbl(g, "digit")), x0 As Integer
        If parts.Length <> want OrElse parts.Any(Function(p) Not Integer.TryParse(p, x0) OrElse x0 < Dbl(g, "mindigit") OrElse x0 > Dbl(g, "maxdigit")) Then
            Return Fail("The result must be " & want & " numbers from " & Str(g, "mindigit") & " to " & Str(g, "maxdigit") & ".", "input")
        End If
        If Rows("results").Any(Function(r) Str(r, "gameid") = Str(g, "gameid") AndAlso Str(r, "datedraw") = Str(g, "datedraw") AndAlso Str(r, "draw") = Str(g, "drawsched")) Then
            Return Fail("A result for " & Str(g, "datedraw") & " " & Str(g, "drawsched") & " has already been posted.", "exists")
        End If
        Dim res As String = String.Join("-", parts.Select(Function(p) CInt(p).ToString(If(Dbl(g, "maxdigit") > 9, "00", "0"), Inv)))
        Arr("results").Add(Obj("id", NextId("", "id", "results"), "gameid", Str(g, "gameid"), "datedraw", Str(g, "datedraw"), "draw", Str(g, "drawsched"),
                             "result", res, "status", "PENDING", "dateposted", Stamp()))
        Log("post_result", Str(g, "gameid") & " " & Str(g, "datedraw") & " " & Str(g, "drawsched") & " result " & res)
        Return Ok("Result " & res & " posted for " & Str(g, "datedraw") & " " & Str(g, "drawsched") & ". It waits for confirmation.")
    End Function

    Private Function confirm_result(f As NameValueCollection) As JObject
        Dim r As JObject = Find("results", "id", Arg(f, "resultid"))
        If r Is Nothing OrElse Str(r, "status") <> "PENDING" Then Return Fail("Pending result not found.", "notfound")
        If Arg(f, "gameid") <> "" AndAlso Arg(f, "gameid") <> Str(r, "gameid") Then Return Fail("The result does not belong to this game.", "input")
        If Arg(f, "result") <> "" AndAlso Not Digits(Arg(f, "result")).SequenceEqual(Digits(Str(r, "result"))) Then Return Fail("The result does not match the posted result.", "input")
        r("status") = "CONFIRMED"
        r("dateconfirmed") = Stamp()
        Dim wins As List(Of JObject) = Settle(r)
        Dim t As Tot = Sum(wins)
        Dim winners = wins.GroupBy(Function(b) Str(b, "userid") & "|" & Str(b, "combination")).Select(
            Function(grp) Obj("userid", Str(grp.First(), "userid"), "fullname", Str(Find("agents", "accountid", Str(grp.First(), "userid")), "fullname"),
                            "combination", Str(grp.First(), "combination"), "cntstraight", grp.Count(Function(b) Dbl(b, "winstraight") > 0),
                            "cntrumble", grp.Count(Function(b) Dbl(b, "winrumble") > 0)))
        Log("confirm_result", Str(r, "gameid") & " " & Str(r, "datedraw") & " " & Str(r, "draw") & " result " & Str(r, "result") & " confirmed")
        Return Ok("Result " & Str(r, "result") & " confirmed. " & winners.Count() & " winner(s).", "countwinstraight", t.CSt, "winstraight", t.WSt,
                  "countwinrumble", t.CRu, "winrumble", t.WRu, "totalwin", t.Win, "winnings", ToArr(winners), "game_result", PendingRows())
    End Function

    Private Function decline_result(f As NameValueCollection) As JObject
        Dim r As JObject = Find("results", "id", Arg(f, "id"))
        If r Is Nothing OrElse Str(r, "status") <> "PENDING" Then Return Fail("Pending result not found.", "notfound")
        r.Remove()
        Log("decline_result", Str(r, "gameid") & " " & Str(r, "datedraw") & " " & Str(r, "draw") & " result " & Str(r, "result") & " declined")
        Return Ok("Result " & Str(r, "result") & " declined.", "game_result", PendingRows())
    End Function

    ' ================================================================ xBets.jsp

    ''' <summary>Draw tab: betting details (lines), ticket list (with status, for cancelling) or live draw (per combination).</summary>
    Private Function load_bets(f As NameValueCollection) As JObject
        Dim kind As String = Arg(f, "report").ToLowerInvariant(), op As String = Arg(f, "operatorid")
        Dim all = Rows("bets").Where(Function(b) Str(b, "gameid") = Arg(f, "gameid") AndAlso Str(b, "datedraw") = Arg(f, "datedraw") AndAlso Str(b, "draw") = Arg(f, "draw") AndAlso
                                         (op = "" OrElse Str(b, "operatorid") = op)).ToList()
        If kind.Contains("live") Then
            Dim opname As String = If(op = "", "ALL OPERATORS", Str(Find("operators", "companyid", op), "companyname"))
            Return Ok("", "game_bets", ToArr(all.Where(Function(b) Not Flag(b, "cancelled")).GroupBy(Function(b) Str(b, "combination")).OrderBy(Function(grp) grp.Key).Select(
                Function(grp)
                    Dim t As Tot = Sum(grp)
                    Return Obj("operator", opname, "gameid", Arg(f, "gameid"), "datedraw", Arg(f, "datedraw"), "draw", Arg(f, "draw"), "combination", grp.Key,
                             "totalstraight", t.St, "totalrumble", t.Ru, "totalamount", t.Bet)
                End Function)))
        ElseIf kind.Contains("cancel") Then
            Return Ok("", "game_bets", ToArr(all.GroupBy(Function(b) Str(b, "transactionno")).Select(
                Function(grp)
                    Dim b0 As JObject = grp.First(), t As Tot = Sum(grp), a As JObject = Find("agents", "accountid", Str(b0, "userid"))
                    Return Obj("transactionno", Str(b0, "transactionno"), "status", If(Flag(b0, "cancelled"), "CANCELLED", "ACTIVE"), "gameid", Str(b0, "gameid"),
                             "datedraw", Str(b0, "datedraw"), "draw", Str(b0, "draw"), "userid", Str(b0, "userid"), "fullname", Str(a, "fullname"),
                             "totalstraight", t.St, "totalrumble", t.Ru, "totalamount", t.Bet,
                             "operator", Str(Find("operators", "companyid", Str(b0, "operatorid")), "companyname"),
                             "gencoorname", If(a Is Nothing, "", GencoorName(a)), "coordinatorname", If(a Is Nothing, "", CoordinatorName(a)), "date_posted", Str(b0, "date_posted"))
                End Function)))
        End If
        Return Ok("", "game_bets", ToArr(all.Where(Function(b) Not Flag(b, "cancelled")).Select(Function(b) BetRow(b))))
    End Function

    Private Function load_bet_history(f As NameValueCollection) As JObject
        Return Ok("", "game_bets", ToArr(Live(Arg(f, "gameid"), Arg(f, "datedraw"), Arg(f, "draw"), "").Select(Function(b) BetRow(b))))
    End Function

    ''' <summary>Bets of an agent and of its downline (a report row may be a gen coor or coordinator).</summary>
    Private Function load_account_bets(f As NameValueCollection) As JObject
        Dim id As String = Arg(f, "accountid")
        Return Ok("", "game_bets", ToArr(BetsIn(Arg(f, "operatorid"), Arg(f, "gameid"), Arg(f, "date_from"), Arg(f, "date_to"), Arg(f, "draw")).Where(
            Function(b)
                Dim a As JObject = Find("agents", "accountid", Str(b, "userid"))
                Return Str(b, "userid") = id OrElse Str(a, "gencoorid") = id OrElse Str(a, "coordinatorid") = id
            End Function).Select(Function(b) BetRow(b))))
    End Function

    Private Function cancel_ticket(f As NameValueCollection) As JObject
        Dim lines = Rows("bets").Where(Function(b) Str(b, "transactionno") = Arg(f, "transactionno") AndAlso (Arg(f, "accountid") = "" OrElse Str(b, "userid") = Arg(f, "accountid"))).ToList()
        If lines.Count = 0 Then Return Fail("Ticket not found.", "notfound")
        If lines.All(Function(b) Flag(b, "cancelled")) Then Return Fail("Ticket " & Arg(f, "transactionno") & " is already cancelled.", "cancelled")
        Dim b0 As JObject = lines(0)
        If Rows("results").Any(Function(r) Str(r, "status") = "CONFIRMED" AndAlso Str(r, "gameid") = Str(b0, "gameid") AndAlso Str(r, "datedraw") = Str(b0, "datedraw") AndAlso Str(r, "draw") = Str(b0, "draw")) Then
            Return Fail("The result of this draw is already confirmed; the ticket cannot be cancelled.", "confirmed")
        End If
        For Each b As JObject In lines
            b("cancelled") = True
        Next
        Log("cancel_ticket", "Cancelled ticket " & Arg(f, "transactionno") & " of " & Str(b0, "userid"))
        Return Ok("Ticket " & Arg(f, "transactionno") & " has been cancelled.")
    End Function

    Private Function transfer_bets(f As NameValueCollection) As JObject
        Dim o As JObject = Find("operators", "companyid", Arg(f, "operatorid"))
        If o Is Nothing Then Return Fail("Operator not found.", "notfound")
        Dim n As Integer = 0
        For Each id As String In Arg(f, "bet_details").Split(";"c)
            Dim b As JObject = Find("bets", "id", id.Trim())
            If b IsNot Nothing Then b("operatorid") = Str(o, "companyid") : n += 1
        Next
        If n = 0 Then Return Fail("No bets selected.", "input")
        Log("transfer_bets", n & " bet line(s) moved to " & Str(o, "companyname"))
        Return Ok(n & " bet(s) transferred to " & Str(o, "companyname") & ".")
    End Function

    ' ================================================================ xReport.jsp

    Private Function report_template(f As NameValueCollection) As JObject
        Return Ok("", "report_template", ToArr(Rows("report_templates").Select(Function(t) Obj("reportid", Str(t, "reportid"), "reportname", Str(t, "reportname")))))
    End Function

    ''' <summary>
    ''' Reports named by the templates: agent_sales_report / gencoor_sales_report (gross, commission share,
    ''' hits and profit per agent or gen coor per draw) and winning_bets_report (each winning line).
    ''' </summary>
    Private Function Report(id As String, f As NameValueCollection) As JObject
        Dim bets As List(Of JObject) = BetsIn(Arg(f, "operatorid"), Arg(f, "gameid"), Arg(f, "date_from"), Arg(f, "date_to"), Arg(f, "draw"))
        Dim list As New JArray, cols As New List(Of String)
        If id = "winning_bets_report" Then
            cols.AddRange({"Account ID:center", "Account Name:left", "Operator:left", "Date Draw:center", "Draw:center", "Transaction No:center",
                           "Combination:center", "Straight:right", "Rumble:right", "Prize:right", "Status:center"})
            For Each b As JObject In bets.Where(Function(x) Dbl(x, "winstraight") + Dbl(x, "winrumble") > 0)
                Dim a As JObject = Find("agents", "accountid", Str(b, "userid"))
                list.Add(Obj("userid", Str(b, "userid"), "Account ID", Str(b, "userid"), "Account Name", Str(a, "fullname"),
                           "Operator", Str(Find("operators", "companyid", Str(b, "operatorid")), "companyname"), "Date Draw", Str(b, "datedraw"), "Draw", Str(b, "draw"),
                           "Transaction No", Str(b, "transactionno"), "Combination", Str(b, "combination"), "Straight", Dbl(b, "straight"), "Rumble", Dbl(b, "rumble"),
                           "Prize", Math.Round(Dbl(b, "winstraight") + Dbl(b, "winrumble"), 2), "Status", If(Flag(b, "claimed"), "Claimed", "Unclaimed")))
            Next
        Else
            Dim byGencoor As Boolean = id = "gencoor_sales_report"
            cols.AddRange({"Account ID:center", "Account Name:left", "Account Type:center", "Operator:left", "Date Draw:center", "Draw:center",
                           "Gross:right", "Commission:right", "Hits:right", "Profit:right", "Status:center"})
            Dim groups = bets.GroupBy(Function(b)
                                          Dim a As JObject = Find("agents", "accountid", Str(b, "userid"))
                                          Dim who As String = If(byGencoor AndAlso a IsNot Nothing, Str(a, "gencoorid"), Str(b, "userid"))
                                          Return who & "|" & Str(b, "operatorid") & "|" & Str(b, "datedraw") & "|" & Str(b, "draw")
                                      End Function)
            For Each grp In groups.OrderBy(Function(x) x.Key.Split("|"c)(2)).ThenBy(Function(x) x.Key.Split("|"c)(3)).ThenBy(Function(x) x.Key)
                Dim k As String() = grp.Key.Split("|"c), a As JObject = Find("agents", "accountid", k(0)), t As Tot = Sum(grp)
                Dim share As Double = Math.Round(t.Bet * Dbl(a, "commission") / 100, 2)
                list.Add(Obj("userid", k(0), "Account ID", k(0), "Account Name", Str(a, "fullname"), "Account Type", TypeLabel(Str(a, "accounttype")),
                           "Operator", Str(Find("operators", "companyid", k(1)), "companyname"), "Date Draw", k(2), "Draw", k(3), "Gross", t.Bet,
                           "Commission", share, "Hits", t.Win, "Profit", Math.Round(t.Bet - share - t.Win, 2),
                           "Status", If(t.Win = 0, "No Hits", If(t.Unclaimed, "Unclaimed", "Claimed"))))
            Next
        End If
        Return Ok("", "report", list, "column", ToArr(cols.Select(Function(c, i) Obj("colname", c.Split(":"c)(0), "colIndex", i, "colalign", c.Split(":"c)(1)))))
    End Function

    ' ================================================================ xTools.jsp

    Private Function load_activity_logs(f As NameValueCollection) As JObject
        Return Ok("", "activity_logs", ToArr(Rows("activity_logs").Where(Function(l) InRange(Left(Str(l, "datelog"), 10), Arg(f, "date_from"), Arg(f, "date_to"))).
                                               OrderByDescending(Function(l) Str(l, "datelog")).ThenByDescending(Function(l) CInt(Str(l, "id"))).
                                               Select(Function(l) Obj("id", Str(l, "id"), "datelog", Str(l, "datelog"), "username", Str(l, "username"), "action", Str(l, "action"), "details", Str(l, "details")))))
    End Function

    ''' <summary>Maintenance mode is for the mobile app; the dashboard keeps working (no "maintenance" errorcode).</summary>
    Private Function emergency_disable_app(f As NameValueCollection) As JObject
        Dim yes As Boolean = Bool(Arg(f, "disable"))
        st("settings")("maintenance") = yes
        Log("emergency_disable_app", If(yes, "Mobile app disabled", "Mobile app enabled"))
        Return Ok(If(yes, "Mobile app access has been disabled.", "Mobile app access has been enabled."), "settings", SettingsRows())
    End Function

    ''' <summary>Undoes a wrongly posted result: clears the draw's wins and removes its result so it can be posted again.</summary>
    Private Function restore_bets(f As NameValueCollection) As JObject
        Dim r As JObject = Rows("results").FirstOrDefault(Function(x) Str(x, "gameid") = Arg(f, "gameid") AndAlso Str(x, "datedraw") = Arg(f, "datedraw") AndAlso Str(x, "draw") = Arg(f, "draw"))
        If r Is Nothing Then Return Fail("No result posted for this draw.", "notfound")
        Unsettle(Str(r, "gameid"), Str(r, "datedraw"), Str(r, "draw"))
        r.Remove()
        Log("restore_bets", Str(r, "gameid") & " " & Str(r, "datedraw") & " " & Str(r, "draw") & " result " & Str(r, "result") & " removed, bets restored")
        Return Ok("Bets of " & Str(r, "datedraw") & " " & Str(r, "draw") & " restored; the result " & Str(r, "result") & " was removed.")
    End Function

    Private Function load_operator_bets(f As NameValueCollection) As JObject
        Dim g As String = Arg(f, "gameid")
        Return Ok("", "report", ToArr(BetsIn(Arg(f, "operatorid"), g, Arg(f, "date_from"), Arg(f, "date_to"), "").GroupBy(Function(b) Str(b, "datedraw") & "|" & Str(b, "draw")).Select(
            Function(grp)
                Dim t As Tot = Sum(grp), b0 As JObject = grp.First()
                Dim res As JObject = Rows("results").FirstOrDefault(Function(r) Str(r, "gameid") = Str(b0, "gameid") AndAlso Str(r, "datedraw") = Str(b0, "datedraw") AndAlso Str(r, "draw") = Str(b0, "draw"))
                Return Obj("gameid", Str(b0, "gameid"), "drawdate", Str(b0, "datedraw"), "draw", Str(b0, "draw"), "result", Str(res, "result"),
                         "totalstraight", t.St, "totalrumble", t.Ru, "totalbet", t.Bet, "countwintarget", t.CSt, "wintarget", t.WSt,
                         "countwinrumble", t.CRu, "winrumble", t.WRu, "totalwin", t.Win, "profit", Math.Round(t.Bet - t.Win, 2))
            End Function)))
    End Function

    Private Function transfer_operator_bets(f As NameValueCollection) As JObject
        Dim src As JObject = Find("operators", "companyid", Arg(f, "operatorid")), dst As JObject = Find("operators", "companyid", Arg(f, "newoperator"))
        If src Is Nothing OrElse dst Is Nothing Then Return Fail("Please select both operators.", "input")
        If src Is dst Then Return Fail("Please select another operator.", "input")
        Dim lines = Rows("bets").Where(Function(b) Str(b, "operatorid") = Str(src, "companyid") AndAlso Str(b, "datedraw") = Arg(f, "datedraw") AndAlso Str(b, "draw") = Arg(f, "draw")).ToList()
        If lines.Count = 0 Then Return Fail("No bets to transfer.", "notfound")
        For Each b As JObject In lines
            b("operatorid") = Str(dst, "companyid")
        Next
        Log("transfer_operator_bets", lines.Count & " bet line(s) of " & Arg(f, "datedraw") & " " & Arg(f, "draw") & " moved from " & Str(src, "companyname") & " to " & Str(dst, "companyname"))
        Return Ok(lines.Count & " bet(s) transferred from " & Str(src, "companyname") & " to " & Str(dst, "companyname") & ".")
    End Function

    ' ================================================================ xSales.jsp

    Private Function load_filter_barangay(f As NameValueCollection) As JObject
        Return Ok("", "filter", ToArr(Rows("barangays").Select(Function(x) Obj("id", Str(x, "brgycode"), "name", Str(x, "barangay")))))
    End Function

    Private Function load_filter_municipal(f As NameValueCollection) As JObject
        Return Ok("", "filter", ToArr(Rows("municipals").Select(Function(x) Obj("id", Str(x, "muncode"), "name", Str(x, "municipal")))))
    End Function

    Private Function load_filter_gencoor(f As NameValueCollection) As JObject
        Return Ok("", "filter", ToArr(Rows("agents").Where(Function(a) Str(a, "accounttype") = "gencoor" AndAlso Str(a, "status") <> "For Approval").
                                      Select(Function(a) Obj("id", Str(a, "accountid"), "name", Str(a, "fullname")))))
    End Function

    ''' <summary>
    ''' Sales grouped by teller (the betting agent), coordinator, gen coor, barangay or municipal (by
    ''' operator when no mode is given), per draw unless consolidated. Agent modes: share = gross x
    ''' commission %, remittance = gross - share - hits; area modes: profit = gross - hits.
    ''' </summary>
    Private Function load_game_sales(f As NameValueCollection) As JObject
        Dim mode As String = Arg(f, "mode").ToLowerInvariant(), whole As Boolean = Bool(Arg(f, "consolidated"))
        Dim agentMode As Boolean = mode = "teller" OrElse mode = "coordinator" OrElse mode = "gencoor"
        Dim keyOf = Function(b As JObject) As String
                        Dim a As JObject = Find("agents", "accountid", Str(b, "userid"))
                        Dim k As String
                        Select Case mode
                            Case "teller" : k = Str(b, "userid")
                            Case "coordinator" : k = If(Str(a, "accounttype") = "teller", Str(a, "coordinatorid"), Str(b, "userid"))
                            Case "gencoor" : k = If(a Is Nothing, Str(b, "userid"), Str(a, "gencoorid"))
                            Case "barangay" : k = Str(a, "brgycode")
                            Case "municipal" : k = Str(a, "muncode")
                            Case Else : k = Str(b, "operatorid")
                        End Select
                        Return If(whole, "", Str(b, "datedraw") & "|" & Str(b, "draw")) & "|" & k
                    End Function
        Dim list As New JArray
        For Each grp In BetsIn(Arg(f, "operatorid"), Arg(f, "gameid"), Arg(f, "date_from"), Arg(f, "date_to"), Arg(f, "draw")).GroupBy(keyOf).OrderBy(Function(x) x.Key)
            Dim k As String() = grp.Key.Split("|"c), id As String = k(k.Length - 1), t As Tot = Sum(grp)
            Dim r As JObject = Obj("gameid", Arg(f, "gameid"))
            If Not whole Then r("datedraw") = k(0) : r("draw") = k(1)
            If agentMode Then
                Dim a As JObject = Find("agents", "accountid", id)
                r("filter") = If(a Is Nothing, id, Str(a, "fullname"))
                If mode = "teller" Then r("coordinator") = CoordinatorName(a)
                If mode <> "gencoor" Then r("gencoor") = If(a Is Nothing, "", GencoorName(a))
                Dim share As Double = Math.Round(t.Bet * Dbl(a, "commission") / 100, 2)
                r("totalstraight") = t.St : r("totalrumble") = t.Ru : r("totalbet") = t.Bet
                r("commission") = Txt(Dbl(a, "commission"))
                r("share") = share : r("totalwin") = t.Win
                r("remittance") = Math.Round(t.Bet - share - t.Win, 2)
            Else
                If mode = "barangay" Then
                    Dim x0 As JObject = Find("barangays", "brgycode", id)
                    r("filter") = Str(x0, "barangay")
                    r("Municipal") = Str(Find("municipals", "muncode", Str(x0, "muncode")), "municipal")
                Else
                    r("filter") = If(mode = "municipal", Str(Find("municipals", "muncode", id), "municipal"), Str(Find("operators", "companyid", id), "companyname"))
                End If
                r("totalstraight") = t.St : r("totalrumble") = t.Ru : r("totalbet") = t.Bet : r("totalwin") = t.Win
                r("profit") = Math.Round(t.Bet - t.Win, 2)
            End If
            list.Add(r)
        Next
        Return Ok("", "game_sales", list)
    End Function
End Class
