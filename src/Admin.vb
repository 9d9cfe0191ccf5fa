' Wraps the server's admin-account actions as blocking form POSTs from this client. Every function
' builds a NameValueCollection holding an encrypted action name under "x", the caller's fields,
' and the global userid and sessionid. It posts the collection to globalServerURL & apiAdmin and
' parses the reply as a JObject. On status OK, most functions rebuild a shared module-level table
' (DataAdmins or DataAppAdmin) from that same reply, so screens reading those tables see the
' server's current list without a second fetch. A session, maintenance or blocked error shows the
' message and ends the program; any exception shows its message and yields Nothing.
Imports System.Collections.Specialized
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq

Module Admin
    ''' <summary>
    ''' Returns the shared DataAdmins table rather than a local. When the reply is OK, the table is
    ''' first rebuilt from the reply's "admin" value. On any other status, or on an ERROR with a
    ''' non-fatal errorcode, the table left by an earlier call comes back unchanged, so a stale list
    ''' can look like a fresh one.
    ''' </summary>
    Public Function FetchAdminAccounts() As DataTable
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            ' Only the action name goes through Encrypt. Every other field, including userid and
            ' sessionid, is sent as a plain form value.
            data.Add("x", Encrypt("load_admin"))
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            ' UploadValues form-encodes the collection and blocks the calling thread until the
            ' server answers. A network failure or HTTP error status throws a WebException, which
            ' ends in the Catch below.
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            ' The reply bytes are decoded with Encoding.Default, so the text read depends on the
            ' machine's default encoding and not on any charset the server declares.
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            ' Trimming removes surrounding whitespace before parsing. JObject.Parse throws on text
            ' that is not a JSON object, such as an HTML error page, and that exception is shown
            ' and turns into a Nothing return.
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataAdmins = ConvertJsonToData(JsonToken(json, "admin"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    ' Or evaluates all three comparisons. Only these three errorcodes are fatal;
                    ' any other ERROR code falls through, so the caller still gets a value back.
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        ' The End statement after this message stops the whole application
                        ' immediately, so neither this function nor its caller continues and
                        ' nothing is returned.
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return DataAdmins
        Catch ex As Exception
            ' Callers must test for Nothing here, since a failed request yields Nothing rather
            ' than an empty table.
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sends the reason and operatorid along with the account's id and fullname. On OK, it replaces
    ''' DataAdmins with the list carried in the same reply. The whole JObject is returned so the
    ''' caller can read status and message itself.
    ''' </summary>
    Public Function setBlockAdmin(ByVal accountid As String, ByVal fullname As String, ByVal operatorid As String, ByVal reason As String) As JObject
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("block_admin"))
            data.Add("id", accountid)
            data.Add("fullname", fullname)
            data.Add("operatorid", operatorid)
            data.Add("reason", reason)
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    ' The list is replaced only on OK; after a non-fatal ERROR, DataAdmins keeps
                    ' whatever an earlier call stored.
                    DataAdmins = ConvertJsonToData(JsonToken(json, "admin"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' The reply is returned even for a non-fatal ERROR, so a non-Nothing result does not
            ' mean success; callers must read its status.
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Mirrors setBlockAdmin with the "unblock_admin" action, sending only the id and fullname, and
    ''' refreshes DataAdmins the same way on OK.
    ''' </summary>
    Public Function setUnblockAdmin(ByVal accountid As String, ByVal fullname As String) As JObject
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("unblock_admin"))
            data.Add("id", accountid)
            data.Add("fullname", fullname)
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataAdmins = ConvertJsonToData(JsonToken(json, "admin"))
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
    ''' Only the id is sent, unlike block and unblock, which also send fullname. An OK reply
    ''' refreshes DataAdmins from its "admin" value.
    ''' </summary>
    Public Function DeleteAdmin(ByVal id As String) As JObject
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("delete_admin"))
            data.Add("id", id)
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataAdmins = ConvertJsonToData(JsonToken(json, "admin"))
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
    ''' One action, "set_admin_info", receives both the edit flag and the full account record. The
    ''' edit flag, the four Boolean permissions, and the password exactly as passed in all go to the
    ''' server as form fields.
    ''' </summary>
    Public Function setAdminAccount(ByVal edit As Boolean, ByVal id As String, ByVal fullname As String, ByVal mobile As String, ByVal email As String, ByVal username As String, ByVal password As String,
                                    ByVal superadmin As Boolean, ByVal allow_add As Boolean, ByVal allow_edit As Boolean, ByVal allow_delete As Boolean, ByVal allow_menu_access As String) As JObject
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("set_admin_info"))
            ' A Boolean is converted implicitly to String when added, so True arrives as "True"
            ' and False as "False", not as 1 or 0. The same applies to superadmin and the three
            ' allow_ flags below.
            data.Add("edit", edit)
            data.Add("id", id)
            data.Add("fullname", fullname)
            data.Add("mobile", mobile)
            data.Add("email", email)
            data.Add("username", username)
            data.Add("password", password)
            data.Add("superadmin", superadmin)
            data.Add("allow_add", allow_add)
            data.Add("allow_edit", allow_edit)
            data.Add("allow_delete", allow_delete)
            ' allow_menu_access is already a String and is sent without any checking or
            ' reformatting here.
            data.Add("allow_menu_access", allow_menu_access)
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    ' After a save, the refreshed list comes from this reply, so DataAdmins
                    ' reflects the server's result for the added or edited account.
                    DataAdmins = ConvertJsonToData(JsonToken(json, "admin"))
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
    ''' Updates the profile of the account in globaluserid. It is one of two functions here that
    ''' never touch DataAdmins or DataAppAdmin, so a table already holding this account keeps its
    ''' old values until another call refreshes it.
    ''' </summary>
    Public Function UpdateAccountProfile(ByVal fullname As String, ByVal mobile As String, ByVal email As String, ByVal username As String) As JObject
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("update_profile_info"))
            data.Add("fullname", fullname)
            data.Add("mobile", mobile)
            data.Add("email", email)
            data.Add("username", username)
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                ' Only ERROR is examined: an OK reply is simply returned, and the caller learns
                ' the outcome from the JObject.
                If JsonToken(json, "status") = "ERROR" Then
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
    ''' Both passwords travel as plain form fields in the POST body. Whether the old password
    ''' matched is known only from the status and message in the returned JObject.
    ''' </summary>
    Public Function ChangeProfilePassword(ByVal old_password As String, ByVal new_password As String) As JObject
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("update_profile_password"))
            data.Add("old_password", old_password)
            data.Add("new_password", new_password)
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                ' A wrong old password is not among the three fatal codes, so it comes back as a
                ' normal ERROR reply instead of ending the program.
                If JsonToken(json, "status") = "ERROR" Then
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
    ''' Works like FetchAdminAccounts, but reads the reply's "app_admin" value into the separate
    ''' shared table DataAppAdmin. The same stale-table rule applies on a non-OK reply.
    ''' </summary>
    Public Function FetchAppAdmin() As DataTable
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("load_app_admin"))
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    ' DataAppAdmin is rebuilt only on OK, and the shared table is returned either
                    ' way.
                    DataAppAdmin = ConvertJsonToData(JsonToken(json, "app_admin"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            Return DataAppAdmin
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' mode is a free string passed through unchanged for the server to interpret. This action keys
    ''' the account as "accountid", whereas the admin functions above send "id".
    ''' </summary>
    Public Function setAppAdminInfo(ByVal mode As String, ByVal accountid As String, ByVal fullname As String, ByVal mobile As String, ByVal username As String, ByVal password As String) As JObject
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("set_app_admin_info"))
            data.Add("mode", mode)
            data.Add("accountid", accountid)
            data.Add("fullname", fullname)
            data.Add("mobile", mobile)
            data.Add("username", username)
            ' As in setAdminAccount, the password goes out exactly as the caller supplied it.
            data.Add("password", password)
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    ' On OK, the refreshed app-admin list is read from this same reply, keeping
                    ' DataAppAdmin in step without calling FetchAppAdmin.
                    DataAppAdmin = ConvertJsonToData(JsonToken(json, "app_admin"))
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
    ''' Sends the accountid and fullname with the "delete_app_admin" action. An OK reply replaces
    ''' DataAppAdmin with the remaining list from the same response.
    ''' </summary>
    Public Function SetDeleteAppAdmin(ByVal accountid As String, ByVal fullname As String) As JObject
        Try
            Dim data As NameValueCollection = New NameValueCollection()
            data.Add("x", Encrypt("delete_app_admin"))
            data.Add("accountid", accountid)
            data.Add("fullname", fullname)
            data.Add("userid", globaluserid)
            data.Add("sessionid", globalSessionid)
            Dim client As WebClient = New WebClient()
            Dim result As Byte() = client.UploadValues(globalServerURL & apiAdmin, "POST", data)
            Dim responseString As String = Encoding.Default.GetString(result)
            Dim json As JObject
            json = JObject.Parse(responseString.Trim())
            If json IsNot Nothing Then
                If JsonToken(json, "status") = "OK" Then
                    DataAppAdmin = ConvertJsonToData(JsonToken(json, "app_admin"))
                ElseIf JsonToken(json, "status") = "ERROR" Then
                    If JsonToken(json, "errorcode") = "session" Or JsonToken(json, "errorcode") = "maintenance" Or JsonToken(json, "errorcode") = "blocked" Then
                        XtraMessage(JsonToken(json, "message"), MessageBoxIcon.Error)
                        End
                    End If
                End If
            End If
            ' As elsewhere, the full reply is returned for the caller to check status, because a
            ' non-fatal ERROR also reaches this line.
            Return json
        Catch ex As Exception
            XtraMessage(ex.Message, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
End Module
