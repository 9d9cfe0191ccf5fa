' Shows a link passed in through the public url field and lets the user open it with the system's
' default handler. The caller must set url before the form loads, since Load copies it into
' txtUrl.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors.Repository
Public Class frmLiveTrends
    Public url As String
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Private Sub XtraForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub XtraForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        DevloadIcons(Me)
        txtUrl.Text = url
    End Sub

    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        ' Starts the url field itself, so text edited in txtUrl has no effect.
        Process.Start(url)
        Me.Close()
    End Sub
End Class
