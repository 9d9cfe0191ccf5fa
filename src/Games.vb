' Sends the game-administration requests to the server: the game list, game details, the current
' draw, the live-draw video, deleting a game, draw schedules, game limits and sold-out numbers.
' Every function builds a form with an action name passed through encrypt in "x", adds
' globaluserid and globalsessionid, posts it to globalServerURL & apiGames, and parses the reply
' as a JSON object. On status OK the matching shared table is replaced from the reply, so other
' code can read that table after the call. An ERROR with errorcode session, maintenance or blocked
' shows the server's message and ends the application. Any exception is shown to the user and the
' function returns Nothing.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Text
Imports telnotec.Library
Imports telnotec.Security
Imports telnotec.MainModule
Imports Newtonsoft.Json.Linq

Module Games

    ''' <summary>
    ''' Returns DataGameList after asking the server for the game list. On OK the shared table is
    ''' replaced. On a non-fatal ERROR, or any other status, the table is returned as it was before
    ''' the call, so the caller can get rows from an earlier load.
    ''' </summary>
    Public Function FetchGames() As DataTable
        Try
            Dim requestData = New NameValueCollection
            ' All functions here post to the same URL, so this "x" field is what tells the
            ' requests apart. Each function passes a different action name through encrypt.
            requestData.Add("x", encrypt("game_list"))
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            ' UploadValues sends the collection as a form-encoded POST body and blocks until the
            ' reply arrives. A network failure or an HTTP error status raises a WebException,
            ' which the Catch turns into a message box and a Nothing result.
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            ' JObject.Parse throws on an empty reply, on malformed JSON or on a top-level array
            ' rather than returning Nothing. Those cases therefore end in the Catch as well.
            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameList = ConvertJsonToData(JsonToken(json, "game_list"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    ' Only these three error codes are fatal. The server's message is shown, then
                    ' End stops the whole application at once without running any further Visual
                    ' Basic code, including the Return below. Any other ERROR falls through here
                    ' without a message.
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return DataGameList
        Catch ex As Exception
            ' The exception can come from the request, decoding, parsing or table conversion. If
            ' ConvertJsonToData throws, the assignment never happens, so DataGameList keeps its
            ' previous contents.
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Posts a game with mode "add" (edit False) or "edit" (edit True), along with its digit
    ''' settings, win amount, betting switch and optional icon and banner images. The parsed reply
    ''' is returned so the caller can read status and message. Nothing means an exception was
    ''' already shown.
    ''' </summary>
    Public Function SetGameInfo(ByVal edit As Boolean, _
                                ByVal gameid As String, _
                                ByVal gamename As String, _
                                ByVal digit As Integer, _
                                ByVal mindigit As Integer, _
                                ByVal maxdigit As Integer, _
                                ByVal winamount As Double, _
                                ByVal disablebet As Boolean, _
                                ByVal icon_name As String, _
                                ByVal imgicon As Image, _
                                ByVal banner_name As String, _
                                ByVal imgbanner As Image) As JObject

        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("set_game_info"))
            requestData.Add("mode", If(edit, "edit", "add"))
            requestData.Add("gameid", gameid)
            requestData.Add("gamename", gamename)
            ' Integer and Boolean values are converted to strings implicitly here, so Booleans go
            ' as "True"/"False". This only compiles with Option Strict Off. The amount goes with a
            ' point as the decimal separator on any system.
            requestData.Add("digit", digit)
            requestData.Add("mindigit", mindigit)
            requestData.Add("maxdigit", maxdigit)
            requestData.Add("winamount", winamount.ToString(Globalization.CultureInfo.InvariantCulture))
            requestData.Add("disablebet", disablebet)
            ' An image name is sent only together with its image. When imgicon is Nothing, both
            ' icon_name and imgicon go as empty strings whatever icon_name holds, and the banner
            ' fields below follow the same rule.
            requestData.Add("icon_name", If(imgicon Is Nothing, "", icon_name))
            ' Images are sent as text from ImageToBase64, which is always passed ImageFormat.Png
            ' whatever format the Image was loaded from.
            requestData.Add("imgicon", If(imgicon Is Nothing, "", ImageToBase64(imgicon, Imaging.ImageFormat.Png)))
            requestData.Add("banner_name", If(imgbanner Is Nothing, "", banner_name))
            requestData.Add("imgbanner", If(imgbanner Is Nothing, "", ImageToBase64(imgbanner, Imaging.ImageFormat.Png)))
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameList = ConvertJsonToData(JsonToken(json, "game_list"))
                    ' This is the only function here that refreshes two shared tables from one
                    ' reply; it reads game_schedule as well as game_list.
                    DataGameSchedule = ConvertJsonToData(JsonToken(json, "game_schedule"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The whole JObject is returned, including on a non-fatal ERROR, so the caller decides
            ' how to report a refusal. The Fetch functions return a table instead.
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Posts the draw date, draw schedule and betting switch for one game. datedraw and drawsched
    ''' are sent exactly as the caller formatted them, with no parsing or checking here. On OK the
    ''' game list is reloaded from the reply.
    ''' </summary>
    Public Function SetCurrentDraw(ByVal gameid As String, _
                                   ByVal datedraw As String, _
                                   ByVal drawsched As String, _
                                   ByVal disablebet As Boolean) As JObject

        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("set_current_draw"))
            requestData.Add("gameid", gameid)
            requestData.Add("datedraw", datedraw)
            requestData.Add("drawsched", drawsched)
            ' disablebet goes through the same implicit Boolean-to-String conversion as in
            ' SetGameInfo, so the form value is "True" or "False".
            requestData.Add("disablebet", disablebet)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameList = ConvertJsonToData(JsonToken(json, "game_list"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Posts the live-draw video id, title and image URL for one game. The strings pass through
    ''' unchanged, and UploadValues form-encodes any spaces or symbols in the title or URL. On OK
    ''' the game list is reloaded.
    ''' </summary>
    Public Function SetVideoLiveDraw(ByVal gameid As String, _
                                     ByVal videoid As String, _
                                     ByVal video_title As String, _
                                     ByVal video_image_url As String) As JObject

        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("set_video_live_draw"))
            requestData.Add("gameid", gameid)
            requestData.Add("videoid", videoid)
            requestData.Add("video_title", video_title)
            requestData.Add("video_image_url", video_image_url)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameList = ConvertJsonToData(JsonToken(json, "game_list"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Requests deletion of one game by id and reloads DataGameList from the reply on OK. The
    ''' returned JObject still carries status and message, so the caller can tell a refused delete
    ''' from a successful one.
    ''' </summary>
    Public Function DeleteGame(ByVal gameid As String) As JObject
        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("delete_game"))
            requestData.Add("gameid", gameid)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameList = ConvertJsonToData(JsonToken(json, "game_list"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads the draw schedule of one game into DataGameSchedule and returns that table.
    ''' </summary>
    Public Function FetchGameSchedule(ByVal gameid As String) As DataTable
        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("load_schedule"))
            requestData.Add("gameid", gameid)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    ' Clearing first matters when ConvertJsonToData throws. DataGameSchedule is
                    ' then left as Nothing instead of still holding the schedule of the previously
                    ' loaded game.
                    DataGameSchedule = Nothing
                    DataGameSchedule = ConvertJsonToData(JsonToken(json, "game_schedule"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The table is cleared only on OK. On a non-fatal ERROR the previous DataGameSchedule
            ' is returned, and it may belong to a different game.
            Return DataGameSchedule
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves a schedule for one game. data is sent as one caller-prepared string; nothing here
    ''' checks it beyond the form encoding, so its layout is agreed between caller and server. On OK
    ''' the schedule table is replaced from the reply.
    ''' </summary>
    Public Function SaveGameDrawSchedule(ByVal gameid As String, ByVal data As String) As JObject
        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("save_game_schedule"))
            requestData.Add("gameid", gameid)
            requestData.Add("data", data)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameSchedule = ConvertJsonToData(JsonToken(json, "game_schedule"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads the limits for one operator and game into DataGameLimit. Only a reply with status OK
    ''' produces a table.
    ''' </summary>
    Public Function FetchGameLimit(ByVal operatorid As String, ByVal gameid As String) As DataTable
        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("load_game_limit"))
            requestData.Add("operatorid", operatorid)
            requestData.Add("gameid", gameid)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameLimit = ConvertJsonToData(JsonToken(json, "game_limit"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    ' This line is reached only for non-fatal error codes, because the fatal ones
                    ' end the application above. The load functions show the server's message
                    ' themselves, while the save functions leave that to the caller.
                    XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                End If
            End If
            ' A non-fatal ERROR returns Nothing, since DataGameLimit may belong to a different
            ' operator or game.
            Return If(JsonToken(json, "status") = "OK", DataGameLimit, Nothing)
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves limits for one operator and game from a caller-built data string. On OK DataGameLimit
    ''' is refreshed from the reply, and the JObject goes back to the caller.
    ''' </summary>
    Public Function SaveGameLimit(ByVal operatorid As String, ByVal gameid As String, ByVal data As String) As JObject
        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("save_game_limit"))
            requestData.Add("operatorid", operatorid)
            requestData.Add("gameid", gameid)
            requestData.Add("data", data)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameLimit = ConvertJsonToData(JsonToken(json, "game_limit"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads sold-out numbers for one operator and game into DataGameSoldout. After a non-fatal
    ''' ERROR Nothing is returned.
    ''' </summary>
    Public Function FetchGameSoldout(ByVal operatorid As String, ByVal gameid As String) As DataTable
        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("load_game_soldout"))
            requestData.Add("operatorid", operatorid)
            requestData.Add("gameid", gameid)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameSoldout = ConvertJsonToData(JsonToken(json, "game_soldout"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    ' This follows the same pattern as FetchGameLimit: a non-fatal ERROR is shown
                    ' here, and the check below then returns Nothing.
                    XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                End If
            End If
            ' Example: status "OK" returns the new table. Status "ERROR" with any code other than
            ' the three fatal ones shows the message once and returns Nothing. A reply with some
            ' other status shows nothing and also returns Nothing.
            Return If(JsonToken(json, "status") = "OK", DataGameSoldout, Nothing)
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves sold-out numbers for one operator and game from a caller-built data string. On OK
    ''' DataGameSoldout is refreshed from the reply, and the JObject is returned for the caller to
    ''' check.
    ''' </summary>
    Public Function SaveGameSoldout(ByVal operatorid As String, ByVal gameid As String, ByVal data As String) As JObject
        Try
            Dim requestData = New NameValueCollection
            requestData.Add("x", encrypt("save_game_soldout"))
            requestData.Add("operatorid", operatorid)
            requestData.Add("gameid", gameid)
            requestData.Add("data", data)
            requestData.Add("userid", globaluserid)
            requestData.Add("sessionid", globalsessionid)

            Dim client = New WebClient()
            Dim response = client.UploadValues(globalServerURL & apiGames, "POST", requestData)
            Dim rawresp = Encoding.Default.GetString(response)

            Dim json = JObject.Parse(rawresp.Trim)
            If Not json Is Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataGameSoldout = ConvertJsonToData(JsonToken(json, "game_soldout"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

End Module
