Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BelleVik.fMain
        End Sub
    End Class
End Namespace
