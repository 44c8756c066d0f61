Imports System.Net.NetworkInformation
Imports Microsoft.VisualBasic.Devices

''' <summary>The monitor window, opened as the program opens it.</summary>
Public Class MainTests
    Implements IDisposable

    ''' <summary>
    ''' Each test runs with a fresh folder as config home and current directory, which holds a
    ''' NoUpdate file so that opening Main skips the update check.
    ''' </summary>
    Private ReadOnly folder As String = NewFolder()
    Private ReadOnly opened As New List(Of Form)

    Private Function Open() As SysInfo.Main
        Dim form As New SysInfo.Main()
        opened.Add(form)
        form.Show()
        Return form
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only forms that are not yet disposed are closed; a form the test already closed is
        ' skipped.
        For Each form In opened.Where(Function(f) Not f.IsDisposed)
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub Start_OpensTheMonitorWindow()
        Dim shown As SysInfo.Main = Nothing
        ' This Windows Forms timer ticks on the UI thread inside the loop started by the entry
        ' point. Closing the visible Main ends that loop, so Invoke returns and the asserts can
        ' run.
        Using closer As New Timer With {.Interval = 100, .Enabled = True}
            AddHandler closer.Tick,
                Sub()
                    shown = Application.OpenForms.OfType(Of SysInfo.Main)().FirstOrDefault(Function(f) f.Visible)
                    If shown IsNot Nothing Then closer.Stop() : shown.Close()
                End Sub
            ' Sub Main takes one argument: an empty string array, as on a start with no
            ' command-line arguments.
            GetType(SysInfo.Main).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
        Assert.NotNull(shown)
        Assert.Equal("SysInfo 3.0", shown.Text)
    End Sub

    <Fact>
    Public Sub LiveValues_AreFilledFromTheMachineEachSecond()
        Dim form = Open()
        ' The label is cleared so that the wait only succeeds once the timer has written a fresh
        ' value.
        form.RAM_VAR_Lable.Text = ""
        Assert.True(PumpUntil(Function() form.RAM_VAR_Lable.Text <> "", 2))
        Dim info As New ComputerInfo()
        ' The 512 MB margin allows for memory use changing between the form's sample and this one.
        Dim usedMB = (info.TotalPhysicalMemory - info.AvailablePhysicalMemory) / 1024 / 1024
        Assert.InRange(CDbl(form.RAM_VAR_Lable.Text), usedMB - 512, usedMB + 512)
        ' The percentage is worked from the shown MB over the rounded total. For example, 4096
        ' used of 16384 gives 25.
        Assert.Equal(Math.Round(CDbl(form.RAM_VAR_Lable.Text) * 100 / Math.Round(info.TotalPhysicalMemory / 1024 / 1024)),
                     CDbl(form.RAM_Prozent_VAR_Lable.Text))
        Assert.Equal(CInt(form.RAM_Prozent_VAR_Lable.Text), form.RAMBar.Value)
        Assert.InRange(CInt(form.CPU_VAR_Lable.Text), 0, 100)
        Assert.Equal(CInt(form.CPU_VAR_Lable.Text), form.CPUBar.Value)
    End Sub

    <Fact>
    Public Sub Settings_FirstStartWritesDefaults_CloseSavesThem()
        Dim form = Open()
        ' This is a quarter of physical memory in MB. For example, 16384 MB gives 4096, so the
        ' file reads "0;0;0;1;4096;dummy".
        Dim quarter = Math.Round(New ComputerInfo().TotalPhysicalMemory / 4 / 1024 / 1024, 0)
        Assert.Equal("0;0;0;1;" & quarter & ";dummy", File.ReadAllText(ConfFile(folder)).Trim())
        Assert.True(form.Aktanz.Checked)
        Assert.False(form.Vordergrund_CheckBox.Checked Or form.TSLeiste_CheckBox.Checked Or form.Warnung.Checked)
        Assert.Equal(quarter.ToString(), form.UntererRAM.Text)
        form.Vordergrund_CheckBox.Checked = True
        form.Close()
        ' Closing writes the checkbox change, and the last field now holds the first adapter's
        ' name.
        Assert.Equal("1;0;0;1;" & quarter & ";" & form.Netzwerkkarten.Items(0), File.ReadAllText(ConfFile(folder)).Trim())
        ' A second window reads the saved file, so the setting survives the restart.
        Assert.True(Open().Vordergrund_CheckBox.Checked)
    End Sub

    <Fact>
    Public Sub Settings_EachFieldKeepsItsPlaceAcrossARestart()
        Dim adapters = Open().Netzwerkkarten.Items.Cast(Of String)().ToList()
        ' This is the window from the line above. Closing it writes its own file, which the next
        ' line overwrites.
        opened(0).Close()
        ' The four flags are the opposite of the defaults "0;0;0;1", and the adapter is the last
        ' one rather than the first, so a field read from the wrong place would show.
        File.WriteAllText(ConfFile(folder), "1;0;1;0;7;" & adapters.Last() & vbNewLine)
        Dim form = Open()
        Assert.Equal({True, False, True, False},
                     {form.Vordergrund_CheckBox.Checked, form.TSLeiste_CheckBox.Checked, form.Warnung.Checked, form.Aktanz.Checked})
        Assert.Equal("7", form.UntererRAM.Text)
        Assert.Equal(adapters.Last(), form.Netzread.InstanceName)
        form.Vordergrund_CheckBox.Checked = False
        form.TSLeiste_CheckBox.Checked = True
        form.Warnung.Checked = False
        form.Aktanz.Checked = True
        form.UntererRAM.Text = "8"
        form.Netzwerkkarten.SelectedIndex = 0
        ' This lets at least one tick of the once-a-second timer run before Close writes the file.
        Pump(1.2)
        form.Close()
        Assert.Equal("0;1;0;1;8;" & adapters(0), File.ReadAllText(ConfFile(folder)).Trim())
    End Sub

    <Fact>
    Public Sub KeepOnTop_AndHideFromTaskbar()
        Dim form = Open()
        form.Vordergrund_CheckBox.Checked = True
        form.TSLeiste_CheckBox.Checked = True
        Assert.True(form.TopMost)
        ' Or makes the assert fail if either flag is still true.
        Assert.False(form.ShowInTaskbar Or form.MinimizeBox)
        form.Vordergrund_CheckBox.Checked = False
        form.TSLeiste_CheckBox.Checked = False
        Assert.False(form.TopMost)
        Assert.True(form.ShowInTaskbar And form.MinimizeBox)
    End Sub

    <Fact>
    Public Sub Warning_OneMessageForEachDipToTheLimit()
        Dim form = Open()
        ' The answerer closes each message box so its modal loop does not stall the test, and it
        ' records the box's text.
        Using answers As New MessageAnswerer()
            form.UntererRAM.Text = "99999"
            form.Warnung.Checked = True
            ' The 99999 MB limit lies above any free memory. Over several ticks, only one message
            ' is expected.
            Pump(3.5)
            Assert.Equal({"Der freie Arbeitsspeicher ist unter 99999 MB gefallen!"}, answers.Texts)
            ' A limit of 0 lets free memory rise above the limit. Raising it again counts as a new
            ' dip and gives a second message.
            form.UntererRAM.Text = "0"
            Pump(1.5)
            form.UntererRAM.Text = "99999"
            Assert.True(PumpUntil(Function() answers.Texts.Count = 2, 2.5))
        End Using
    End Sub

    <Fact>
    Public Sub LimitBox_TakesDigitsAndBackspaceOnly_AndEmptyBecomesZero()
        Dim form = Open()
        Dim press = Function(key As Char)
                        Dim e As New KeyPressEventArgs(key)
                        ' The protected OnKeyPress is called through reflection so that the form's
                        ' key handler runs. Handled set to True means the key is rejected.
                        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.UntererRAM, {e})
                        Return e.Handled
                    End Function
        Assert.Equal({False, False, False}, {press("0"c), press("9"c), press(ChrW(8))})
        Assert.Equal({True, True, True}, {press("a"c), press("-"c), press("/"c)})
        form.UntererRAM.Text = ""
        ' A key pressed while the box is empty turns the text into "0".
        press("5"c)
        Assert.Equal("0", form.UntererRAM.Text)
        form.UntererRAM.Text = ""
        Assert.True(PumpUntil(Function() form.UntererRAM.Text = "0", 1.5))
    End Sub

    <Fact>
    Public Sub PauseAndResume()
        Dim form = Open()
        ' The button toggles between pausing and resuming and swaps its caption each time.
        form.StopStart.PerformClick()
        Assert.Equal("Weiter", form.StopStart.Text)
        Assert.False(form.AktTimer.Enabled)
        ' After the label is cleared, it stays empty for 1.5 s while paused.
        form.RAM_VAR_Lable.Text = ""
        Pump(1.5)
        Assert.Equal("", form.RAM_VAR_Lable.Text)
        form.StopStart.PerformClick()
        Assert.Equal("Anhalten", form.StopStart.Text)
        Assert.True(form.AktTimer.Enabled)
        Assert.True(PumpUntil(Function() form.RAM_VAR_Lable.Text <> "", 2))
    End Sub

    <Fact>
    Public Sub ActivityDisplay_ShowsAndHidesTheLights()
        Dim form = Open()
        form.HDDakt.BackColor = Color.Red
        ' Red is set first, so a change within one second shows the activity timer repainted the
        ' light.
        Assert.True(PumpUntil(Function() form.HDDakt.BackColor <> Color.Red, 1))
        Assert.True(form.HDDakt.Visible And form.NETakt.Visible And form.GroupBox5.Enabled)
        form.Aktanz.Checked = False
        Assert.False(form.HDDakt.Visible Or form.NETakt.Visible Or form.GroupBox5.Enabled Or form.AktTimer.Enabled)
    End Sub

    <Fact>
    Public Sub InfoButton_OpensTheSystemInformationWindow()
        Open().Button1.PerformClick()
        ' Info inherits Form1, so exactly one Form1 must be open. Single fails on none or on
        ' several.
        Dim info = Application.OpenForms.OfType(Of SysInfo.Form1)().Single()
        ' The window is added so that Dispose closes it too.
        opened.Add(info)
        Assert.True(info.Visible)
        Assert.Equal("System Information", info.Text)
    End Sub

    <Fact>
    Public Sub NetworkAdapter_ListedWithTheChosenOnesSpeed()
        Dim form = Open()
        Dim adapters = NetworkInterface.GetAllNetworkInterfaces()
        ' The list must hold every adapter's description, in the same order.
        Assert.Equal(adapters.Select(Function(a) a.Description), form.Netzwerkkarten.Items.Cast(Of String)())
        For Each adapter In adapters.Where(Function(a) a.OperationalStatus = OperationalStatus.Up Or a.OperationalStatus = OperationalStatus.Down)
            form.Netzwerkkarten.SelectedIndex = form.Netzwerkkarten.Items.IndexOf(adapter.Description)
            Assert.Equal(adapter.Description, form.Netzread.InstanceName)
            form.NetSpeed.Text = ""
            Assert.True(PumpUntil(Function() form.NetSpeed.Text <> "", 2))
            ' Speed is in bits per second. For example, 1000000000 / 1000000 gives "1000 MB/s",
            ' and an adapter that is down shows "Down".
            Assert.Equal(If(adapter.OperationalStatus = OperationalStatus.Down, "Down", adapter.Speed / 1000000 & " MB/s"), form.NetSpeed.Text)
        Next
    End Sub
End Class
