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

    ''' <summary>Runs the work with the program pointed at a loopback listener that answers index.jsp, and every
    ''' action with the body (a non-fatal ERROR, or a page that is not JSON); then points it back at the server.</summary>
    Public Sub Replying(body As String, work As Action)
        Dim l As New Net.HttpListener()
        Dim url = "http://127.0.0.1:" & StandIn.JspServer.FreePort() & "/"
        l.Prefixes.Add(url)
        l.Start()
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              While True
                                                  Dim c = l.GetContext()
                                                  Dim b = Text.Encoding.UTF8.GetBytes(If(c.Request.Url.AbsolutePath.EndsWith("index.jsp"), "<html>OK</html>", body))
                                                  c.Response.OutputStream.Write(b, 0, b.Length)
                                                  c.Response.Close()
                                              End While
                                          Catch
                                          End Try
                                      End Sub) With {.IsBackground = True}
        t.Start()
        globalServerURL = url
        Try
            work()
        Finally
            globalServerURL = Server.Url
            l.Close()
        End Try
    End Sub

    ''' <summary>True while the loading indicator (the wait form) is shown.</summary>
    Public Function Loading() As Boolean
        Return Application.OpenForms.OfType(Of WaitForm1)().Any()
    End Function

    ''' <summary>The last message shown, or "" when none.</summary>
    Public Function LastMessage() As String
        Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
    End Function

    ''' <summary>Types the user name and password into the login window and presses its button.</summary>
    Public Sub SignIn(user As String, password As String)
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmLogin
                 f.Show()
                 f.txtUsername.Text = user
                 f.txtPassword.Text = password
                 f.cmdLogin.PerformClick()
             End Sub)
    End Sub

    ''' <summary>The dashboard's default instance of the UI thread, shown.</summary>
    Public Function Shown() As MainDashboard
        Dim d As MainDashboard = Nothing
        OnUi(Sub()
                 d = Dashboard()
                 d.Show()
             End Sub)
        Return d
    End Function

    ''' <summary>The dashboard shown, with the menu item that opens a tab clicked.</summary>
    Public Function OpenTab(item As Func(Of MainDashboard, ToolStripItem)) As MainDashboard
        Dim d = Shown()
        OnUi(Sub() item(d).PerformClick())
        Return d
    End Function

    ''' <summary>The values of one field over a grid view's rows, in row order.</summary>
    Public Function CellValues(view As GridView, field As String) As Object()
        Return Enumerable.Range(0, view.RowCount).Select(Function(r) view.GetRowCellValue(r, field)).ToArray()
    End Function

    ''' <summary>The values of one field over a grid view's rows, as text.</summary>
    Public Function Cells(view As GridView, field As String) As String()
        Return CellValues(view, field).Select(Function(x) CStr(x)).ToArray()
    End Function

    ''' <summary>The values of one field over a table's rows, as text.</summary>
    Public Function Cells(table As DataTable, field As String) As String()
        Return table.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(field))).ToArray()
    End Function

    ''' <summary>The sum of one field over a grid view's rows, as its footer shows it.</summary>
    Public Function Total(view As GridView, field As String) As String
        Return Cells(view, field).Sum(Function(v) CDbl(v)).ToString("n2")
    End Function

    ''' <summary>The grid control's own grid (not its new-item strip).</summary>
    Public Function Grid(g As GridControl) As DataGridView
        Return g.Controls.OfType(Of DataGridView)().First(Function(x) x.Name <> "NewItemRow")
    End Function

    ''' <summary>The style the grid paints a cell with, after the form's RowCellStyle handler.</summary>
    Public Function CellStyle(g As GridControl, row As Integer, field As String) As DataGridViewCellStyle
        Dim dgv = Grid(g)
        Dim col = dgv.Columns.Cast(Of DataGridViewColumn).First(Function(c) CType(c.Tag, Columns.GridColumn).FieldName = field)
        Dim style As DataGridViewCellStyle = Nothing
        Dim look As DataGridViewCellFormattingEventHandler = Sub(s, e) If e.RowIndex = row AndAlso e.ColumnIndex = col.Index Then style = e.CellStyle
        AddHandler dgv.CellFormatting, look
        Dim unused = dgv(col.Index, row).FormattedValue
        RemoveHandler dgv.CellFormatting, look
        Return style
    End Function

    ''' <summary>Sends a key to the form's ProcessCmdKey, as a key press reaches its shortcuts.</summary>
    Public Sub PressKey(f As Form, key As Keys)
        GetType(Form).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {New Message(), key})
    End Sub

    ''' <summary>The receipt lines POSPrint last sent to the printer (POSPrinterSetup keeps them for its PrintPage).</summary>
    Public Function Receipt() As List(Of String)
        Return CType(GetType(MainModule).Assembly.GetType("telnotec.POSPrinterSetup").GetField("printLines", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), List(Of String))
    End Function
End Module
