''' <summary>
''' Fetches sales data from the server's sales endpoint: each function posts a form holding an
''' encrypted action name and the global user and session ids, parses the JSON reply, and converts
''' one named array into a DataTable. On an OK reply the table goes into module-level state
''' (DataFilterBarangay, DataFilterMunicipal, DataFilterGencoor, DataGameSales), which callers and
''' later calls share. An ERROR reply whose errorcode is session, maintenance or blocked shows the
''' server's message and ends the whole application with End. A network or parse failure is caught,
''' shown in a message box, and returned as Nothing.
''' </summary>
Module Sales

    Public Function FetchBarangayFilter() As DataTable
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            ' Only the x value passes through Encrypt; userid and sessionid go out as plain form
            ' fields.
            post.Add("x", Encrypt("load_filter_barangay"))
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            ' UploadValues sends the collection as a form-encoded POST and blocks until the reply
            ' arrives; an HTTP error status throws a WebException, which the Catch below handles.
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiSales, "POST", post)
            ' The reply bytes are decoded with the platform default encoding, not with an encoding
            ' taken from the response headers.
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            ' Trim removes surrounding whitespace before parsing; a reply that is not a JSON
            ' object makes Parse throw, which also ends up in the Catch.
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    ' The stored table is replaced only by an OK reply.
                    DataFilterBarangay = ConvertJsonToData(JsonToken(obj, "filter"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    ' These three codes are treated as fatal; End stops the process at once, so
                    ' neither the Return nor the Catch runs afterwards.
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The stored table is returned even for an ERROR with some other code, or for any
            ' other status, so the caller then gets whatever DataFilterBarangay held before this
            ' call.
            Return DataFilterBarangay
        Catch ex As Exception
            ' Any exception, including a failed parse, is shown to the user and turned into
            ' Nothing; the stored table keeps its old value.
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same flow as FetchBarangayFilter, but with the load_filter_municipal action; the filter
    ''' array is kept in DataFilterMunicipal, and that table is returned for every non-fatal reply.
    ''' </summary>
    Public Function FetchMunicipalFilter() As DataTable
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            post.Add("x", Encrypt("load_filter_municipal"))
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiSales, "POST", post)
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    DataFilterMunicipal = ConvertJsonToData(JsonToken(obj, "filter"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return DataFilterMunicipal
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same flow again with load_filter_gencoor, storing the filter array in DataFilterGencoor.
    ''' </summary>
    Public Function FetchGencoorFilter() As DataTable
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            post.Add("x", Encrypt("load_filter_gencoor"))
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiSales, "POST", post)
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    DataFilterGencoor = ConvertJsonToData(JsonToken(obj, "filter"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return DataFilterGencoor
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' All filter arguments are posted exactly as given, with no checks, and the game_sales array
    ''' of an OK reply is stored in DataGameSales.
    ''' </summary>
    Public Function FetchGameSales(operatorid As String, mode As String, gameid As String, date_from As String, date_to As String, draw As String, consolidated As Boolean) As DataTable
        Try
            Dim webClient As New System.Net.WebClient
            Dim post As New System.Collections.Specialized.NameValueCollection()
            post.Add("x", Encrypt("load_game_sales"))
            post.Add("operatorid", operatorid)
            post.Add("mode", mode)
            post.Add("gameid", gameid)
            post.Add("date_from", date_from)
            post.Add("date_to", date_to)
            post.Add("draw", draw)
            ' CStr turns the Boolean into "True" or "False", so consolidated = True is sent as the
            ' text True.
            post.Add("consolidated", CStr(consolidated))
            post.Add("userid", globaluserid)
            post.Add("sessionid", globalSessionid)
            Dim response() As Byte = webClient.UploadValues(globalServerURL & apiSales, "POST", post)
            Dim result As String = System.Text.Encoding.Default.GetString(response)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(result.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    DataGameSales = ConvertJsonToData(JsonToken(obj, "game_sales"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                    ' This line runs only for ERROR codes other than the three fatal ones, because
                    ' End never returns; the user sees the server's message.
                    XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                End If
            End If
            ' Unlike the filter functions, this returns the table only on OK; for an ERROR or any
            ' other status it returns Nothing and leaves DataGameSales as it was.
            Return If(JsonToken(obj, "status") = "OK", DataGameSales, Nothing)
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function


End Module
