''' <summary>
''' Splash form with an empty Load handler; clicking LabelAutoren closes it.
''' </summary>
Public NotInheritable Class SplashScreen2

    Private Sub SplashScreen2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub SplashScreen2_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAutoren.Click
        Me.Close()
    End Sub
End Class
