' Stand-in for DevExpress: XtraMessageBox, the library's message box, shown here as a WinForms MessageBox.
Namespace DevExpress.XtraEditors
    Public Class XtraMessageBox
        ''' <summary>Test hook, set only by tests: when set, Show asks it for the answer instead of
        ''' showing a box, so no test waits on a dialog. The program never sets it.</summary>
        Public Shared Property Responder As Func(Of String, String, MessageBoxButtons, MessageBoxIcon, DialogResult)

        ''' <summary>Shows the message and returns the button the user pressed.</summary>
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Dim answer = Responder
            If answer IsNot Nothing Then Return answer(text, caption, buttons, icon)
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class
End Namespace
