Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.W7NBC.Main
        End Sub
    End Class
End Namespace
