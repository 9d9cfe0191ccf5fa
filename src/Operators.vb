' Loads, edits, blocks and unblocks operators through one server endpoint, `globalServerURL &
' apiOperator`. Each request posts a form whose "x" field holds an action name passed through
' `Security.Encrypt`, together with `globaluserid` and `globalSessionid`, and the reply is parsed
' as a JSON object. When the status is "OK", the shared tables `DataOperators` and/or
' `DataSelectOperator` are replaced from arrays in the reply. The error codes "session",
' "maintenance" and "blocked" show the server's message and then end the whole application.
' `getOperatorID` only reads `DataOperators`, so a fetch has to fill that table before it is used.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq

Module Operators
    ''' <summary>
    ''' Fills both `DataOperators` and `DataSelectOperator` from a single "load_operator" reply and
    ''' returns `DataOperators`. If the reply is an ERROR with any other code, or has an unknown
    ''' status, both tables keep their earlier contents and the earlier `DataOperators` is returned.
    ''' </summary>
    Public Function FetchOperators() As DataTable
        Try
            Dim parameters As New NameValueCollection
            ' Only the action name goes through `Security.Encrypt`; the user and session ids are
            ' sent as they are.
            parameters.Add("x", Security.Encrypt("load_operator"))
            parameters.Add("userid", globaluserid)
            parameters.Add("sessionid", globalSessionid)
            Dim Rquery As New WebClient
            Dim response = Rquery.UploadValues(globalServerURL & apiOperator, "POST", parameters)
            ' The reply bytes are decoded with `Encoding.Default`, so non-ASCII operator names
            ' come through intact only if the server's encoding matches.
            Dim responseitem As String = Encoding.Default.GetString(response)

            ' `JObject.Parse` throws on an empty, malformed or non-object reply, and the Catch
            ' below handles that the same way as a network failure.
            Dim jsonResponse As JObject = JObject.Parse(responseitem.Trim())
            If jsonResponse IsNot Nothing Then
                If JsonToken(jsonResponse, "status") = "OK" Then
                    DataOperators = ConvertJsonToData(JsonToken(jsonResponse, "operators"))
                    DataSelectOperator = ConvertJsonToData(JsonToken(jsonResponse, "select_operator"))
                ElseIf JsonToken(jsonResponse, "status") = "ERROR" Then
                    ' These three codes mean the session cannot go on. After the message box,
                    ' `End` terminates the process at once, so nothing after this point runs.
                    If JsonToken(jsonResponse, "errorcode") = "session" Or JsonToken(jsonResponse, "errorcode") = "maintenance" Or JsonToken(jsonResponse, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResponse, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If

            ' Also returned when the server reported an error that did not end the program, so a
            ' caller may get stale or still-empty data here.
            Return DataOperators
        Catch Ex As Exception
            ' Every failure, whether network, HTTP or JSON, is shown to the user and turned into a
            ' Nothing result rather than thrown to the caller.
            XtraMessage(Ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Does the same request-and-reply steps with the "select_operator" action, but refreshes and
    ''' returns only `DataSelectOperator`; `DataOperators` is left untouched.
    ''' </summary>
    Public Function FetchSelectOperator() As DataTable
        Try
            Dim parameters As New NameValueCollection
            parameters.Add("x", Security.Encrypt("select_operator"))
            parameters.Add("userid", globaluserid)
            parameters.Add("sessionid", globalSessionid)
            Dim Rquery As New WebClient
            Dim response = Rquery.UploadValues(globalServerURL & apiOperator, "POST", parameters)
            Dim responseitem As String = Encoding.Default.GetString(response)

            Dim jsonResponse As JObject = JObject.Parse(responseitem.Trim())
            If jsonResponse IsNot Nothing Then
                If JsonToken(jsonResponse, "status") = "OK" Then
                    DataSelectOperator = ConvertJsonToData(JsonToken(jsonResponse, "select_operator"))
                ElseIf JsonToken(jsonResponse, "status") = "ERROR" Then
                    If JsonToken(jsonResponse, "errorcode") = "session" Or JsonToken(jsonResponse, "errorcode") = "maintenance" Or JsonToken(jsonResponse, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResponse, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If

            Return DataSelectOperator
        Catch Ex As Exception
            XtraMessage(Ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Scans `DataOperators` in row order and returns the "companyid" of the first row whose
    ''' "companyname" equals the argument exactly, including letter case. For rows ("Alpha", "7")
    ''' and ("Beta", "9"), "Beta" gives "9", while "beta" or an unknown name gives "".
    ''' `DataOperators` must already be set, because this method has no Try of its own.
    ''' </summary>
    Public Function getOperatorID(ByVal operatorname As String) As String
        Dim res As String = ""
        For i = 0 To DataOperators.Rows.Count - 1
            If DataOperators.Rows(i)("companyname").ToString = operatorname Then
                res = DataOperators.Rows(i)("companyid").ToString
                Exit For
            End If
        Next
        Return res
    End Function

    ''' <summary>
    ''' Sends every editable operator field together with `mode`, which goes to the server
    ''' unchanged. On "OK" it replaces `DataOperators` with the "operators" list from the reply, and
    ''' it returns the parsed reply so the caller can check the status and message itself.
    ''' </summary>
    Public Function setOperatorInfo(mode As String, companyid As String, companyname As String, shortname As String, minbet As Double, maxbet As Double, straightlimit As Double, rumblelimit As Double, active As Boolean, spillover As Boolean) As JObject
        Try
            Dim parameters As New NameValueCollection
            parameters.Add("x", Security.Encrypt("set_operator_info"))
            parameters.Add("mode", mode)
            parameters.Add("companyid", companyid)
            parameters.Add("companyname", companyname)
            parameters.Add("shortname", shortname)
            ' Booleans are converted to strings implicitly and go as "True" or "False". Doubles go
            ' with a point as the decimal separator, so 2.5 is sent as "2.5" on any system.
            parameters.Add("minbet", minbet.ToString(Globalization.CultureInfo.InvariantCulture))
            parameters.Add("maxbet", maxbet.ToString(Globalization.CultureInfo.InvariantCulture))
            parameters.Add("straightlimit", straightlimit.ToString(Globalization.CultureInfo.InvariantCulture))
            parameters.Add("rumblelimit", rumblelimit.ToString(Globalization.CultureInfo.InvariantCulture))
            parameters.Add("active", active)
            parameters.Add("spillover", spillover)
            parameters.Add("userid", globaluserid)
            parameters.Add("sessionid", globalSessionid)
            Dim Rquery As New WebClient
            Dim response = Rquery.UploadValues(globalServerURL & apiOperator, "POST", parameters)
            Dim responseitem As String = Encoding.Default.GetString(response)

            Dim jsonResponse As JObject = JObject.Parse(responseitem.Trim())
            If jsonResponse IsNot Nothing Then
                If JsonToken(jsonResponse, "status") = "OK" Then
                    DataOperators = ConvertJsonToData(JsonToken(jsonResponse, "operators"))
                ElseIf JsonToken(jsonResponse, "status") = "ERROR" Then
                    If JsonToken(jsonResponse, "errorcode") = "session" Or JsonToken(jsonResponse, "errorcode") = "maintenance" Or JsonToken(jsonResponse, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResponse, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If

            ' The whole reply is returned even for an ERROR that did not end the program, so
            ' callers must check "status" themselves and cannot rely on a non-Nothing result
            ' meaning success.
            Return jsonResponse
        Catch Ex As Exception
            XtraMessage(Ex.Message, MessageBoxIcon.Error)
            ' Nothing here means the request or the parsing failed and the user has already been
            ' shown the exception message.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Posts a "block_operator" request with the operator's id, name and a free-text reason. On
    ''' "OK" it reloads `DataOperators` from the reply, so the caller sees the operator's new state
    ''' without a separate fetch.
    ''' </summary>
    Public Function setBlockOperator(companyid As String, companyname As String, reason As String) As JObject
        Try
            Dim parameters As New NameValueCollection
            parameters.Add("x", Security.Encrypt("block_operator"))
            parameters.Add("companyid", companyid)
            parameters.Add("companyname", companyname)
            parameters.Add("reason", reason)
            parameters.Add("userid", globaluserid)
            parameters.Add("sessionid", globalSessionid)
            Dim Rquery As New WebClient
            Dim response = Rquery.UploadValues(globalServerURL & apiOperator, "POST", parameters)
            Dim responseitem As String = Encoding.Default.GetString(response)

            Dim jsonResponse As JObject = JObject.Parse(responseitem.Trim())
            If jsonResponse IsNot Nothing Then
                If JsonToken(jsonResponse, "status") = "OK" Then
                    DataOperators = ConvertJsonToData(JsonToken(jsonResponse, "operators"))
                ElseIf JsonToken(jsonResponse, "status") = "ERROR" Then
                    If JsonToken(jsonResponse, "errorcode") = "session" Or JsonToken(jsonResponse, "errorcode") = "maintenance" Or JsonToken(jsonResponse, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResponse, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If

            ' As with the other update calls, the caller gets the raw reply and decides success
            ' from its "status" field.
            Return jsonResponse
        Catch Ex As Exception
            XtraMessage(Ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Works the same way as `setBlockOperator` with the "unblock_operator" action and no reason
    ''' field. On "OK" it also refreshes `DataOperators` from the reply.
    ''' </summary>
    Public Function setUnblockOperator(companyid As String, companyname As String) As JObject
        Try
            Dim parameters As New NameValueCollection
            parameters.Add("x", Security.Encrypt("unblock_operator"))
            parameters.Add("companyid", companyid)
            parameters.Add("companyname", companyname)
            parameters.Add("userid", globaluserid)
            parameters.Add("sessionid", globalSessionid)
            Dim Rquery As New WebClient
            Dim response = Rquery.UploadValues(globalServerURL & apiOperator, "POST", parameters)
            Dim responseitem As String = Encoding.Default.GetString(response)

            Dim jsonResponse As JObject = JObject.Parse(responseitem.Trim())
            If jsonResponse IsNot Nothing Then
                If JsonToken(jsonResponse, "status") = "OK" Then
                    DataOperators = ConvertJsonToData(JsonToken(jsonResponse, "operators"))
                ElseIf JsonToken(jsonResponse, "status") = "ERROR" Then
                    If JsonToken(jsonResponse, "errorcode") = "session" Or JsonToken(jsonResponse, "errorcode") = "maintenance" Or JsonToken(jsonResponse, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(jsonResponse, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If

            ' The reply goes back unchanged, so a non-fatal ERROR reaches the caller here and not
            ' as Nothing.
            Return jsonResponse
        Catch Ex As Exception
            XtraMessage(Ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function


End Module
