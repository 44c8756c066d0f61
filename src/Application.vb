Namespace My
    ' The start: the compiler's Sub Main runs My.Application, which opens Main as the main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SysInfo.Main
        End Sub
    End Class
End Namespace
