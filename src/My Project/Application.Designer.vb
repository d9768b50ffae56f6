Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Text_Locker.MainProgram
        End Sub
    End Class
End Namespace
