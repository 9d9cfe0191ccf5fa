''' <summary>
''' Sends tool and maintenance actions to the server's tools endpoint in the same form-post pattern
''' as the sales module: the encrypted action name in x, the action's parameters, then the global
''' user and session ids, followed by JSON parsing. The fetch functions turn a named array into a
''' DataTable kept in module-level state and return it only on an OK status. The set functions
''' instead return the parsed JObject itself, so the caller decides what its status means. An ERROR
''' with errorcode session, maintenance or blocked shows the message and ends the application, and
''' an exception shows its message and yields Nothing.
''' </summary>
Module Tools
    ''' <summary>
    ''' The result is kept in DataActivitty; an unhandled ERROR reply shows its message and returns
    ''' Nothing.
    ''' </summary>
    Public Function FetchActivityLogs(date_from As String, date_to As String) As DataTable
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            post.Add("x", Encrypt("load_activity_logs"))
            post.Add("date_from", date_from)
            post.Add("date_to", date_to)
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            ' The action goes to apiTools, not apiSales, though the request shape is identical to
            ' the sales calls.
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiTools, "POST", post)
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    DataActivitty = ConvertJsonToData(JsonToken(obj, "activity_logs"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    ' This is reached only for non-fatal ERROR codes, since the fatal ones have
                    ' already ended the process.
                    XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                End If
            End If
            ' A reply whose status is neither OK nor ERROR also returns Nothing here, but without
            ' any message box.
            Return If(JsonToken(obj, "status") = "OK", DataActivitty, Nothing)
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Posts emergency_disable_app with disable sent as "True" or "False" from CStr. The parsed
    ''' reply is returned whatever its status, so Nothing means only that a network or parse failure
    ''' was already reported.
    ''' </summary>
    Public Function setEmergencyDisable(disable As Boolean) As Newtonsoft.Json.Linq.JObject
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            post.Add("x", Encrypt("emergency_disable_app"))
            post.Add("disable", CStr(disable))
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiTools, "POST", post)
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                ' Only the three fatal codes are acted on; any other ERROR is handed back
                ' silently, with no message box, unlike in the fetch functions.
                If JsonToken(obj, "status") = "ERROR" Then
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The caller reads status and message from this object to learn whether the switch
            ' took effect.
            Return obj
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Posts restore_bets for one game, draw date and draw, passing all three strings through
    ''' unchanged, and returns the parsed reply for the caller to check.
    ''' </summary>
    Public Function SetRestoreBets(gameid As String, datedraw As String, draw As String) As Newtonsoft.Json.Linq.JObject
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            post.Add("x", Encrypt("restore_bets"))
            post.Add("gameid", gameid)
            post.Add("datedraw", datedraw)
            post.Add("draw", draw)
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiTools, "POST", post)
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                ' The OK branch is empty; success is left for the caller to read from the returned
                ' object.
                If JsonToken(obj, "status") = "OK" Then

                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' For a non-fatal ERROR the object is returned without any message, so the caller must
            ' show the message itself.
            Return obj
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Fetches the report array for one operator and game over a date range and stores it in
    ''' DataGameResult, replacing whatever an earlier successful call left there.
    ''' </summary>
    Public Function FetchOperatorBets(operatorid As String, gameid As String, date_from As String, date_to As String) As DataTable
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            post.Add("x", Encrypt("load_operator_bets"))
            post.Add("operatorid", operatorid)
            post.Add("gameid", gameid)
            post.Add("date_from", date_from)
            post.Add("date_to", date_to)
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiTools, "POST", post)
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    DataGameResult = ConvertJsonToData(JsonToken(obj, "report"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    ' This is reached only for ERROR codes outside the fatal three, after which
                    ' the Return below yields Nothing.
                    XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                End If
            End If
            ' If the server sends an ERROR other than the three session codes, this shows its
            ' message and returns Nothing, not the earlier DataGameResult contents.
            Return If(JsonToken(obj, "status") = "OK", DataGameResult, Nothing)
        Catch ex As Exception
            ' A failure here leaves DataGameResult holding the previous report.
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Posts transfer_operator_bets with the current operator, the new operator, the draw date and
    ''' the draw. As in SetRestoreBets, the parsed reply is returned for the caller to inspect, and
    ''' only the three fatal error codes are handled here.
    ''' </summary>
    Public Function setTransferOperatorbets(operatorid As String, newoperator As String, datedraw As String, draw As String) As Newtonsoft.Json.Linq.JObject
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            post.Add("x", Encrypt("transfer_operator_bets"))
            post.Add("operatorid", operatorid)
            post.Add("newoperator", newoperator)
            post.Add("datedraw", datedraw)
            post.Add("draw", draw)
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiTools, "POST", post)
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                ' The empty OK branch means success and any non-fatal ERROR both fall through to
                ' returning the object unchanged.
                If JsonToken(obj, "status") = "OK" Then

                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return obj
        Catch ex As Exception
            ' Nothing tells the caller the request failed before a reply could be parsed; the
            ' message box has already been shown.
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

End Module
