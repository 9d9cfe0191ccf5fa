' Client calls for managing agent accounts. Each public function posts a form to the single
' endpoint globalServerURL & apiAgents, with an action name run through Encrypt in field "x" plus
' the signed-in globaluserid and globalSessionid, and then parses the reply as JSON. A "status" of
' "OK" refreshes or patches the module-level tables DataAgents, DataSelectAgents and
' DataForApprovalAgents, which other code reads. Every function treats an "ERROR" whose errorcode
' is session, maintenance or blocked as fatal: it shows the server message and ends the
' application. Fetch functions return a cached table, while the set functions and
' ResetAgentPassword return the raw reply; Nothing means the request or parse threw and the error
' was already shown.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq

Module Agents

    ''' <summary>
    ''' One request fills all three cached tables from the "agents", "select_agent" and
    ''' "for_approval_agent" tokens. Without an exception the result is always DataAgents. On an
    ''' ERROR with any other errorcode the tables are left untouched, so the caller silently gets
    ''' their previous contents, or Nothing if they were never loaded.
    ''' </summary>
    Public Function FetchAgents() As DataTable
        Try
            ' The action name in "x" picks the operation on the shared endpoint. The functions
            ' below differ mainly in that name, their extra fields and which cached table they
            ' update on OK.
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("load_agents")}, 'sql=load_agents
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            ' A fresh WebClient is made for each call. UploadValues blocks the calling thread
            ' until the reply arrives, so calling this from the UI thread freezes the form for the
            ' round trip.
            Dim client = New WebClient()
            ' UploadValues sends the collection as an application/x-www-form-urlencoded POST and
            ' returns the raw response body bytes.
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            ' Encoding.Default depends on the runtime and machine (the ANSI code page on .NET
            ' Framework), so non-ASCII text decodes correctly only if the server's bytes match it.
            Dim result As String = Encoding.Default.GetString(response)
            ' Trim removes whitespace around the body. JObject.Parse throws on an empty or
            ' non-object body, such as an HTML error page, and that lands in the Catch below,
            ' which returns Nothing.
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                If JsonToken(jsonResult, "status") = "OK" Then
                    DataAgents = ConvertJsonToData(JsonToken(jsonResult, "agents"))
                    DataSelectAgents = ConvertJsonToData(JsonToken(jsonResult, "select_agent"))
                    DataForApprovalAgents = ConvertJsonToData(JsonToken(jsonResult, "for_approval_agent"))
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    ' These three codes stop the program. End halts execution abruptly without
                    ' Dispose or Finalize running, so no caller code after this point runs. Any
                    ' other errorcode falls through with no message.
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return DataAgents
        Catch ex As Exception
            ' Network failures from UploadValues and JSON parse errors both end here, and the user
            ' sees the raw exception text.
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Lighter refresh that reloads only DataForApprovalAgents and leaves the other two tables
    ''' alone. It handles non-fatal errors the same way as FetchAgents, returning the existing table
    ''' unchanged.
    ''' </summary>
    Public Function FetchForApprovalAgents() As DataTable
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("load_for_approval_agent")}, 'sql=load_for_approval_agent
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                If JsonToken(jsonResult, "status") = "OK" Then
                    DataForApprovalAgents = ConvertJsonToData(JsonToken(jsonResult, "for_approval_agent"))
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return DataForApprovalAgents
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' When the Boolean approved is added to the string collection it becomes the text "True" or
    ''' "False", and the server receives that literal word. On OK the reply's pending list replaces
    ''' DataForApprovalAgents. DataAgents is not refreshed by this call.
    ''' </summary>
    Public Function setAgentApproval(accountid As String, approved As Boolean) As JObject
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("agent_approval")}, 'sql=agent_approval
                {"accountid", accountid},
                {"approved", approved},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                If JsonToken(jsonResult, "status") = "OK" Then
                    DataForApprovalAgents = ConvertJsonToData(JsonToken(jsonResult, "for_approval_agent"))
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The full reply is returned even for a non-fatal ERROR, so the caller can show its
            ' message or branch on status.
            Return jsonResult
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Refreshes only DataSelectAgents from the "select_agent" token and returns it. As in
    ''' FetchAgents, a non-fatal error returns the existing table unchanged.
    ''' </summary>
    Public Function FetchSelectAgent() As DataTable
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("select_agent")}, 'sql=select_agent
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)

            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then

                If JsonToken(jsonResult, "status") = "OK" Then
                    DataSelectAgents = New DataTable
                    DataSelectAgents = ConvertJsonToData(JsonToken(jsonResult, "select_agent"))
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return DataSelectAgents
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' mode is sent as-is, and the cache handling below does not depend on it. Parameter names and
    ''' wire names differ: masteragentid goes out as "gencoorid" and agentid as "coordinatorid", so
    ''' renaming a parameter does not change the request. commission and winning3D are Doubles
    ''' turned into text with the current culture: 12.5 becomes "12.5" where the decimal separator
    ''' is a dot, but "12,5" where it is a comma.
    ''' </summary>
    Public Function setAgentInfo(mode As String, accountid As String, fullname As String, mobile As String, accounttype As String, masteragentid As String,
                                  agentid As String,
                                  commission As Double, winning3D As Double, operatorid As String, muncode As String, brgycode As String, booth_code As String, agent_code As String, username As String, password As String) As JObject
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("set_agent_info")}, 'sql=set_agent_info
                {"mode", mode},
                {"accountid", accountid},
                {"fullname", fullname},
                {"mobile", mobile},
                {"accounttype", accounttype},
                {"gencoorid", masteragentid},
                {"coordinatorid", agentid},
                {"commission", commission},
                {"winning3D", winning3D},
                {"operatorid", operatorid},
                {"muncode", muncode},
                {"brgycode", brgycode},
                {"booth_code", booth_code},
                {"agent_code", agent_code},
                {"username", username},
                {"password", password},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                If JsonToken(jsonResult, "status") = "OK" Then
                    ' The cached row for this accountid is removed before UpdateJsonData merges
                    ' the reply's "agents" token. DataAgents is therefore patched in place rather
                    ' than refetched, which means it must already hold the table from an earlier
                    ' fetch.
                    DataAgents = DeleteJsonData(DataAgents, "accountid='" & accountid & "'")
                    DataAgents = UpdateJsonData(DataAgents, JsonToken(jsonResult, "agents"))
                    ' DataSelectAgents, by contrast, is replaced in full from the reply's
                    ' "select_agent" token.
                    DataSelectAgents = ConvertJsonToData(JsonToken(jsonResult, "select_agent"))
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return jsonResult
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' fullname and reason only travel to the server. Locally, on OK, the account's row is swapped
    ''' for the copy in the reply's "agents" token, the same delete-then-merge patch as
    ''' setAgentInfo, so no full FetchAgents is needed.
    ''' </summary>
    Public Function setBlockAgent(accountid As String, fullname As String, reason As String) As JObject
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("block_agent")}, 'sql=block_agent
                {"accountid", accountid},
                {"fullname", fullname},
                {"reason", reason},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                If JsonToken(jsonResult, "status") = "OK" Then
                    DataAgents = DeleteJsonData(DataAgents, "accountid='" & accountid & "'")
                    DataAgents = UpdateJsonData(DataAgents, JsonToken(jsonResult, "agents"))
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return jsonResult
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Mirrors setBlockAgent without a reason. It uses the same request shape and the same
    ''' delete-then-merge patch of DataAgents on OK.
    ''' </summary>
    Public Function setUnblockAgent(accountid As String, fullname As String) As JObject
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("unblock_agent")}, 'sql=unblock_agent
                {"accountid", accountid},
                {"fullname", fullname},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                If JsonToken(jsonResult, "status") = "OK" Then
                    DataAgents = DeleteJsonData(DataAgents, "accountid='" & accountid & "'")
                    DataAgents = UpdateJsonData(DataAgents, JsonToken(jsonResult, "agents"))
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return jsonResult
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' On OK the account's row is only removed from DataAgents and nothing is merged back.
    ''' DataSelectAgents and DataForApprovalAgents are not refreshed, so they keep whatever they
    ''' held until the next fetch.
    ''' </summary>
    Public Function setDeleteAgent(accountid As String, fullname As String) As JObject
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("delete_agent")}, 'sql=delete_agent
                {"accountid", accountid},
                {"fullname", fullname},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                If JsonToken(jsonResult, "status") = "OK" Then
                    DataAgents = DeleteJsonData(DataAgents, "accountid='" & accountid & "'")
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return jsonResult
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Only the fatal-error branch is checked. A successful reset changes no cached table, so the
    ''' caller has to read status from the returned JObject to know whether the reset worked.
    ''' </summary>
    Public Function ResetAgentPassword(accountid As String,
                             password As String) As JObject
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("reset_agent_password")}, 'sql=reset_agent_password
                {"accountid", accountid},
                {"password", password},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                ' There is no OK branch here, so an ERROR with a non-fatal code and a success both
                ' come back the same way, told apart only by the returned status.
                If JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return jsonResult
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' selectedAccount is sent as a single form value. Unlike the other set calls, an OK reply
    ''' replaces DataAgents entirely from the "agents" token instead of patching one row, so any
    ''' rows the reply leaves out disappear from the cache.
    ''' </summary>
    Public Function setChangeAgentOperator(operatorid As String, selectedAccount As String) As JObject
        Try
            Dim updatePost = New NameValueCollection From {
                {"x", Encrypt("change_operator")}, 'sql=change_operator
                {"operatorid", operatorid},
                {"selectedAccount", selectedAccount},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiAgents, "POST", updatePost)

            Dim result As String = Encoding.Default.GetString(response)
            Dim jsonResult = JObject.Parse(result.Trim)
            If jsonResult IsNot Nothing Then
                If JsonToken(jsonResult, "status") = "OK" Then
                    DataAgents = ConvertJsonToData(JsonToken(jsonResult, "agents"))
                ElseIf JsonToken(jsonResult, "status") = "ERROR" Then
                    If JsonToken(jsonResult, "errorcode") = "session" Or JsonToken(jsonResult, "errorcode") = "maintenance" Or JsonToken(jsonResult, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResult, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return jsonResult
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

End Module
