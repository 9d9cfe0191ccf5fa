' Wraps the server's bets endpoint in five calls. Three of them load bet lists into the shared
' DataGameBets table. The other two send a ticket cancellation or a bet transfer and hand back the
' server's JSON reply. Each call posts a form to globalServerURL & apiBets whose "x" field is the
' encrypted action name, followed by its own parameters and the global user and session ids, then
' parses the reply as a JSON object. A status of ERROR with errorcode session, maintenance or
' blocked shows the message and ends the process; any exception shows its message and yields
' Nothing.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Windows.Forms

Module Bets

    ''' <summary>
    ''' Returns the shared DataGameBets table, or Nothing if the request or parsing throws or the
    ''' reply is not OK.
    ''' </summary>
    Public Function FetchCurrentDrawBets(operatorid As String, gameid As String, report As String, datedraw As String, draw As String) As DataTable
        Try
            Dim poststring As New Collections.Specialized.NameValueCollection
            ' The action name goes through Security.Encrypt, while every parameter after it is
            ' posted unchanged.
            poststring.Add("x", Security.Encrypt("load_bets"))
            poststring.Add("operatorid", operatorid)
            poststring.Add("gameid", gameid)
            poststring.Add("report", report)
            poststring.Add("datedraw", datedraw)
            poststring.Add("draw", draw)
            ' Each call sends whatever globaluserid and globalSessionid hold at that moment, so
            ' the session in use is the one set before the call.
            poststring.Add("userid", globaluserid)
            poststring.Add("sessionid", globalSessionid)
            Dim client_ = New WebClient()
            ' UploadValues blocks the calling thread until the reply arrives, so a call from the
            ' UI thread freezes the form meanwhile; HTTP failures throw WebException and land in
            ' the Catch.
            Dim response_ As Byte() = client_.UploadValues(globalServerURL & apiBets, "POST", poststring)
            ' The reply bytes are decoded with Encoding.Default, not with a charset taken from the
            ' response headers.
            Dim responsestring_ = Encoding.Default.GetString(response_)
            ' JObject.Parse throws on text that is not a JSON object, such as an HTML error page,
            ' which sends control to the Catch and returns Nothing.
            Dim result_ As JObject = JObject.Parse(responsestring_.Trim)
            If Not result_ Is Nothing Then
                If JsonToken(result_, "status") = "OK" Then
                    ' DataGameBets is module-level state: an OK reply from any of the three
                    ' loaders replaces it. After an ERROR it still holds the table from the last
                    ' OK call, even though this function returns Nothing.
                    DataGameBets = ConvertJsonToData(JsonToken(result_, "game_bets"))
                ElseIf JsonToken(result_, "status") = "ERROR" Then
                    ' Only these three codes end the program. End stops the process at once,
                    ' without form closing events or pending cleanup. Any other error code shows
                    ' the server's message.
                    If JsonToken(result_, "errorcode") = "session" Or JsonToken(result_, "errorcode") = "maintenance" Or JsonToken(result_, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(result_, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    ' A non-terminating error shows the server's message here, and the function
                    ' then returns Nothing to its caller.
                    XtraMessage(JsonToken(result_, "message"), MessageBoxIcon.Error)
                End If
            End If
            ' After an ERROR or any unknown status, this returns Nothing, not the bets of an
            ' earlier call.
            Return If(JsonToken(result_, "status") = "OK", DataGameBets, Nothing)
        Catch ex As Exception
            ' Network, HTTP and JSON failures all end here. The caller gets Nothing, the same as
            ' for a server ERROR, so the return value alone cannot tell the two apart.
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads bet history for one game, draw date and draw into DataGameBets; unlike the other two
    ''' loaders it sends no operatorid. Error handling and return value match FetchCurrentDrawBets.
    ''' </summary>
    Public Function FetchResultBets(gameid As String, datedraw As String, draw As String) As DataTable
        Try
            Dim poststring As New Collections.Specialized.NameValueCollection
            poststring.Add("x", Security.Encrypt("load_bet_history"))
            poststring.Add("gameid", gameid)
            poststring.Add("datedraw", datedraw)
            poststring.Add("draw", draw)
            poststring.Add("userid", globaluserid)
            poststring.Add("sessionid", globalSessionid)
            Dim client_ = New WebClient()
            Dim response_ As Byte() = client_.UploadValues(globalServerURL & apiBets, "POST", poststring)
            Dim responsestring_ = Encoding.Default.GetString(response_)
            Dim result_ As JObject = JObject.Parse(responsestring_.Trim)
            If Not result_ Is Nothing Then
                If JsonToken(result_, "status") = "OK" Then
                    DataGameBets = ConvertJsonToData(JsonToken(result_, "game_bets"))
                ElseIf JsonToken(result_, "status") = "ERROR" Then
                    If JsonToken(result_, "errorcode") = "session" Or JsonToken(result_, "errorcode") = "maintenance" Or JsonToken(result_, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(result_, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    XtraMessage(JsonToken(result_, "message"), MessageBoxIcon.Error)
                End If
            End If
            ' A status other than OK or ERROR shows no message and still returns Nothing.
            Return If(JsonToken(result_, "status") = "OK", DataGameBets, Nothing)
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads one account's bets for a game and draw over the date_from to date_to range, storing
    ''' them in DataGameBets like the other loaders.
    ''' </summary>
    Public Function FetchAccountBets(operatorid As String, accountid As String, gameid As String, date_from As String, date_to As String, draw As String) As DataTable
        Try
            Dim poststring As New Collections.Specialized.NameValueCollection
            poststring.Add("x", Security.Encrypt("load_account_bets"))
            poststring.Add("operatorid", operatorid)
            poststring.Add("accountid", accountid)
            poststring.Add("gameid", gameid)
            poststring.Add("date_from", date_from)
            poststring.Add("date_to", date_to)
            poststring.Add("draw", draw)
            poststring.Add("userid", globaluserid)
            poststring.Add("sessionid", globalSessionid)
            Dim client_ = New WebClient()
            Dim response_ As Byte() = client_.UploadValues(globalServerURL & apiBets, "POST", poststring)
            Dim responsestring_ = Encoding.Default.GetString(response_)
            Dim result_ As JObject = JObject.Parse(responsestring_.Trim)
            If Not result_ Is Nothing Then
                If JsonToken(result_, "status") = "OK" Then
                    DataGameBets = ConvertJsonToData(JsonToken(result_, "game_bets"))
                ElseIf JsonToken(result_, "status") = "ERROR" Then
                    If JsonToken(result_, "errorcode") = "session" Or JsonToken(result_, "errorcode") = "maintenance" Or JsonToken(result_, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(result_, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    XtraMessage(JsonToken(result_, "message"), MessageBoxIcon.Error)
                End If
            End If
            Return If(JsonToken(result_, "status") = "OK", DataGameBets, Nothing)
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Asks the server to cancel one ticket, identified by account and transaction number, and
    ''' returns the whole parsed reply so the caller can read its status and message.
    ''' </summary>
    Public Function setCancelTicket(accountid As String, transactionno As String) As JObject
        Try
            Dim poststring As New Collections.Specialized.NameValueCollection
            poststring.Add("x", Security.Encrypt("cancel_ticket"))
            poststring.Add("accountid", accountid)
            poststring.Add("transactionno", transactionno)
            poststring.Add("userid", globaluserid)
            poststring.Add("sessionid", globalSessionid)
            Dim client_ = New WebClient()
            Dim response_ As Byte() = client_.UploadValues(globalServerURL & apiBets, "POST", poststring)
            Dim responsestring_ = Encoding.Default.GetString(response_)
            Dim result_ As JObject = JObject.Parse(responsestring_.Trim)
            If Not result_ Is Nothing Then
                ' The OK branch is empty because success needs no local step; the reply object is
                ' returned as it is.
                If JsonToken(result_, "status") = "OK" Then

                ElseIf JsonToken(result_, "status") = "ERROR" Then
                    ' Only the three terminating codes are handled here. Any other ERROR shows no
                    ' message in this function, so the caller must check the status in the
                    ' returned object.
                    If JsonToken(result_, "errorcode") = "session" Or JsonToken(result_, "errorcode") = "maintenance" Or JsonToken(result_, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(result_, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The returned object may carry status ERROR; Nothing comes back only after an
            ' exception.
            Return result_
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sends bet_details for an operator as a single form field and returns the parsed reply, as
    ''' setCancelTicket does.
    ''' </summary>
    Public Function setTransferbets(operatorid As String, bet_details As String) As JObject
        Try
            Dim poststring As New Collections.Specialized.NameValueCollection
            poststring.Add("x", Security.Encrypt("transfer_bets"))
            poststring.Add("operatorid", operatorid)
            ' bet_details is posted exactly as given; this function neither builds nor checks its
            ' format.
            poststring.Add("bet_details", bet_details)
            poststring.Add("userid", globaluserid)
            poststring.Add("sessionid", globalSessionid)
            Dim client_ = New WebClient()
            Dim response_ As Byte() = client_.UploadValues(globalServerURL & apiBets, "POST", poststring)
            Dim responsestring_ = Encoding.Default.GetString(response_)
            Dim result_ As JObject = JObject.Parse(responsestring_.Trim)
            If Not result_ Is Nothing Then
                If JsonToken(result_, "status") = "OK" Then

                ElseIf JsonToken(result_, "status") = "ERROR" Then
                    ' As in setCancelTicket, non-terminating errors are left to the caller, who
                    ' receives the reply object.
                    If JsonToken(result_, "errorcode") = "session" Or JsonToken(result_, "errorcode") = "maintenance" Or JsonToken(result_, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(result_, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return result_
        Catch ex As Exception
            ' Here the caller gets Nothing, which differs from a returned reply object whose
            ' status is ERROR.
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
End Module
