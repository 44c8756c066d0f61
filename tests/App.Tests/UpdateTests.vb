Imports System.Collections.Concurrent

''' <summary>The update check on start, against the update host's stand-in on this machine.</summary>
Public Class UpdateTests
    Implements IDisposable

    ''' <summary>
    ''' Output lines arrive on a reader thread, so the queue is a concurrent one.
    ''' </summary>
    Private ReadOnly requests As New ConcurrentQueue(Of String)
    Private host As Process
    Private form As SysInfo.Main

    ''' <summary>Starts the stand-in with the newest version of sysinfo; it prints a line a request.</summary>
    Private Sub StartHost(newest As String)
        host = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateHost.exe") & """ sysinfo=" & newest) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Data is Nothing when the output stream ends. That line is not queued.
        AddHandler host.OutputDataReceived, Sub(sender, e) If e.Data IsNot Nothing Then requests.Enqueue(e.Data)
        host.BeginOutputReadLine()
        Dim listening As String = Nothing
        ' The host's first line is taken off the queue, so that afterwards it holds only request
        ' lines. The wait allows up to 20 s for the host to start.
        Assert.True(PumpUntil(Function() requests.TryDequeue(listening), 20))
    End Sub

    ''' <summary>Opens the monitor window and returns the messages its update check showed.</summary>
    Private Function QuestionsOnStart(noUpdateFile As Boolean) As List(Of String)
        NewFolder(noUpdateFile)
        Using answers As New MessageAnswerer()
            form = New SysInfo.Main()
            form.Show()
            ' The messages are read only after UpdateMeldung is no longer busy, so that the check
            ' has finished.
            Assert.True(PumpUntil(Function() Not form.UpdateMeldung.IsBusy, 20))
            ' The list is returned after the answerer's timer is disposed, because disposing only
            ' stops the watching.
            Return answers.Texts
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Close()
        ' WaitForExit makes sure the host has ended before the next test starts another.
        host.Kill()
        host.WaitForExit()
    End Sub

    <Fact>
    Public Sub NewerVersion_OffersTheDownload()
        StartHost("3.1")
        Assert.Equal({"Eine neue Version ist verfügbar!" & vbNewLine & vbNewLine & "Jetzt herunterladen?"}, QuestionsOnStart(False))
        ' The request carries the version 3.0 that the program sends. Against newest 3.1, the
        ' host's answer is true.
        Assert.Equal({"/appvers.php?a=sysinfo&v=3.0 -> true"}, requests)
    End Sub

    <Fact>
    Public Sub SameVersion_AsksButShowsNothing()
        StartHost("3.0")
        Assert.Empty(QuestionsOnStart(False))
        Assert.Equal({"/appvers.php?a=sysinfo&v=3.0 -> false"}, requests)
    End Sub

    <Fact>
    Public Sub NoUpdateFile_SkipsTheCheck()
        StartHost("3.1")
        Assert.Empty(QuestionsOnStart(True))
        Assert.Empty(requests)
    End Sub

    <Fact>
    Public Sub NoUpdateArgument_SkipsTheCheck()
        StartHost("3.1")
        Dim folder = NewFolder(False)
        ' No NoUpdate file was written, so only the noupdate argument can skip the check. The
        ' child process inherits the config home and current directory set by NewFolder.
        Using program = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SysInfo.exe") & """ noupdate") With {.UseShellExecute = False})
            ' The settings file appearing shows the program has started. The further 3 s give any
            ' update request time to arrive.
            Assert.True(PumpUntil(Function() File.Exists(ConfFile(folder)), 20))
            Pump(3)
            program.Kill()
        End Using
        Assert.Empty(requests)
    End Sub
End Class
