' Stand-in for DevExpress XtraSplashScreen: the splash screen form and the manager that shows and closes it.
Namespace DevExpress.XtraSplashScreen

    ''' <summary>The base of splash screen forms: borderless, centred, not in the task bar.</summary>
    Public Class SplashScreen
        Inherits DevExpress.XtraEditors.XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
        End Sub
    End Class

    ''' <summary>Shows one splash form at a time, non-modally.</summary>
    Public Class SplashScreenManager
        Inherits Component

        Private Shared shownForm As Form

        Public Sub New(ByVal parentForm As Form, ByVal splashFormType As Type, ByVal useFadeIn As Boolean, ByVal useFadeOut As Boolean)
        End Sub

        ''' <summary>Makes a form of the given type and shows it.</summary>
        Public Shared Sub ShowForm(ByVal splashFormType As Type)
            CloseForm()
            shownForm = CType(Activator.CreateInstance(splashFormType), Form)
            shownForm.Show()
            shownForm.Refresh()
        End Sub

        ''' <summary>Closes the form ShowForm showed, if any.</summary>
        Public Shared Sub CloseForm()
            If shownForm Is Nothing Then Exit Sub
            shownForm.Close()
            shownForm.Dispose()
            shownForm = Nothing
        End Sub
    End Class

End Namespace
