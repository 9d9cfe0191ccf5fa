Imports DevExpress.XtraBars
Imports Newtonsoft.Json.Linq

Module Login

    ''' <summary>
    ''' Sends the root-account details to the login endpoint together with the current user id and
    ''' session id, so it has to run after LoadProfileInformation has filled those globals. On an OK
    ''' status the new name, email and mobile number become the in-memory profile. On a session,
    ''' maintenance or blocked error it shows the server message and ends the process. Any other
    ''' reply is returned unchanged, and a network or parse failure shows a message and yields
    ''' Nothing.
    ''' </summary>
    Public Function AddRootAccount(ByVal fullname As String, ByVal address As String, ByVal mobilenumber As String, ByVal emailaddress As String, ByVal password As String) As JObject
        Try
            Dim collection As New Collections.Specialized.NameValueCollection
            ' The action name goes through Security.Encrypt in the "x" field while every other
            ' field is posted as a plain form value. All four requests here post to the same URL
            ' and differ only by this field.
            collection.Add("x", Security.Encrypt("add_root_account"))
            collection.Add("userid", globaluserid)
            collection.Add("sessionid", globalSessionid)
            collection.Add("fullname", fullname)
            collection.Add("address", address)
            collection.Add("emailaddress", emailaddress)
            collection.Add("mobilenumber", mobilenumber)
            collection.Add("password", password)

            ' This setting is process-wide, so once assigned it also governs every later HTTPS
            ' call the application makes, not just this request.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate

            Dim client As New Net.WebClient
            Dim result() As Byte = client.UploadValues(globalServerURL & apiLogin, "POST", collection)
            ' The response bytes are decoded with the system's default code page rather than a
            ' fixed encoding.
            Dim ress As String = Text.Encoding.Default.GetString(result)

            ' Trim drops surrounding whitespace before parsing, and a body that is not a JSON
            ' object throws and lands in the Catch.
            Dim j As JObject = JObject.Parse(ress.Trim)
            If j IsNot Nothing Then
                If JsonToken(j, "status") = "OK" Then
                    globalFullname = fullname
                    globalEmailAddress = emailaddress
                    globalMobileNumber = mobilenumber
                    Return j
                ElseIf JsonToken(j, "status") = "ERROR" Then
                    ' Only these three error codes are fatal. Any other errorcode falls through,
                    ' and the JSON is handed back for the caller to inspect.
                    If JsonToken(j, "errorcode") = "session" Or JsonToken(j, "errorcode") = "maintenance" Or JsonToken(j, "errorcode") = "blocked" Then
                        ' Once the message box is dismissed, the End statement terminates the
                        ' whole application without returning to the caller.
                        XtraMessage(JsonToken(j, "message"), MessageBoxIcon.Error)

                        End
                    End If
                Else
                End If
            End If
            Return j
        Catch ex As Exception
            XtraMessage(ex.Message & Environment.NewLine, MessageBoxIcon.Error)

            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Posts the action name and the build date, formatted by ConvertDate, and returns the parsed
    ''' reply. A BLOCKED status shows the server's message and ends the process, and every other
    ''' status is returned for the caller to act on.
    ''' </summary>
    Public Function CheckLicense() As JObject
        Try
            Dim collection As New Collections.Specialized.NameValueCollection
            collection.Add("x", Security.Encrypt("check_license"))
            collection.Add("dversion", ConvertDate(dversion))

            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate

            Dim client As New Net.WebClient
            Dim result() As Byte = client.UploadValues(globalServerURL & apiLogin, "POST", collection)
            Dim ress As String = Text.Encoding.Default.GetString(result)

            Dim j As JObject = JObject.Parse(ress.Trim)
            If j IsNot Nothing Then
                If JsonToken(j, "status") = "BLOCKED" Then
                    XtraMessage(JsonToken(j, "message"), MessageBoxIcon.Error)

                    End
                Else

                End If
            End If
            Return j
        Catch ex As Exception
            Return ex.ToString
        End Try
    End Function
    ''' <summary>
    ''' Authenticates an admin by username and password. On OK it loads the operators and
    ''' for-approval-agents tables from the reply into the shared data globals, but it does not read
    ''' the profile here. The caller passes the returned JSON on to LoadProfileInformation and
    ''' LoadGeneralSettings.
    ''' </summary>
    Public Function LoginRequest(ByVal username As String, ByVal password As String) As JObject
        Try
            Dim collection As New Collections.Specialized.NameValueCollection
            collection.Add("x", Security.Encrypt("login_admin"))
            collection.Add("username", username)
            collection.Add("password", password)

            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate

            Dim client As New Net.WebClient
            Dim result() As Byte = client.UploadValues(globalServerURL & apiLogin, "POST", collection)
            Dim ress As String = Text.Encoding.Default.GetString(result)

            Dim j As JObject = JObject.Parse(ress.Trim)
            If j IsNot Nothing Then
                If JsonToken(j, "status") = "OK" Then
                    DataOperators = ConvertJsonToData(JsonToken(j, "operators"))
                    DataForApprovalAgents = ConvertJsonToData(JsonToken(j, "for_approval_agent"))
                ElseIf JsonToken(j, "status") = "ERROR" Then
                    If JsonToken(j, "errorcode") = "session" Or JsonToken(j, "errorcode") = "maintenance" Or JsonToken(j, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(j, "message"), MessageBoxIcon.Error)
                        ' Application.Exit asks the message loops to close, and End then stops the
                        ' process outright.
                        Application.Exit()

                        End
                    End If
                Else

                End If
            End If
            Return j
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Converts the "profile" section into DataUsers and copies its first row into the session
    ''' globals. Extra rows are ignored, and an empty table leaves the previous values untouched. It
    ''' returns True either way.
    ''' </summary>
    Public Function LoadProfileInformation(ByVal json As JObject) As Boolean
        DataUsers = ConvertJsonToData(JsonToken(json, "profile"))
        If DataUsers.Rows.Count > 0 Then
            globaluserid = DataUsers.Rows(0)("id").ToString
            globalUsername = DataUsers.Rows(0)("username").ToString
            globalSessionid = DataUsers.Rows(0)("sessionid").ToString
            globalFullname = DataUsers.Rows(0)("fullname").ToString
            globalMobileNumber = DataUsers.Rows(0)("mobilenumber").ToString
            globalEmailAddress = DataUsers.Rows(0)("emailaddress").ToString

            ' Each allow_* flag is its column value converted by the OrElse, and it is forced on
            ' when superadmin is set. For example, superadmin "False" with allow_edit "True" still
            ' gives edit rights, while superadmin "True" grants every flag whatever the columns
            ' say.
            globalSuperAdmin = DataUsers.Rows(0)("superadmin").ToString
            globalAllowAdd = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_add").ToString
            globalAllowEdit = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_edit").ToString
            globalAllowDelete = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_delete").ToString
            globalAllowTools = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_tools").ToString
            globalAllowOperator = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_operator").ToString
            globalAllowArea = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_area").ToString
            globalAllowAgent = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_agent").ToString
            globalAllowGames = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_games").ToString
            globalAllowDraw = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_draw").ToString
            globalAllowResult = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_result").ToString
            globalAllowReports = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_reports").ToString
            globalAllowSales = globalSuperAdmin OrElse DataUsers.Rows(0)("allow_sales").ToString

            ' This runs only after every flag has been assigned, so the dashboard filters against
            ' the complete new permission set.
            MainDashboard.FilterAdminAccess()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Follows the same pattern for the "settings" section, where the first row of
    ''' DataCompanyProfile supplies the maintenance mode, the environment label and the company
    ''' details. Nothing changes when the table is empty, and it always returns True.
    ''' </summary>
    Public Function LoadGeneralSettings(ByVal json As JObject) As Boolean
        DataCompanyProfile = ConvertJsonToData(JsonToken(json, "settings"))
        If DataCompanyProfile.Rows.Count > 0 Then
            GlobalMaintainanceMode = DataCompanyProfile.Rows(0)("maintenance").ToString
            GlobalServerEnvironment = DataCompanyProfile.Rows(0)("environment").ToString

            GlobalCompanyName = DataCompanyProfile.Rows(0)("companyname").ToString
            GlobalCompanyShortName = DataCompanyProfile.Rows(0)("shortname").ToString
            GlobalCompanyWebsite = DataCompanyProfile.Rows(0)("website").ToString

            GlobalCompanyMobile = DataCompanyProfile.Rows(0)("mobile").ToString
        End If
        Return True
    End Function

    Public Sub LoadEnvironment(ByVal textEnvironment As BarStaticItem)
        textEnvironment.Caption = GlobalServerEnvironment
        ' The match is a case-insensitive substring test. "Live-Server" or "PRODUCTION" turns the
        ' item green, and anything else, including the empty label left after logout, turns it
        ' orange.
        If LCase(GlobalServerEnvironment).Contains("production") = True Or LCase(GlobalServerEnvironment).Contains("live") = True Then
            textEnvironment.ItemAppearance.Normal.BackColor = Color.Green
        Else
            textEnvironment.ItemAppearance.Normal.BackColor = Color.Orange
        End If
    End Sub

    ''' <summary>
    ''' Resets the session, company and permission globals that LoadGeneralSettings and
    ''' LoadProfileInformation set, along with several shared tables, so the next login starts
    ''' empty. It also clears GlobalCompanyEmail, which this module never assigns.
    ''' </summary>
    Public Sub ExecuteLogout()
        GlobalMaintainanceMode = Nothing
        GlobalServerEnvironment = ""
        GlobalCompanyName = ""
        GlobalCompanyShortName = ""
        GlobalCompanyWebsite = ""
        GlobalCompanyEmail = ""
        GlobalCompanyMobile = ""

        globaluserid = ""
        globalUsername = ""
        globalSessionid = ""
        globalFullname = ""
        globalMobileNumber = ""
        globalEmailAddress = ""

        globalSuperAdmin = Nothing
        globalAllowAdd = Nothing
        globalAllowEdit = Nothing
        globalAllowDelete = Nothing
        globalAllowTools = Nothing
        globalAllowOperator = Nothing
        globalAllowArea = Nothing
        globalAllowAgent = Nothing
        globalAllowGames = Nothing
        globalAllowDraw = Nothing
        globalAllowResult = Nothing
        globalAllowReports = Nothing
        globalAllowSales = Nothing

        ' Tables loaded elsewhere, such as DataOperators from LoginRequest, are dropped too, so
        ' code that runs after logout must not assume they are still populated.
        DataUsers = Nothing
        DataAdmins = Nothing
        DataOperators = Nothing
        DataSelectOperator = Nothing
        DataGameList = Nothing
        DataAgents = Nothing
        DataSelectAgents = Nothing
        DataReportTemplate = Nothing
        DataCompanyProfile = Nothing
    End Sub
End Module
