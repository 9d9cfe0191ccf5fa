''' <summary>
''' Municipal and barangay lists on the area endpoint. As in the other modules, every request posts
''' the encrypted action in "x" plus the userid and sessionid. Each reply with status OK carries
''' the full list ("municipal" or "barangay"), which replaces DataMunicipal or DataBarangay, so
''' the forms can redraw from those tables after a change without fetching again.
''' </summary>
Module Area

    Public Function FetchMunicipal() As DataTable
        Try
            AreaRequest("load_municipal", New Specialized.NameValueCollection)
            Return DataMunicipal
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' mode is "add" (muncode "") or "edit".
    ''' </summary>
    Public Function SetMunicipal(mode As String, muncode As String, municipal As String) As Newtonsoft.Json.Linq.JObject
        Try
            Return AreaRequest("set_municipal", New Specialized.NameValueCollection From {
                {"mode", mode}, {"muncode", muncode}, {"municipal", municipal}})
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Function DeleteMunicipal(muncode As String) As Newtonsoft.Json.Linq.JObject
        Try
            Return AreaRequest("delete_municipal", New Specialized.NameValueCollection From {{"muncode", muncode}})
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads the barangays of every municipal; the forms filter them by muncode.
    ''' </summary>
    Public Function FetchBarangay() As DataTable
        Try
            AreaRequest("load_barangay", New Specialized.NameValueCollection)
            Return DataBarangay
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' mode is "add" (brgycode "") or "edit".
    ''' </summary>
    Public Function SetBarangay(mode As String, brgycode As String, muncode As String, barangay As String) As Newtonsoft.Json.Linq.JObject
        Try
            Return AreaRequest("set_barangay", New Specialized.NameValueCollection From {
                {"mode", mode}, {"brgycode", brgycode}, {"muncode", muncode}, {"barangay", barangay}})
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Function DeleteBarangay(brgycode As String) As Newtonsoft.Json.Linq.JObject
        Try
            Return AreaRequest("delete_barangay", New Specialized.NameValueCollection From {{"brgycode", brgycode}})
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Posts one action and returns the parsed reply. On OK the list in the reply replaces the
    ''' cached table; on ERROR with code session, maintenance or blocked the message is shown and
    ''' the process ends. Other errors are left to the caller.
    ''' </summary>
    Private Function AreaRequest(action As String, parameters As Specialized.NameValueCollection) As Newtonsoft.Json.Linq.JObject
        parameters.Add("x", Encrypt(action))
        parameters.Add("userid", globaluserid)
        parameters.Add("sessionid", globalSessionid)
        Dim web As New Net.WebClient()
        Dim resp As Byte() = web.UploadValues(globalServerURL & apiArea, "POST", parameters)
        Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(System.Text.Encoding.Default.GetString(resp).Trim)
        If obj IsNot Nothing Then
            If JsonToken(obj, "status") = "OK" Then
                If obj("municipal") IsNot Nothing Then DataMunicipal = ConvertJsonToData(JsonToken(obj, "municipal"))
                If obj("barangay") IsNot Nothing Then DataBarangay = ConvertJsonToData(JsonToken(obj, "barangay"))
            ElseIf JsonToken(obj, "status") = "ERROR" Then
                If JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked" Then
                    XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                    End
                End If
            End If
        End If
        Return obj
    End Function

End Module
