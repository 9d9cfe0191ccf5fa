' Stand-in for DevExpress XtraSplashScreen: SplashScreenManager shows one splash or wait form at a time, made from
' its Type, on the calling thread, and closes it.

Namespace DevExpress.XtraSplashScreen
    Public NotInheritable Class SplashScreenManager
        Private Shared _form As Form

        Private Sub New()
        End Sub

        Public Shared Sub ShowForm(splashFormType As Type)
            ShowForm(splashFormType, False, False)
        End Sub

        ''' <summary>Creates the form (any Form with a parameterless constructor) and shows it at once; it does not
        ''' block. Throws InvalidOperationException while another one is shown.</summary>
        Public Shared Sub ShowForm(splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            If _form IsNot Nothing AndAlso Not _form.IsDisposed Then
                Throw New InvalidOperationException("A splash form is already shown.")
            End If
            Dim f = CType(Activator.CreateInstance(splashFormType), Form)
            _form = f
            f.Show()
            f.Refresh()
            Application.DoEvents()
        End Sub

        ''' <summary>Closes the shown form; does nothing when none is shown.</summary>
        Public Shared Sub CloseForm()
            Dim f = _form
            _form = Nothing
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Close()
        End Sub
    End Class
End Namespace
