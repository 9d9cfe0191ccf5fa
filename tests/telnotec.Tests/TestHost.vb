' Shared set-up for the tests: the stand-in server runs in-process on a free loopback port with the
' program's server URL pointed at it, message boxes are answered without a dialog, and all window work
' runs on one UI thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestHost
    Public ReadOnly Server As StandIn.JspServer = StartServer()
    ''' <summary>Every message the program showed since Begin, as "caption: text".</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to Yes/No questions.</summary>
    Public Answer As DialogResult = DialogResult.Yes

    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly UiThread As Threading.Thread = StartUi()

    Private Function StartServer() As StandIn.JspServer
        Dim s As New StandIn.JspServer()
        s.Start("127.0.0.1", 0)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() s.Stop()
        Return s
    End Function

    ''' <summary>The UI thread makes the first control of the process, so that WinForms posts its
    ''' background events (WebClient progress and completion) to this thread.</summary>
    Private Function StartUi() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          For Each a In Work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub)
        t.IsBackground = True
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Work.Add(Sub() Call New Control().CreateControl())
        Return t
    End Function

    ''' <summary>Runs the work on the UI thread and waits for it; its exception is rethrown here.</summary>
    Public Sub OnUi(work As Action)
        If Threading.Thread.CurrentThread Is UiThread Then
            work()
            Return
        End If
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            TestHost.Work.Add(Sub()
                                  Try
                                      work()
                                  Catch ex As Exception
                                      failure = ex
                                  End Try
                                  done.Set()
                              End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>A fresh server state, the program pointed at it, no session, no cached tables and no
    ''' dashboard window left from an earlier test.</summary>
    Public Sub Begin()
        Server.Reset()
        For Each f In GetType(MainModule).GetFields().Where(Function(x) x.FieldType Is GetType(DataTable))
            f.SetValue(Nothing, Nothing)
        Next
        OnUi(Sub() If telnotec.My.MyProject.Forms.MainDashboard IsNot Nothing Then telnotec.My.MyProject.Forms.MainDashboard = Nothing)
        globalServerURL = Server.Url
        selectedgame = ""
        globaluserid = ""
        globalSessionid = ""
        globalUsername = ""
        Messages.Clear()
        Answer = DialogResult.Yes
        DevExpress.XtraEditors.XtraMessageBox.Responder =
            Function(text, caption, buttons, icon)
                Messages.Add(caption & ": " & text)
                Return If(buttons = MessageBoxButtons.YesNo, Answer, DialogResult.OK)
            End Function
    End Sub

    ''' <summary>Creates the root account and signs in with it through the program's own Login module, on
    ''' the UI thread (default form instances are per thread).</summary>
    Public Function SignInRoot(Optional password As String = "rootpass") As JObject
        Begin()
        Dim j As JObject = Nothing
        OnUi(Sub()
                 Login.AddRootAccount("Root Admin", "Town Hall", "09171234567", "root@example.com", password)
                 j = Login.LoginRequest("root", password)
                 Login.LoadProfileInformation(j)
             End Sub)
        Return j
    End Function

    ''' <summary>The dashboard's default instance, as the program's own code reaches it on the UI thread.</summary>
    Public Function Dashboard() As MainDashboard
        Dim d As MainDashboard = Nothing
        OnUi(Sub() d = telnotec.My.MyProject.Forms.MainDashboard)
        Return d
    End Function

    ''' <summary>The last message shown, or "" when none.</summary>
    Public Function LastMessage() As String
        Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
    End Function
End Module
