' Loads, posts, confirms and declines game results through the server's result endpoint. Every
' function posts a form whose x field is Encrypt applied to an action name, together with the
' global user and session ids. Each parses the JSON reply and branches on its status. The load
' functions and the confirm and decline calls store the reply's game_result table in shared module
' tables. The Set functions return the parsed reply so callers can read its status themselves. On
' ERROR, the codes session, maintenance and blocked show the message and end the application.
' Exceptions are shown and turn into Nothing.
Imports System.IO.Compression
Imports Newtonsoft.Json


Module Result

    ''' <summary>
    ''' Loads results for one game and date range into DataGameResult. A reply that is not OK
    ''' leaves the stored table unchanged and returns Nothing.
    ''' </summary>
    Public Function FetchGameResult(gameid As String, date_from As String, date_to As String) As DataTable
        Try
            Dim Req As New Specialized.NameValueCollection From {
                {"x", Encrypt("load_game_result")},
                {"gameid", gameid},
                {"date_from", date_from},
                {"date_to", date_to},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim web As New Net.WebClient()
            ' All calls in this module post to globalServerURL plus apiResult and tell the server
            ' which operation to run only through the x field.
            Dim resp As Byte() = web.UploadValues(globalServerURL + apiResult, "POST", Req)
            Dim resultString As String = System.Text.Encoding.Default.GetString(resp)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(resultString.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    DataGameResult = ConvertJsonToData(JsonToken(obj, "game_result"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    ' If the code is session, maintenance or blocked, End terminates the process
                    ' right after the message, so the next message line is never reached for them.
                    If (JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked") Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    ' Every other ERROR code reaches this line, and its message is shown once
                    ' before the function returns Nothing below.
                    XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                End If
            End If
            ' The status is read again here to pick the return value, so a reply with status OK
            ' returns the refreshed table and any other reply returns Nothing.
            Return If(JsonToken(obj, "status") = "OK", DataGameResult, Nothing)
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function


    Public Function FetchPendingResult() As DataTable
        Try
            Dim Req As New Specialized.NameValueCollection From {
                {"x", Encrypt("load_pending_result")},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim web As New Net.WebClient()
            Dim resp As Byte() = web.UploadValues(globalServerURL + apiResult, "POST", Req)
            Dim resultString As String = System.Text.Encoding.Default.GetString(resp)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(resultString.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    ' Pending results are read from the reply's game_result key, the same key
                    ' FetchGameResult reads, but they are stored in DataPendingResult.
                    DataPendingResult = ConvertJsonToData(JsonToken(obj, "game_result"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If (JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked") Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The shared DataPendingResult is returned whatever the status was, so a failed reply
            ' yields the table left by the last successful load, confirm or decline.
            Return DataPendingResult
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' The reply is returned unread apart from the fatal error check; callers must look at its
    ''' status, because an ERROR with another code is not reported here.
    ''' </summary>
    Public Function SetPostResult(gameid As String, result As String) As Newtonsoft.Json.Linq.JObject
        Try
            Dim Req As New Specialized.NameValueCollection From {
                {"x", Encrypt("post_result")},
                {"gameid", gameid},
                {"result", result},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim web As New Net.WebClient()
            Dim resp As Byte() = web.UploadValues(globalServerURL + apiResult, "POST", Req)
            Dim resultString As String = System.Text.Encoding.Default.GetString(resp)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(resultString.Trim)
            If obj IsNot Nothing Then
                ' A reply with status OK needs no handling here, because the whole parsed object
                ' goes back to the caller.
                If JsonToken(obj, "status") = "OK" Then
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If (JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked") Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return obj
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Function SetConfirmResult(gameid As String, resultid As String, result As String) As Newtonsoft.Json.Linq.JObject
        Try
            Dim Req As New Specialized.NameValueCollection From {
                {"x", Encrypt("confirm_result")},
                {"gameid", gameid},
                {"resultid", resultid},
                {"result", result},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim web As New Net.WebClient()
            Dim resp As Byte() = web.UploadValues(globalServerURL + apiResult, "POST", Req)
            Dim resultString As String = System.Text.Encoding.Default.GetString(resp)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(resultString.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    ' A successful confirm replaces DataPendingResult with the game_result table
                    ' in this reply, so callers can refresh the pending list without calling
                    ' FetchPendingResult.
                    DataPendingResult = ConvertJsonToData(JsonToken(obj, "game_result"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If (JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked") Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The parsed reply goes back even after the pending table was updated, so the caller
            ' can check the status and message.
            Return obj
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Function SetDeclineResult(id As String) As Newtonsoft.Json.Linq.JObject
        Try
            Dim Req As New Specialized.NameValueCollection From {
                {"x", Encrypt("decline_result")},
                {"id", id},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim web As New Net.WebClient()
            Dim resp As Byte() = web.UploadValues(globalServerURL + apiResult, "POST", Req)
            Dim resultString As String = System.Text.Encoding.Default.GetString(resp)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(resultString.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    ' As with confirm, a successful decline replaces DataPendingResult from this
                    ' reply's game_result key.
                    DataPendingResult = ConvertJsonToData(JsonToken(obj, "game_result"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If (JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked") Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' Returns the parsed reply for any status; Nothing comes back only when an exception
            ' was caught.
            Return obj
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

End Module
