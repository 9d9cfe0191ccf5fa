''' <summary>
''' Sends report requests to the server and turns the JSON replies into tables. Both functions post
''' a form holding the action name passed through Encrypt, plus the global user and session ids,
''' then branch on the reply's status field. On ERROR, the errorcode session, maintenance or blocked
''' shows the server message and ends the whole application through End. Any exception is shown to
''' the user and becomes a Nothing return.
''' </summary>
Module Reports
    Public Function FetchReportTemplate() As DataTable
        Try
            Dim Req As New Specialized.NameValueCollection From {
                {"x", Encrypt("report_template")},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim web As New Net.WebClient()
            ' The reply bytes are decoded with Encoding.Default and trimmed, so whitespace around
            ' the JSON text does not reach JObject.Parse.
            Dim resp As Byte() = web.UploadValues(globalServerURL + apiReport, "POST", Req)
            Dim resultString As String = System.Text.Encoding.Default.GetString(resp)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(resultString.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    DataReportTemplate = New DataTable()
                    DataReportTemplate = ConvertJsonToData(JsonToken(obj, "report_template"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    ' Only these three codes stop the program; any other ERROR reply falls through
                    ' with no message shown.
                    If (JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked") Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' DataReportTemplate is shared module state, so an ERROR with another code hands back
            ' whatever table an earlier successful call stored.
            Return DataReportTemplate
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' RowList is filled from the reply's report key and ColumnList from its column key; each
    ''' filter is sent as the caller's string.
    ''' </summary>
    Public Function FetchReport(report As String, operatorid As String, gameid As String, date_from As String, date_to As String, draw As String)
        Try
            Dim reportClass As New ClassReport.ReportClass
            Dim Req As New Specialized.NameValueCollection From {
                {"x", Encrypt(report)},
                {"operatorid", operatorid},
                {"gameid", gameid},
                {"date_from", date_from},
                {"date_to", date_to},
                {"draw", draw},
                {"userid", globaluserid},
                {"sessionid", globalSessionid}
            }
            Dim web As New Library.BigWebClient()
            Dim resp As Byte() = web.UploadValues(globalServerURL + apiReport, "POST", Req)
            Dim resultString As String = System.Text.Encoding.Default.GetString(resp)
            Dim obj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(resultString.Trim)
            If obj IsNot Nothing Then
                If JsonToken(obj, "status") = "OK" Then
                    reportClass.RowList = ConvertJsonToData(JsonToken(obj, "report"))
                    reportClass.ColumnList = ConvertJsonToData(JsonToken(obj, "column"))
                ElseIf JsonToken(obj, "status") = "ERROR" Then
                    If (JsonToken(obj, "errorcode") = "session" Or JsonToken(obj, "errorcode") = "maintenance" Or JsonToken(obj, "errorcode") = "blocked") Then
                        XtraMessage(JsonToken(obj, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' On a reply that is not OK, the object still comes back, with neither list set by
            ' this call.
            Return reportClass
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

End Module
