' The server's refusals the program rests on (licence, session, blocked account, duplicate user name). Where the
' program's own function would end the process on the reply (End), the request is posted here as it posts it.
Public Class ServerTests
    ''' <summary>Posts x=Encrypt(action) plus the fields to the endpoint, as the program's modules do.</summary>
    Private Shared Function Post(endpoint As String, action As String, ParamArray fields As String()) As JObject
        Dim data As New Collections.Specialized.NameValueCollection From {{"x", Security.Encrypt(action)}}
        For i = 0 To fields.Length - 2 Step 2
            data.Add(fields(i), fields(i + 1))
        Next
        Using client As New Net.WebClient()
            Return JObject.Parse(Text.Encoding.Default.GetString(client.UploadValues(globalServerURL & endpoint, "POST", data)))
        End Using
    End Function

    <Fact>
    Public Sub LicenceCheckIsRefusedWhateverIsSent()
        Begin()
        For Each version In {ConvertDate(dversion), "2099-12-31", ""}
            Dim j = Post(apiLogin, "check_license", "dversion", version, "userid", "1", "sessionid", "x")
            Assert.Equal("BLOCKED", JsonToken(j, "status"))
            Assert.NotEqual("", JsonToken(j, "message"))
        Next
    End Sub

    <Fact>
    Public Sub WrongSessionAndBlockedAccountAnswerTheCodesThatEndTheProgram()
        SignInRoot()
        Assert.Equal("session", JsonToken(Post(apiAdmin, "load_admin", "userid", globaluserid, "sessionid", "not-" & globalSessionid), "errorcode"))

        Assert.Equal("OK", JsonToken(Admin.setAdminAccount(False, "", "Clerk One", "09170000001", "clerk@example.com", "clerk1", "clerkpass", False, False, False, False, ""), "status"))
        Dim clerk = DataAdmins.Select("username = 'clerk1'")(0)
        Assert.Equal("OK", JsonToken(Admin.setBlockAdmin(clerk("id").ToString(), "Clerk One", "", "Testing"), "status"))
        Dim j = Post(apiLogin, "login_admin", "username", "clerk1", "password", "clerkpass")
        Assert.Equal("ERROR", JsonToken(j, "status"))
        Assert.Equal("blocked", JsonToken(j, "errorcode"))
    End Sub

    <Fact>
    Public Sub AdminWithATakenUserNameIsRefused()
        SignInRoot()
        Dim j = Admin.setAdminAccount(False, "", "Second Root", "09170000002", "r2@example.com", "root", "rootpass2", False, False, False, False, "")
        Assert.Equal("ERROR", JsonToken(j, "status"))
        Assert.Equal("Username root is already taken.", JsonToken(j, "message"))
        Assert.Equal(1, Admin.FetchAdminAccounts().Rows.Count)
    End Sub
End Class
