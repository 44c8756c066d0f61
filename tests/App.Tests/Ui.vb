Imports System.Reflection

''' <summary>Drives the program's windows as a user would: fresh folders, the message loop, message boxes.</summary>
Friend Module Ui
    ' An exception in the program's handlers fails the test instead of opening Mono's modal error dialog.
    Sub New()
        AddHandler Application.ThreadException, Sub(sender, e) Throw New InvalidOperationException("Unhandled in the message loop", e.Exception)
    End Sub

    ''' <summary>A new application-data and current folder; a NoUpdate file there skips the update check.</summary>
    Function NewFolder(Optional noUpdate As Boolean = True) As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", folder)
        Environment.CurrentDirectory = folder
        If noUpdate Then File.WriteAllText("NoUpdate", "")
        Return folder
    End Function

    Function ConfFile(folder As String) As String
        Return Path.Combine(folder, "melbetro.de", "SysInfo", "conf.ini")
    End Function

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Function PumpUntil(condition As Func(Of Boolean), seconds As Double) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return True
    End Function

    Sub Pump(seconds As Double)
        PumpUntil(Function() False, seconds)
    End Sub
End Module

''' <summary>Answers each message box that opens while it lives, as No or Cancel, and keeps its text.</summary>
Friend Class MessageAnswerer
    Implements IDisposable

    ReadOnly Property Texts As New List(Of String)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents Watch As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.IsHandleCreated).ToList()
            If answered.Add(box) Then
                Texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                box.BeginInvoke(New MethodInvoker(AddressOf box.Close))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
    End Sub
End Class
