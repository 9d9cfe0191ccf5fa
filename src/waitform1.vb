''' <summary>
''' Progress window that sends each caption and description both to the base form and to its
''' progress panel, keeping the two in step.
''' </summary>
Public Class WaitForm1
#Region "Methods"

    Public Sub New()
        Me.InitializeComponent()
        Me.progressPanel1.AutoHeight = True
    End Sub

    Public Overrides Sub SetCaption(ByVal caption As String)
        ' An empty caption falls back to a default text.
        If caption = "" Then caption = "Please Wait"
        MyBase.SetCaption(caption)
        Me.progressPanel1.Caption = caption
    End Sub

    Public Overrides Sub SetDescription(ByVal description As String)
        MyBase.SetDescription(description)
        Me.progressPanel1.Description = description
    End Sub

    Public Overrides Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub

#End Region

    Public Enum WaitFormCommand
        SomeCommandId
    End Enum

    Private Sub WaitForm1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes itself once closed, so a closed instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub tableLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles tableLayoutPanel1.Paint

    End Sub
End Class
