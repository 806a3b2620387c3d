Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.EvsaTra.Checker
        End Sub
    End Class
End Namespace
