Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Urano_pop_s.Form1
        End Sub
    End Class
End Namespace
