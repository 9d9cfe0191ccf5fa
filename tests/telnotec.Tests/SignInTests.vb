''' <summary>
''' Seeds a root account, then signs in through the login window on the UI thread and checks that
''' the global user name is set, the dashboard is visible and the login window is hidden.
''' </summary>
Public Class SignInTests
    <Fact>
    Public Sub RootSignsInThroughTheLoginWindowAndReachesTheDashboard()
        Begin()
        OnUi(Sub()
                 Login.AddRootAccount("Root Admin", "Town Hall", "09171234567", "root@example.com", "rootpass")
                 Dim f = telnotec.My.MyProject.Forms.frmLogin
                 f.Show()
                 f.txtUsername.Text = "root"
                 f.txtPassword.Text = "rootpass"
                 f.cmdLogin.PerformClick()
                 Assert.Equal("root", globalUsername)
                 Assert.True(Dashboard().Visible)
                 Assert.False(f.Visible)
             End Sub)
    End Sub
End Class
