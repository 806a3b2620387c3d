' Replaces the default splash screen hook so startup shows SplashScreen1.
Namespace My
Partial Friend Class MyApplication

    Protected Overrides Sub OnCreateSplashScreen()
        Me.SplashScreen = My.Forms.SplashScreen1

    End Sub
End Class
End Namespace
