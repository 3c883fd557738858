Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SymeNia.ortho
        End Sub
    End Class
End Namespace
