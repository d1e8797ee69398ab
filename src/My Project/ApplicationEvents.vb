Namespace My
    ' The following events are available for MyApplication:
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.
    Partial Friend Class MyApplication

        ''' <summary>
        ''' The program's own font, read by the form code as Fonts.Families(0).
        ''' </summary>
        Public ReadOnly Fonts As New ApplicationFontCollection

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Fonts.AddMemoryFont(My.Resources.DejaVuSans)
        End Sub
    End Class
End Namespace
