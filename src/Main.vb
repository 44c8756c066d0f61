' Shows live CPU use, RAM use and network adapter speed in a form, with optional disk and network
' activity lights, and keeps its settings in a one-line, semicolon-separated file under the user's
' application data folder. Main_Load reads the command-line arguments, starts a background update
' check, and then calls Load_Conf, which fills the shared conf array and the controls before the
' refresh timer is enabled. The option handlers write their state back into conf, and the refresh
' tick copies the RAM threshold into it. FormClosing writes the array back to the file. Slot 0
' holds the always-on-top flag, 1 taskbar hiding, 2 the low-RAM warning, 3 the activity display, 4
' the threshold in MB and 5 the selected adapter description.
Imports System.IO
Imports System.Net.NetworkInformation

Namespace SysInfo
Public Class Main
    Private cpu As PerformanceCounter
    ''' <summary>
    ''' Set by Main_Load before the background update check starts, so the worker sees it.
    ''' </summary>
    Private cmdnoupdate As Boolean = False
    ''' <summary>
    ''' True once the low-RAM message has been shown; it stays true until free RAM rises above the
    ''' threshold or the warning is unchecked, so the message appears once per dip.
    ''' </summary>
    Private WarnReset = False
    ''' <summary>
    ''' The six settings fields; Load_Conf replaces it with the split file line, and every handler
    ''' writes into it by index.
    ''' </summary>
    Private conf() As String
    ''' <summary>
    ''' Root of the user's roaming application data folder; the settings file lives in a subfolder
    ''' created by Load_Conf.
    ''' </summary>
    Private ConfPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    ''' <summary>
    ''' Reads memory in bytes and converts it to whole MB. For example, 8589934592 bytes total and
    ''' 2147483648 bytes available give 8192 MB total and 6144 MB used, which is 75 percent.
    ''' </summary>
    Private Sub Aktualisierung_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aktualisierung_Timer.Tick
        Dim CPUAuslastung As Double, GesRamAnzeige As Double, BelegterRam As Double, BelegterRamAnzeige As Double, AvailPhysParaMB As Double
        Dim GesRam As Double = My.Computer.Info.TotalPhysicalMemory
        Dim AvailPhysPara As Double = My.Computer.Info.AvailablePhysicalMemory
        ' KeyPress lets only digits in and MaxLength is 5, so the limit is 0 to 99999 MB. KeyPress
        ' runs before the key is applied, so a box emptied by Backspace or Delete becomes "0" here.
        If UntererRAM.Text = Nothing Then
            UntererRAM.Text = "0"
        End If
        Dim UntererRamParam As Double = Convert.ToDouble(UntererRAM.Text)

        Dim NetInterfaces() As NetworkInterface

        ' The processor counter returns a percentage, which is rounded so it can go straight into
        ' the progress bar.
        CPUAuslastung = Auslastung_PC.NextValue
        CPUAuslastung = Math.Round(CPUAuslastung, 0)
        BelegterRam = GesRam - AvailPhysPara
        BelegterRamAnzeige = BelegterRam / 1024 / 1024
        BelegterRamAnzeige = Math.Round(BelegterRamAnzeige, 0)
        GesRamAnzeige = GesRam / 1024 / 1024
        GesRamAnzeige = Math.Round(GesRamAnzeige, 0)
        Dim RamBelegtinProz = BelegterRamAnzeige * 100 / GesRamAnzeige
        RamBelegtinProz = Math.Round(RamBelegtinProz, 0)
        AvailPhysParaMB = AvailPhysPara / 1024 / 1024
        AvailPhysParaMB = Math.Round(AvailPhysParaMB, 0)
        ' The check compares free MB, not used MB, against the threshold, and includes equality,
        ' so a threshold of 2048 fires at exactly 2048 MB free.
        If AvailPhysParaMB <= UntererRamParam And Warnung.Checked = True Then
            If WarnReset = False Then
                ' A modal message box keeps the message loop running, so the timer is stopped
                ' while it is open to keep further ticks from re-entering here and stacking boxes.
                Aktualisierung_Timer.Enabled = False
                MsgBox("Der freie Arbeitsspeicher ist unter " + UntererRamParam.ToString + " MB gefallen!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Aktualisierung_Timer.Enabled = True
                WarnReset = True
            End If
        Else
            WarnReset = False
        End If
        CPU_VAR_Lable.Text = CPUAuslastung.ToString
        CPUBar.Value = CInt(CPUAuslastung)
        RAM_Prozent_VAR_Lable.Text = RamBelegtinProz.ToString
        RAMBar.Value = CInt(RamBelegtinProz)
        RAM_VAR_Lable.Text = BelegterRamAnzeige.ToString
        ' Keeps slot 4 current with the text box, so FormClosing saves the latest threshold.
        conf(4) = UntererRAM.Text
        NetInterfaces = NetworkInterface.GetAllNetworkInterfaces
        For Each ReadNIface In NetInterfaces
            If conf(5) = ReadNIface.Description And ReadNIface.OperationalStatus = OperationalStatus.Up Then
                ' Speed is in bits per second, so dividing by 1000000 turns 100000000 into 100.
                ' Only the adapter whose description matches slot 5 updates the label, and any
                ' other status leaves the text as it was.
                NetSpeed.Text = ReadNIface.Speed / 1000000 & " MB/s"
            ElseIf conf(5) = ReadNIface.Description And ReadNIface.OperationalStatus = OperationalStatus.Down Then
                NetSpeed.Text = "Down"
            End If
        Next
    End Sub
    Private Sub Vordergrund_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vordergrund_CheckBox.CheckedChanged
        ' Slot 0 mirrors the always-on-top state for saving on close.
        If Vordergrund_CheckBox.Checked = True Then
            Me.TopMost = True
            conf(0) = "1"
        Else
            Me.TopMost = False
            conf(0) = "0"
        End If
    End Sub
    Private Sub TSLeiste_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSLeiste_CheckBox.CheckedChanged
        If TSLeiste_CheckBox.Checked = True Then
            ' The minimize box is removed together with the taskbar button, so a window without a
            ' taskbar entry cannot be minimized.
            ShowInTaskbar = False
            MinimizeBox = False
            conf(1) = "1"
        Else
            ShowInTaskbar = True
            MinimizeBox = True
            conf(1) = "0"
        End If

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Info.Show()
    End Sub
    Private Sub Main_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim writer As StreamWriter
        Dim fs2 As FileStream
        ' FileMode.Create truncates the file, and the six fields are written in the same order
        ' Load_Conf splits them.
        fs2 = New FileStream(ConfPath & "\melbetro.de\SysInfo\conf.ini", FileMode.Create)
        writer = New StreamWriter(fs2)
        writer.WriteLine(conf(0) & ";" & conf(1) & ";" & conf(2) & ";" & conf(3) & ";" & conf(4) & ";" & conf(5))
        writer.Close()
        fs2.Close()
    End Sub
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any argument equal to "noupdate" suppresses the update check.
        For Each cmdline In Environment.GetCommandLineArgs
            If cmdline = "noupdate" Then
                cmdnoupdate = True
            End If
        Next
        ' The worker starts before Load_Conf. Load_Conf must finish before the timer is enabled,
        ' because each tick reads conf(4) and conf(5).
        UpdateMeldung.RunWorkerAsync()
        Load_Conf()
        Aktualisierung_Timer.Enabled = True
    End Sub
    Private Sub UpdateMeldung_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UpdateMeldung.DoWork
        Try
            ' The check is skipped when a file named NoUpdate sits in the current directory or the
            ' command-line flag is set.
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CurrentDirectory & "\NoUpdate") = False And cmdnoupdate = False Then
                ' The ping waits up to 5000 ms. Any failure here or in the download lands in the
                ' empty Catch, so a network problem never reaches the user.
                If My.Computer.Network.IsAvailable = True And My.Computer.Network.Ping("melbetro.de", "5000") = True Then
                    Dim wClient As New System.Net.WebClient
                    Dim Version As String = wClient.DownloadString("http://melbetro.de/appvers.php?a=sysinfo&v=3.0")
                    Dim App As New Process
                    ' Only the exact reply "true" counts as a newer version, and a Yes answer
                    ' opens the download page through the shell.
                    If Version = "true" Then
                        If MsgBox("Eine neue Version ist verfügbar!" & vbNewLine & vbNewLine & "Jetzt herunterladen?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            App.StartInfo.FileName = "http://melbetro.de/?g=sysinfo"
                            App.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                            App.Start()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub StopStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopStart.Click
        ' The button text doubles as the run state: "Anhalten" means running and "Weiter" means
        ' paused.
        If StopStart.Text = "Anhalten" Then
            ' The activity timer is touched only when the activity display is on, so pausing never
            ' switches it on.
            If Aktanz.Checked = True Then
                AktTimer.Enabled = False
            End If
            Aktualisierung_Timer.Enabled = False
            StopStart.Text = "Weiter"
        ElseIf StopStart.Text = "Weiter" Then
            If Aktanz.Checked = True Then
                AktTimer.Enabled = True
            End If
            Aktualisierung_Timer.Enabled = True
            StopStart.Text = "Anhalten"
        End If
    End Sub
    Private Sub AktTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AktTimer.Tick
        ' Reading takes precedence: green for reading, red only for writing, and black when idle.
        ' When the read value is above zero, the write counter is not sampled on that tick.
        If HDDread.NextValue > 0 Then
            HDDakt.BackColor = Color.Green
        ElseIf HDDwrite.NextValue > 0 Then
            HDDakt.BackColor = Color.Red
        Else
            HDDakt.BackColor = Color.Black
        End If
        If Netzread.NextValue > 0 Then
            NETakt.BackColor = Color.Green
        ElseIf Netzwrite.NextValue > 0 Then
            NETakt.BackColor = Color.Red
        Else
            NETakt.BackColor = Color.Black
        End If
    End Sub
    Private Sub UntererRAM_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UntererRAM.KeyPress
        Dim key = Asc(e.KeyChar)
        ' Codes 48 to 57 are the digits 0 to 9, and 8 is Backspace; any other key is marked
        ' handled and dropped.
        If key < 48 OrElse key > 57 Then
            If key <> 8 Then
                e.Handled = True
            End If
        End If
        If UntererRAM.Text = Nothing Then
            UntererRAM.Text = "0"
        End If
    End Sub
    Private Sub Aktanz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aktanz.CheckedChanged
        ' The activity timer, both lights and their group boxes follow the checkbox, and slot 3
        ' records it.
        If Aktanz.Checked = True Then
            AktTimer.Enabled = True
            HDDakt.Visible = True
            GroupBox4.Enabled = True
            NETakt.Visible = True
            GroupBox5.Enabled = True
            conf(3) = "1"
        Else
            AktTimer.Enabled = False
            HDDakt.Visible = False
            GroupBox4.Enabled = False
            NETakt.Visible = False
            GroupBox5.Enabled = False
            conf(3) = "0"
        End If
    End Sub
    Private Sub Load_Conf()
        Try
            If Directory.Exists(ConfPath & "\melbetro.de\SysInfo") = False Then
                Directory.CreateDirectory(ConfPath & "\melbetro.de\SysInfo")
            End If
            ' An empty file holds no settings and is written anew with the defaults.
            If File.Exists(ConfPath & "\melbetro.de\SysInfo\conf.ini") = False OrElse FileLen(ConfPath & "\melbetro.de\SysInfo\conf.ini") = 0 Then
                Dim writer As StreamWriter
                Dim fs2 As FileStream
                fs2 = New FileStream(ConfPath & "\melbetro.de\SysInfo\conf.ini", FileMode.Create)
                writer = New StreamWriter(fs2)
                ' Defaults are all options off except the activity display, with a threshold of a
                ' quarter of RAM; for example, 8192 MB gives 2048. The adapter placeholder matches
                ' no list entry, so it is replaced below.
                writer.WriteLine("0;0;0;1;" & Math.Round(My.Computer.Info.TotalPhysicalMemory / 4 / 1024 / 1024, 0) & ";dummy")
                writer.Close()
                fs2.Close()
            End If
            Dim fs3 As FileStream
            Dim reader As StreamReader
            fs3 = New FileStream(ConfPath & "\melbetro.de\SysInfo\conf.ini", FileMode.OpenOrCreate)
            reader = New StreamReader(fs3)
            ' Only the first line is read. Loading conf before setting the checkboxes matters,
            ' because their CheckedChanged handlers write into conf.
            conf = reader.ReadLine.Split(";")
            reader.Close()
            fs3.Close()
            If conf(0) = "1" Then
                Vordergrund_CheckBox.Checked = True
            Else
                Vordergrund_CheckBox.Checked = False
            End If
            If conf(1) = "1" Then
                TSLeiste_CheckBox.Checked = True
            Else
                TSLeiste_CheckBox.Checked = False
            End If
            If conf(2) = "1" Then
                Warnung.Checked = True
            Else
                Warnung.Checked = False
            End If
            If conf(3) = "1" Then
                Aktanz.Checked = True
            Else
                Aktanz.Checked = False
            End If
            ' Setting the text here also sets the threshold used by the first refresh tick.
            UntererRAM.Text = conf(4)

            Dim NetInterfaces() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces
            Dim PerfCountTest As String = Nothing
            For Each Netzkarte In NetInterfaces
                PerfCountTest = Nothing
                Try
                    ' An adapter is listed only when its description works as an instance name for
                    ' the test counter. If NextValue throws, PerfCountTest stays Nothing and the
                    ' adapter is skipped.
                    Testperfcounter.InstanceName = Netzkarte.Description
                    PerfCountTest = Testperfcounter.NextValue
                Catch ex As Exception

                End Try
                If PerfCountTest <> Nothing Then
                    Netzwerkkarten.Items.Add(Netzkarte.Description)
                End If
            Next
            ' A saved adapter that is no longer listed falls back to the first entry. With no
            ' entries, Items(0) throws and the outer Catch reports the error and closes the form.
            If Netzwerkkarten.Items.Contains(conf(5)) = False Then
                conf(5) = Netzwerkkarten.Items(0)
            End If
            Netzread.InstanceName = conf(5)
            Netzwrite.InstanceName = conf(5)

            Netzwerkkarten.SelectedText = conf(5)
        Catch ex As Exception
            ' Any failure while loading settings ends the program after the message.
            MsgBox("Es ist ein Fehler aufgetreten!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Me.Close()
        End Try
    End Sub
    Private Sub Warnung_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Warnung.CheckedChanged
        If Warnung.Checked = True Then
            conf(2) = "1"
        Else
            conf(2) = "0"
        End If
    End Sub
    Private Sub Netzwerkkarten_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Netzwerkkarten.SelectedIndexChanged
        ' The activity timer is stopped so no tick samples the counters while their instance name
        ' is being changed.
        AktTimer.Enabled = False
        Netzread.ReadOnly = False
        Netzwrite.ReadOnly = False
        Netzread.InstanceName = Netzwerkkarten.Items(Netzwerkkarten.SelectedIndex)
        Netzwrite.InstanceName = Netzwerkkarten.Items(Netzwerkkarten.SelectedIndex)
        ' The choice is stored in slot 5, so it is saved on close and used by the speed display on
        ' the next tick.
        conf(5) = Netzwerkkarten.Items(Netzwerkkarten.SelectedIndex)
        Netzread.ReadOnly = True
        Netzwrite.ReadOnly = True
        ' Runs again only when the activity display is on and the updates are not paused.
        AktTimer.Enabled = Aktanz.Checked And StopStart.Text = "Anhalten"
    End Sub
End Class
End Namespace
