''' <summary>
''' Splash form with an empty Load handler; clicking PicturePresentation closes it.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub SplashScreen1_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicturePresentation.Click
        Me.Close()
    End Sub

End Class
