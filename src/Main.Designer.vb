Namespace SysInfo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.CPU_VAR_Lable = New System.Windows.Forms.Label
        Me.RAM_VAR_Lable = New System.Windows.Forms.Label
        Me.Vordergrund_CheckBox = New System.Windows.Forms.CheckBox
        Me.Aktualisierung_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Auslastung_PC = New System.Diagnostics.PerformanceCounter
        Me.RAM_Prozent_VAR_Lable = New System.Windows.Forms.Label
        Me.TSLeiste_CheckBox = New System.Windows.Forms.CheckBox
        Me.AnzeigeCPU = New System.Windows.Forms.GroupBox
        Me.AnzeigePRAM = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CPUBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RAMBar = New System.Windows.Forms.ProgressBar
        Me.Button1 = New System.Windows.Forms.Button
        Me.UpdateMeldung = New System.ComponentModel.BackgroundWorker
        Me.Warnung = New System.Windows.Forms.CheckBox
        Me.StopStart = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.HDDakt = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.NetSpeed = New System.Windows.Forms.Label
        Me.Netzwerkkarten = New System.Windows.Forms.ComboBox
        Me.NETakt = New System.Windows.Forms.Panel
        Me.HDDread = New System.Diagnostics.PerformanceCounter
        Me.Netzread = New System.Diagnostics.PerformanceCounter
        Me.AktTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HDDwrite = New System.Diagnostics.PerformanceCounter
        Me.Netzwrite = New System.Diagnostics.PerformanceCounter
        Me.UntererRAM = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Aktanz = New System.Windows.Forms.CheckBox
        Me.Testperfcounter = New System.Diagnostics.PerformanceCounter
        CType(Me.Auslastung_PC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AnzeigeCPU.SuspendLayout()
        Me.AnzeigePRAM.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.HDDread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Netzread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HDDwrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Netzwrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Testperfcounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CPU_VAR_Lable
        '
        Me.CPU_VAR_Lable.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPU_VAR_Lable.ForeColor = System.Drawing.Color.Blue
        Me.CPU_VAR_Lable.Location = New System.Drawing.Point(6, 16)
        Me.CPU_VAR_Lable.Name = "CPU_VAR_Lable"
        Me.CPU_VAR_Lable.Size = New System.Drawing.Size(54, 26)
        Me.CPU_VAR_Lable.TabIndex = 0
        Me.CPU_VAR_Lable.Text = "100"
        Me.CPU_VAR_Lable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RAM_VAR_Lable
        '
        Me.RAM_VAR_Lable.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAM_VAR_Lable.ForeColor = System.Drawing.Color.Red
        Me.RAM_VAR_Lable.Location = New System.Drawing.Point(6, 16)
        Me.RAM_VAR_Lable.Name = "RAM_VAR_Lable"
        Me.RAM_VAR_Lable.Size = New System.Drawing.Size(65, 26)
        Me.RAM_VAR_Lable.TabIndex = 3
        Me.RAM_VAR_Lable.Text = "2048"
        Me.RAM_VAR_Lable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vordergrund_CheckBox
        '
        Me.Vordergrund_CheckBox.AutoSize = True
        Me.Vordergrund_CheckBox.Location = New System.Drawing.Point(12, 186)
        Me.Vordergrund_CheckBox.Name = "Vordergrund_CheckBox"
        Me.Vordergrund_CheckBox.Size = New System.Drawing.Size(130, 17)
        Me.Vordergrund_CheckBox.TabIndex = 5
        Me.Vordergrund_CheckBox.Text = "Im Vordergrund halten"
        Me.Vordergrund_CheckBox.UseVisualStyleBackColor = True
        '
        'Aktualisierung_Timer
        '
        Me.Aktualisierung_Timer.Interval = 1000
        '
        'Auslastung_PC
        '
        Me.Auslastung_PC.CategoryName = "Processor"
        Me.Auslastung_PC.CounterName = "% Processor Time"
        Me.Auslastung_PC.InstanceName = "_Total"
        '
        'RAM_Prozent_VAR_Lable
        '
        Me.RAM_Prozent_VAR_Lable.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAM_Prozent_VAR_Lable.ForeColor = System.Drawing.Color.Red
        Me.RAM_Prozent_VAR_Lable.Location = New System.Drawing.Point(6, 16)
        Me.RAM_Prozent_VAR_Lable.Name = "RAM_Prozent_VAR_Lable"
        Me.RAM_Prozent_VAR_Lable.Size = New System.Drawing.Size(55, 26)
        Me.RAM_Prozent_VAR_Lable.TabIndex = 7
        Me.RAM_Prozent_VAR_Lable.Text = "100"
        Me.RAM_Prozent_VAR_Lable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSLeiste_CheckBox
        '
        Me.TSLeiste_CheckBox.AutoSize = True
        Me.TSLeiste_CheckBox.Location = New System.Drawing.Point(12, 209)
        Me.TSLeiste_CheckBox.Name = "TSLeiste_CheckBox"
        Me.TSLeiste_CheckBox.Size = New System.Drawing.Size(137, 17)
        Me.TSLeiste_CheckBox.TabIndex = 8
        Me.TSLeiste_CheckBox.Text = "In Taskleiste verbergen"
        Me.TSLeiste_CheckBox.UseVisualStyleBackColor = True
        '
        'AnzeigeCPU
        '
        Me.AnzeigeCPU.Controls.Add(Me.CPU_VAR_Lable)
        Me.AnzeigeCPU.Location = New System.Drawing.Point(12, 12)
        Me.AnzeigeCPU.Name = "AnzeigeCPU"
        Me.AnzeigeCPU.Size = New System.Drawing.Size(67, 47)
        Me.AnzeigeCPU.TabIndex = 9
        Me.AnzeigeCPU.TabStop = False
        Me.AnzeigeCPU.Text = "CPU in %"
        '
        'AnzeigePRAM
        '
        Me.AnzeigePRAM.Controls.Add(Me.RAM_Prozent_VAR_Lable)
        Me.AnzeigePRAM.Location = New System.Drawing.Point(85, 13)
        Me.AnzeigePRAM.Name = "AnzeigePRAM"
        Me.AnzeigePRAM.Size = New System.Drawing.Size(67, 47)
        Me.AnzeigePRAM.TabIndex = 10
        Me.AnzeigePRAM.TabStop = False
        Me.AnzeigePRAM.Text = "RAM in %"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RAM_VAR_Lable)
        Me.GroupBox1.Location = New System.Drawing.Point(158, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(77, 47)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "RAM in MB"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CPUBar)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(223, 54)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "CPU-Auslastung"
        '
        'CPUBar
        '
        Me.CPUBar.Location = New System.Drawing.Point(6, 19)
        Me.CPUBar.Name = "CPUBar"
        Me.CPUBar.Size = New System.Drawing.Size(211, 23)
        Me.CPUBar.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RAMBar)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 126)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(223, 54)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "RAM-Auslastung"
        '
        'RAMBar
        '
        Me.RAMBar.Location = New System.Drawing.Point(6, 19)
        Me.RAMBar.Name = "RAMBar"
        Me.RAMBar.Size = New System.Drawing.Size(211, 23)
        Me.RAMBar.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(276, 221)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 29)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Info"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'UpdateMeldung
        '
        '
        'Warnung
        '
        Me.Warnung.AutoSize = True
        Me.Warnung.Location = New System.Drawing.Point(12, 232)
        Me.Warnung.Name = "Warnung"
        Me.Warnung.Size = New System.Drawing.Size(173, 17)
        Me.Warnung.TabIndex = 14
        Me.Warnung.Text = "Warnen freier RAM weniger als" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Warnung.UseVisualStyleBackColor = True
        '
        'StopStart
        '
        Me.StopStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopStart.Location = New System.Drawing.Point(276, 186)
        Me.StopStart.Name = "StopStart"
        Me.StopStart.Size = New System.Drawing.Size(67, 29)
        Me.StopStart.TabIndex = 16
        Me.StopStart.Text = "Anhalten"
        Me.StopStart.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.HDDakt)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(241, 13)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(102, 47)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "HDD-Aktivität"
        '
        'HDDakt
        '
        Me.HDDakt.BackColor = System.Drawing.Color.Black
        Me.HDDakt.Location = New System.Drawing.Point(6, 19)
        Me.HDDakt.Name = "HDDakt"
        Me.HDDakt.Size = New System.Drawing.Size(90, 22)
        Me.HDDakt.TabIndex = 0
        Me.HDDakt.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.NetSpeed)
        Me.GroupBox5.Controls.Add(Me.Netzwerkkarten)
        Me.GroupBox5.Controls.Add(Me.NETakt)
        Me.GroupBox5.Enabled = False
        Me.GroupBox5.Location = New System.Drawing.Point(241, 66)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(102, 114)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Netz-Aktivität"
        '
        'NetSpeed
        '
        Me.NetSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetSpeed.Location = New System.Drawing.Point(6, 44)
        Me.NetSpeed.Name = "NetSpeed"
        Me.NetSpeed.Size = New System.Drawing.Size(90, 40)
        Me.NetSpeed.TabIndex = 2
        Me.NetSpeed.Text = "0 MB/s"
        Me.NetSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Netzwerkkarten
        '
        Me.Netzwerkkarten.DropDownWidth = 200
        Me.Netzwerkkarten.FormattingEnabled = True
        Me.Netzwerkkarten.Location = New System.Drawing.Point(6, 87)
        Me.Netzwerkkarten.Name = "Netzwerkkarten"
        Me.Netzwerkkarten.Size = New System.Drawing.Size(90, 21)
        Me.Netzwerkkarten.TabIndex = 1
        '
        'NETakt
        '
        Me.NETakt.BackColor = System.Drawing.Color.Black
        Me.NETakt.Location = New System.Drawing.Point(6, 19)
        Me.NETakt.Name = "NETakt"
        Me.NETakt.Size = New System.Drawing.Size(90, 22)
        Me.NETakt.TabIndex = 0
        Me.NETakt.Visible = False
        '
        'HDDread
        '
        Me.HDDread.CategoryName = "Physikalischer Datenträger"
        Me.HDDread.CounterName = "Bytes gelesen/s"
        Me.HDDread.InstanceName = "_Total"
        '
        'Netzread
        '
        Me.Netzread.CategoryName = "Netzwerkschnittstelle"
        Me.Netzread.CounterName = "Empfangene Bytes/s"
        Me.Netzread.InstanceName = "Realtek PCIe GBE Family Controller"
        '
        'AktTimer
        '
        '
        'HDDwrite
        '
        Me.HDDwrite.CategoryName = "Physikalischer Datenträger"
        Me.HDDwrite.CounterName = "Bytes geschrieben/s"
        Me.HDDwrite.InstanceName = "_Total"
        '
        'Netzwrite
        '
        Me.Netzwrite.CategoryName = "Netzwerkschnittstelle"
        Me.Netzwrite.CounterName = "Bytes gesendet/s"
        Me.Netzwrite.InstanceName = "Realtek PCIe GBE Family Controller"
        '
        'UntererRAM
        '
        Me.UntererRAM.Location = New System.Drawing.Point(191, 230)
        Me.UntererRAM.MaxLength = 5
        Me.UntererRAM.Name = "UntererRAM"
        Me.UntererRAM.Size = New System.Drawing.Size(38, 20)
        Me.UntererRAM.TabIndex = 19
        Me.UntererRAM.Text = "1024"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(235, 233)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "MB"
        '
        'Aktanz
        '
        Me.Aktanz.AutoSize = True
        Me.Aktanz.Location = New System.Drawing.Point(148, 186)
        Me.Aktanz.Name = "Aktanz"
        Me.Aktanz.Size = New System.Drawing.Size(122, 17)
        Me.Aktanz.TabIndex = 21
        Me.Aktanz.Text = "Aktivitäten anzeigen"
        Me.Aktanz.UseVisualStyleBackColor = True
        '
        'Testperfcounter
        '
        Me.Testperfcounter.CategoryName = "Netzwerkschnittstelle"
        Me.Testperfcounter.CounterName = "Empfangene Bytes/s"
        Me.Testperfcounter.InstanceName = "Realtek PCIe GBE Family Controller"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 263)
        Me.Controls.Add(Me.Aktanz)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UntererRAM)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.StopStart)
        Me.Controls.Add(Me.AnzeigePRAM)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Warnung)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AnzeigeCPU)
        Me.Controls.Add(Me.TSLeiste_CheckBox)
        Me.Controls.Add(Me.Vordergrund_CheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SysInfo 3.0"
        CType(Me.Auslastung_PC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AnzeigeCPU.ResumeLayout(False)
        Me.AnzeigePRAM.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.HDDread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Netzread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HDDwrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Netzwrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Testperfcounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CPU_VAR_Lable As System.Windows.Forms.Label
    Friend WithEvents RAM_VAR_Lable As System.Windows.Forms.Label
    Friend WithEvents Vordergrund_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Aktualisierung_Timer As System.Windows.Forms.Timer
    Friend WithEvents Auslastung_PC As System.Diagnostics.PerformanceCounter
    Friend WithEvents RAM_Prozent_VAR_Lable As System.Windows.Forms.Label
    Friend WithEvents TSLeiste_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AnzeigeCPU As System.Windows.Forms.GroupBox
    Friend WithEvents AnzeigePRAM As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CPUBar As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RAMBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents UpdateMeldung As System.ComponentModel.BackgroundWorker
    Friend WithEvents Warnung As System.Windows.Forms.CheckBox
    Friend WithEvents StopStart As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents HDDakt As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents NETakt As System.Windows.Forms.Panel
    Friend WithEvents HDDread As System.Diagnostics.PerformanceCounter
    Friend WithEvents Netzread As System.Diagnostics.PerformanceCounter
    Friend WithEvents HDDwrite As System.Diagnostics.PerformanceCounter
    Friend WithEvents Netzwrite As System.Diagnostics.PerformanceCounter
    Friend WithEvents UntererRAM As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Aktanz As System.Windows.Forms.CheckBox
    Friend WithEvents NetSpeed As System.Windows.Forms.Label
    Friend WithEvents Netzwerkkarten As System.Windows.Forms.ComboBox
    Friend WithEvents Testperfcounter As System.Diagnostics.PerformanceCounter
    Friend WithEvents AktTimer As System.Windows.Forms.Timer

End Class
End Namespace
