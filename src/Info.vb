Namespace SysInfo
    ''' <summary>The System Information window (Form1), under the name that Main's Info button uses.</summary>
    Public Class Info
        Inherits Form1
    End Class
End Namespace
