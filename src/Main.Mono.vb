Namespace SysInfo
Partial Class Main
    Private loaded As Boolean

    ' Mono raises Load again each time the window's handle is made anew, as setting ShowInTaskbar
    ' does; Windows raises it once. Main_Load must run once, as on Windows.
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        If Not loaded Then
            loaded = True
            MyBase.OnLoad(e)
        End If
    End Sub
End Class
End Namespace
