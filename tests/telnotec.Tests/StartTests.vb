' Start-up and sign-in (J1-J5, J10, J11, J67, J69) through the program's own start-up handler and forms.
Public Class StartTests
    ' The program's config path: beside the running exe, named after it (here telnotec.Tests.config).
    Private Shared ReadOnly ConfigCopy As String = appconfig

    ''' <summary>
    ''' Runs the program's start-up handler directly, with no config beside the program, and checks
    ''' which form it picks as the main form.
    ''' </summary>
    <Fact>
    Public Sub FirstStartWithoutConfigOpensTheActivationWindowAfterTheSplash()
        Begin()
        ' The start-up handler decides on a first start by this file's absence, so deleting it
        ' makes the result independent of earlier tests or runs.
        If File.Exists(ConfigCopy) Then File.Delete(ConfigCopy)
        OnUi(Sub()
                 Dim app As New telnotec.My.MyApplication()
                 ' MyApplication_Startup is non-public, so it is invoked by reflection; the
                 ' application is passed as the sender, with an empty command line as the start-up
                 ' arguments.
                 GetType(telnotec.My.MyApplication).GetMethod("MyApplication_Startup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                     Invoke(app, New Object() {app, New ApplicationServices.StartupEventArgs(New Collections.ObjectModel.ReadOnlyCollection(Of String)(New String() {}))})
                 ' MainForm is a non-public property of WindowsFormsApplicationBase, read by
                 ' reflection to see the form the handler assigned.
                 Dim main = GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app)
                 Assert.IsType(Of frmConfigFile)(main)
                 ' No Intro form may still be open once the handler returns.
                 Assert.Empty(Application.OpenForms.OfType(Of Intro)())
                 ' No application message loop ever shows or closes this form, so it is disposed
                 ' here to keep it out of later tests.
                 CType(main, Form).Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub ActivationCopiesAValidConfigBesideTheProgramAndRefusesAnInvalidOne()
        Begin()
        ' A unique folder under the temp path, so parallel or repeated runs never share files.
        Dim dir = Path.Combine(Path.GetTempPath(), "telnotec-start-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim bad = Path.Combine(dir, "bad.config")
            File.WriteAllText(bad, "not a config" & Environment.NewLine)
            ' Activate(bad, False) requires the window to stay open after the refusal; the invalid
            ' file must also leave no copy beside the program.
            Assert.Equal("Error Message: Invalid config file configuration!", Activate(bad, False))
            Assert.False(File.Exists(ConfigCopy))

            ' WriteConfig writes a config that points at the in-process server and returns its
            ' path.
            Dim good = Server.WriteConfig(Path.Combine(dir, "server.config"))
            Assert.Equal("Message: System successfully activate! Please re-open system", Activate(good, True))
            ' The copy is checked against the source by its first line.
            Assert.Equal(File.ReadAllLines(good)(0), File.ReadAllLines(ConfigCopy)(0))
        Finally
            ' The copied config is removed even when an assertion fails, so the next start test
            ' sees a first start again.
            If File.Exists(ConfigCopy) Then File.Delete(ConfigCopy)
            Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>Imports the file through frmConfigFile as the first start opens it; returns the last message.</summary>
    Private Shared Function Activate(file As String, closes As Boolean) As String
        ' The window is created and used on the UI thread; closes states whether confirming must
        ' dispose it.
        OnUi(Sub()
                 Dim f As New frmConfigFile
                 f.Show()
                 f.txtFilename.Text = file
                 f.cmdConfirm.PerformClick()
                 ' A refused import leaves the window open, so it is closed here to keep later
                 ' tests free of stray windows.
                 Assert.Equal(closes, f.IsDisposed)
                 If Not f.IsDisposed Then f.Close()
             End Sub)
        ' Read after OnUi returns, so every message the confirm produced has already been
        ' recorded.
        Return LastMessage()
    End Function

    <Fact>
    Public Sub UpdaterDownloadsTheUpdateAndHandsItToTheSystemUpdater()
        Begin()
        ' Counts processes that share this test process's name, since frmUpdater checks for such
        ' processes.
        Dim name = Diagnostics.Process.GetCurrentProcess().ProcessName
        Dim same = Diagnostics.Process.GetProcessesByName(name).Length
        ' frmUpdater ends the program when another process of this name runs: never let it get there.
        If same > 1 Then Assert.Skip(same & " processes are named '" & name & "'; frmUpdater would end the test run.")
        ' frmUpdater writes the download and UpdateInfo.txt into UpdateVersion beside the running
        ' program; clearing it first keeps an old info file from ending the wait early.
        Dim dir = Path.Combine(Application.StartupPath, "UpdateVersion")
        Dim info = Path.Combine(dir, "UpdateInfo.txt")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Try
            OnUi(Sub()
                     Dim f As New frmUpdater
                     ' txtUpdateUrl and txtversion are set before Show, since the form reads them
                     ' when it starts the download.
                     f.txtUpdateUrl = Server.Url & "images/3d_banner.png"
                     f.txtversion = "24.6.1"
                     f.Show()
                     ' The download reports progress and completion through events posted to this
                     ' thread, so the loop pumps messages with DoEvents until the info file names
                     ' the file, for at most 30 seconds.
                     Dim until = Now.AddSeconds(30)
                     While Not (File.Exists(info) AndAlso File.ReadAllText(info).Contains("3d_banner.png")) AndAlso Now < until
                         Application.DoEvents()
                         Threading.Thread.Sleep(50)
                     End While
                     Assert.Equal("Downloading 100%", f.Label1.Text)
                     Assert.Equal(100, f.ProgressBar1.Value)
                     f.Close()
                 End Sub)
            ' The info file holds one line of four pipe-separated fields: the third ends with the
            ' downloaded file's name and the fourth is the version.
            Dim parts = File.ReadAllText(info).Trim().Split("|"c)
            Assert.Equal(4, parts.Length)
            Assert.EndsWith("3d_banner.png", parts(2))
            Assert.Equal("24.6.1", parts(3))
            Assert.True(New FileInfo(Path.Combine(dir, "3d_banner.png")).Length > 0)

            ' A download that fails is reported and not handed on.
            File.Delete(info)
            OnUi(Sub()
                     ' The server has no missing.png, so this download fails with a 404.
                     Dim f As New frmUpdater With {.txtUpdateUrl = Server.Url & "images/missing.png", .txtversion = "24.6.2"}
                     f.Show()
                     Dim until = Now.AddSeconds(30)
                     ' Waits for the first message or for an info file, whichever comes first; the
                     ' 30-second limit keeps a hung download from blocking the run.
                     While Messages.Count = 0 AndAlso Not File.Exists(info) AndAlso Now < until
                         Application.DoEvents()
                         Threading.Thread.Sleep(50)
                     End While
                     Assert.Contains("404", LastMessage())
                     f.Close()
                 End Sub)
            ' The failed download must not have written an info file for the updater.
            Assert.False(File.Exists(info))
        Finally
            ' Removes the update folder even after a failure.
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the root account through its form, checking each refusal on the way, then signs in
    ''' with it.
    ''' </summary>
    <Fact>
    Public Sub RootAccountFormCreatesRootThenRootSignsIn()
        Begin()
        OnUi(Sub()
                 Dim f As New frmRootAccount
                 f.Show()
                 f.txtFullname.Text = "Root Admin"
                 f.txtAddress.Text = "Town Hall"
                 f.txtMobile.Text = "09171234567"
                 f.txtEmail.Text = "root@example.com"
                 ' "abc12" is too short and "abc 1234" contains a space; both are refused with the
                 ' same message.
                 For Each pw In {"abc12", "abc 1234"}
                     f.tbNewPassword.Text = pw
                     f.tbConfirmPassword.Text = pw
                     f.cmdSave.PerformClick()
                     Assert.Equal("Error Message: Please enter password. of 6 digit required and space character not allowed", LastMessage())
                 Next
                 f.tbNewPassword.Text = "rootpass"
                 ' Passwords that differ by one character must be refused as a mismatch.
                 f.tbConfirmPassword.Text = "rootpasx"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Password mismatched.", LastMessage())

                 f.tbConfirmPassword.Text = "rootpass"
                 f.cmdSave.PerformClick()
                 ' "created", not "already exists": the refused tries created nothing.
                 Assert.Equal("Message: Root account created. Please log in with username root.", LastMessage())
                 ' On success the form hides itself and the login window's default instance is
                 ' shown.
                 Assert.False(f.Visible)
                 Dim login = telnotec.My.MyProject.Forms.frmLogin
                 Assert.True(login.Visible)
                 SignIn("root", "rootpass")
                 Assert.Equal("root", globalUsername)
                 Assert.True(Dashboard().Visible)
                 ' The hidden form is disposed, since a second instance is created below.
                 f.Dispose()

                 ' A second root account is refused and that window closes (name, mobile and email come prefilled).
                 Dim again As New frmRootAccount
                 again.Show()
                 again.txtAddress.Text = "Town Hall"
                 again.tbNewPassword.Text = "otherpass"
                 again.tbConfirmPassword.Text = "otherpass"
                 again.cmdSave.PerformClick()
                 Assert.Equal("Message: The root account already exists.", LastMessage())
                 ' After the refusal the second window disposes itself.
                 Assert.True(again.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Public Sub LoginWindowRefusesEmptyFieldsAndAWrongPassword()
        Begin()
        ' Seeded outside OnUi, because AddRootAccount only talks to the server.
        Login.AddRootAccount("Root Admin", "Town Hall", "09171234567", "root@example.com", "rootpass")
        OnUi(Sub()
                 SignIn("", "rootpass")
                 Assert.Equal("Error Message: Please enter username", LastMessage())
                 SignIn("root", "")
                 Assert.Equal("Error Message: Please enter password", LastMessage())
                 SignIn("root", "wrongpass")
                 Assert.Equal("Message: Invalid username or password.", LastMessage())
                 ' Begin cleared the user name; none of the three refused tries may set it.
                 Assert.Equal("", globalUsername)
                 Assert.True(telnotec.My.MyProject.Forms.frmLogin.Visible)
                 ' The default login window is hidden so that later tests start with it closed.
                 telnotec.My.MyProject.Forms.frmLogin.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub ChangedPasswordSignsInAndTheOldOneNoLonger()
        SignInRoot()
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmPassword
                 f.Show()
                 f.txtOldPassword.Text = "notmine1"
                 f.tbNewPassword.Text = "newpass1"
                 f.tbConfirmPassword.Text = "newpass1"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: The old password is not correct.", LastMessage())
                 f.txtOldPassword.Text = "rootpass"
                 f.cmdSave.PerformClick()
                 Assert.Equal("Message: Password changed.", LastMessage())
                 Assert.True(f.IsDisposed)
             End Sub)
        ' JsonToken reads status from the raw login reply: the new password gives OK and the old
        ' one gives ERROR.
        Assert.Equal("OK", JsonToken(Login.LoginRequest("root", "newpass1"), "status"))
        Assert.Equal("ERROR", JsonToken(Login.LoginRequest("root", "rootpass"), "status"))
    End Sub

    <Fact>
    Public Sub SignOutAsksAndOnlyYesClearsTheSessionAndShowsTheLoginWindow()
        Begin()
        Login.AddRootAccount("Root Admin", "Town Hall", "09171234567", "root@example.com", "rootpass")
        OnUi(Sub()
                 SignIn("root", "rootpass")
                 Dim d = Dashboard()
                 ' Answer is what Begin's responder returns for Yes/No questions, so No here must
                 ' cancel the sign-out.
                 Answer = DialogResult.No
                 d.SignOutToolStripMenuItem.PerformClick()
                 Assert.Equal("Question: Are you sure you want to logoff your account?", LastMessage())
                 Assert.True(d.Visible)
                 Assert.Equal("root", globalUsername)

                 Answer = DialogResult.Yes
                 d.SignOutToolStripMenuItem.PerformClick()
                 Assert.False(d.Visible)
                 Assert.Equal("", globalUsername)
                 ' Yes clears the user name, session id and the cached operator table.
                 Assert.Equal("", globalSessionid)
                 Assert.Null(DataOperators)
                 Assert.True(telnotec.My.MyProject.Forms.frmLogin.Visible)
                 telnotec.My.MyProject.Forms.frmLogin.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub ActivityLogsListTheServerRowsOfTheDateRange()
        SignInRoot()
        OnUi(Sub()
                 Dim f = telnotec.My.MyProject.Forms.frmActivityLogs
                 f.Show()
                 ' With the default date range the grid lists two rows, with login_admin first.
                 Assert.Equal(2, f.grid_logs.RowCount)
                 Assert.Equal("login_admin", f.grid_logs.GetRowCellValue(0, "action"))
                 f.txtDateFrom.EditValue = Today.AddDays(-2)
                 f.txtDateTo.EditValue = Today.AddDays(-1)
                 f.cmdLoadLogs.PerformClick()
                 ' Reloading for the range from two days ago to yesterday gives the server's three
                 ' rows of that range.
                 Assert.Equal(3, f.grid_logs.RowCount)
                 Assert.Equal("post_result", f.grid_logs.GetRowCellValue(0, "action"))
                 Assert.Equal("Approved agent dcruz", f.grid_logs.GetRowCellValue(2, "details"))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub BusyIndicatorShowsOneWaitFormUntilHiddenAndHidingTwiceIsHarmless()
        ' Needs no Begin, since it touches neither the server nor the session.
        OnUi(Sub()
                 showLoading()
                 Assert.True(Application.OpenForms.OfType(Of WaitForm1)().Single().Visible)
                 hideLoading()
                 Assert.Empty(Application.OpenForms.OfType(Of WaitForm1)())
                 ' A second hideLoading, with no wait form open, must neither throw nor reopen
                 ' one.
                 hideLoading()
                 Assert.Empty(Application.OpenForms.OfType(Of WaitForm1)())
             End Sub)
    End Sub
End Class
