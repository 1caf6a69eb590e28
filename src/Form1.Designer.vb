<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Connect = New System.Windows.Forms.Button
        Me.ComPortListBox = New System.Windows.Forms.ListBox
        Me.BaudRateListBox = New System.Windows.Forms.ListBox
        Me.VoxOptions = New System.Windows.Forms.ComboBox
        Me.SayTestButton = New System.Windows.Forms.Button
        Me.SayFreqButton = New System.Windows.Forms.Button
        Me.SaySignalButton = New System.Windows.Forms.Button
        Me.SayModeButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.VoiceGroupBox = New System.Windows.Forms.GroupBox
        Me.LangButton2 = New System.Windows.Forms.RadioButton
        Me.RateOfSpeechBar = New System.Windows.Forms.TrackBar
        Me.catGroupBox = New System.Windows.Forms.GroupBox
        Me.IDLabel = New System.Windows.Forms.Label
        Me.Quit = New System.Windows.Forms.Button
        Me.HelpLabel = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TimedOpGroup = New System.Windows.Forms.GroupBox
        Me.TimerConstant = New System.Windows.Forms.DomainUpDown
        Me.RepeatButton = New System.Windows.Forms.CheckBox
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundVoice = New System.ComponentModel.BackgroundWorker
        Me.SignalCheckBox = New System.Windows.Forms.CheckBox
        Me.ModeCheckBox = New System.Windows.Forms.CheckBox
        Me.FreqCheckBox = New System.Windows.Forms.CheckBox
        Me.LangButton1 = New System.Windows.Forms.RadioButton
        Me.HandshakeOnButton = New System.Windows.Forms.CheckBox
        Me.VoiceGroupBox.SuspendLayout()
        CType(Me.RateOfSpeechBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.catGroupBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TimedOpGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Connect
        '
        Me.Connect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Connect.Location = New System.Drawing.Point(6, 20)
        Me.Connect.Name = "Connect"
        Me.Connect.Size = New System.Drawing.Size(88, 41)
        Me.Connect.TabIndex = 0
        Me.Connect.Text = "&CONNECT"
        Me.Connect.UseVisualStyleBackColor = True
        '
        'ComPortListBox
        '
        Me.ComPortListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComPortListBox.FormattingEnabled = True
        Me.ComPortListBox.ItemHeight = 20
        Me.ComPortListBox.Location = New System.Drawing.Point(14, 16)
        Me.ComPortListBox.Name = "ComPortListBox"
        Me.ComPortListBox.Size = New System.Drawing.Size(73, 84)
        Me.ComPortListBox.Sorted = True
        Me.ComPortListBox.TabIndex = 2
        '
        'BaudRateListBox
        '
        Me.BaudRateListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaudRateListBox.FormattingEnabled = True
        Me.BaudRateListBox.ItemHeight = 20
        Me.BaudRateListBox.Items.AddRange(New Object() {"4800", "9600", "19200", "38400"})
        Me.BaudRateListBox.Location = New System.Drawing.Point(14, 106)
        Me.BaudRateListBox.Name = "BaudRateListBox"
        Me.BaudRateListBox.Size = New System.Drawing.Size(73, 84)
        Me.BaudRateListBox.TabIndex = 3
        '
        'VoxOptions
        '
        Me.VoxOptions.FormattingEnabled = True
        Me.VoxOptions.Location = New System.Drawing.Point(1, 16)
        Me.VoxOptions.Name = "VoxOptions"
        Me.VoxOptions.Size = New System.Drawing.Size(176, 21)
        Me.VoxOptions.TabIndex = 4
        '
        'SayTestButton
        '
        Me.SayTestButton.Location = New System.Drawing.Point(203, 8)
        Me.SayTestButton.Name = "SayTestButton"
        Me.SayTestButton.Size = New System.Drawing.Size(95, 34)
        Me.SayTestButton.TabIndex = 5
        Me.SayTestButton.Text = "&TEST"
        Me.SayTestButton.UseVisualStyleBackColor = True
        '
        'SayFreqButton
        '
        Me.SayFreqButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SayFreqButton.Location = New System.Drawing.Point(1, 117)
        Me.SayFreqButton.Name = "SayFreqButton"
        Me.SayFreqButton.Size = New System.Drawing.Size(95, 34)
        Me.SayFreqButton.TabIndex = 7
        Me.SayFreqButton.Text = "FREQ (F1)"
        Me.SayFreqButton.UseVisualStyleBackColor = True
        '
        'SaySignalButton
        '
        Me.SaySignalButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaySignalButton.Location = New System.Drawing.Point(203, 117)
        Me.SaySignalButton.Name = "SaySignalButton"
        Me.SaySignalButton.Size = New System.Drawing.Size(95, 34)
        Me.SaySignalButton.TabIndex = 8
        Me.SaySignalButton.Text = "SIGNAL (F3)"
        Me.SaySignalButton.UseVisualStyleBackColor = True
        '
        'SayModeButton
        '
        Me.SayModeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SayModeButton.Location = New System.Drawing.Point(102, 117)
        Me.SayModeButton.Name = "SayModeButton"
        Me.SayModeButton.Size = New System.Drawing.Size(95, 34)
        Me.SayModeButton.TabIndex = 9
        Me.SayModeButton.Text = "MODE (F2)"
        Me.SayModeButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Rate of Speech"
        '
        'VoiceGroupBox
        '
        Me.VoiceGroupBox.Controls.Add(Me.LangButton2)
        Me.VoiceGroupBox.Controls.Add(Me.LangButton1)
        Me.VoiceGroupBox.Controls.Add(Me.SayModeButton)
        Me.VoiceGroupBox.Controls.Add(Me.SayTestButton)
        Me.VoiceGroupBox.Controls.Add(Me.Label1)
        Me.VoiceGroupBox.Controls.Add(Me.SayFreqButton)
        Me.VoiceGroupBox.Controls.Add(Me.VoxOptions)
        Me.VoiceGroupBox.Controls.Add(Me.RateOfSpeechBar)
        Me.VoiceGroupBox.Controls.Add(Me.SaySignalButton)
        Me.VoiceGroupBox.Enabled = False
        Me.VoiceGroupBox.Location = New System.Drawing.Point(7, 81)
        Me.VoiceGroupBox.Name = "VoiceGroupBox"
        Me.VoiceGroupBox.Size = New System.Drawing.Size(310, 167)
        Me.VoiceGroupBox.TabIndex = 12
        Me.VoiceGroupBox.TabStop = False
        Me.VoiceGroupBox.Text = "Speak"
        '
        'LangButton2
        '
        Me.LangButton2.AutoSize = True
        Me.LangButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LangButton2.Location = New System.Drawing.Point(260, 56)
        Me.LangButton2.Name = "LangButton2"
        Me.LangButton2.Size = New System.Drawing.Size(41, 22)
        Me.LangButton2.TabIndex = 13
        Me.LangButton2.Text = "It&a"
        Me.LangButton2.UseVisualStyleBackColor = True
        '
        'RateOfSpeechBar
        '
        Me.RateOfSpeechBar.Location = New System.Drawing.Point(1, 45)
        Me.RateOfSpeechBar.Minimum = -10
        Me.RateOfSpeechBar.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "RateOfSpeechPreset", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RateOfSpeechBar.Name = "RateOfSpeechBar"
        Me.RateOfSpeechBar.Size = New System.Drawing.Size(187, 45)
        Me.RateOfSpeechBar.TabIndex = 10
        '
        'catGroupBox
        '
        Me.catGroupBox.Controls.Add(Me.HandshakeOnButton)
        Me.catGroupBox.Controls.Add(Me.IDLabel)
        Me.catGroupBox.Controls.Add(Me.ComPortListBox)
        Me.catGroupBox.Controls.Add(Me.BaudRateListBox)
        Me.catGroupBox.Location = New System.Drawing.Point(332, 1)
        Me.catGroupBox.Name = "catGroupBox"
        Me.catGroupBox.Size = New System.Drawing.Size(102, 247)
        Me.catGroupBox.TabIndex = 13
        Me.catGroupBox.TabStop = False
        Me.catGroupBox.Text = "Cat"
        '
        'IDLabel
        '
        Me.IDLabel.AutoSize = True
        Me.IDLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDLabel.Location = New System.Drawing.Point(25, 225)
        Me.IDLabel.Name = "IDLabel"
        Me.IDLabel.Size = New System.Drawing.Size(54, 18)
        Me.IDLabel.TabIndex = 17
        Me.IDLabel.Text = "ID0251"
        Me.IDLabel.Visible = False
        '
        'Quit
        '
        Me.Quit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quit.Location = New System.Drawing.Point(100, 20)
        Me.Quit.Name = "Quit"
        Me.Quit.Size = New System.Drawing.Size(75, 41)
        Me.Quit.TabIndex = 1
        Me.Quit.Text = "&QUIT"
        Me.Quit.UseVisualStyleBackColor = True
        '
        'HelpLabel
        '
        Me.HelpLabel.AutoSize = True
        Me.HelpLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpLabel.Location = New System.Drawing.Point(174, 26)
        Me.HelpLabel.Name = "HelpLabel"
        Me.HelpLabel.Size = New System.Drawing.Size(132, 30)
        Me.HelpLabel.TabIndex = 15
        Me.HelpLabel.Text = "Minimize and then use" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F1 - F2 - F3"
        Me.HelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpLabel.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Quit)
        Me.GroupBox1.Controls.Add(Me.HelpLabel)
        Me.GroupBox1.Controls.Add(Me.Connect)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(309, 74)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Application"
        '
        'TimedOpGroup
        '
        Me.TimedOpGroup.Controls.Add(Me.TimerConstant)
        Me.TimedOpGroup.Controls.Add(Me.SignalCheckBox)
        Me.TimedOpGroup.Controls.Add(Me.ModeCheckBox)
        Me.TimedOpGroup.Controls.Add(Me.FreqCheckBox)
        Me.TimedOpGroup.Controls.Add(Me.RepeatButton)
        Me.TimedOpGroup.Enabled = False
        Me.TimedOpGroup.Location = New System.Drawing.Point(7, 254)
        Me.TimedOpGroup.Name = "TimedOpGroup"
        Me.TimedOpGroup.Size = New System.Drawing.Size(427, 45)
        Me.TimedOpGroup.TabIndex = 17
        Me.TimedOpGroup.TabStop = False
        Me.TimedOpGroup.Text = "Timed execution"
        '
        'TimerConstant
        '
        Me.TimerConstant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimerConstant.Items.Add("05 sec")
        Me.TimerConstant.Items.Add("10 sec")
        Me.TimerConstant.Items.Add("30 sec")
        Me.TimerConstant.Items.Add("60 sec")
        Me.TimerConstant.Items.Add("90 sec")
        Me.TimerConstant.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", My.MySettings.Default, "TimerPreset", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TimerConstant.Location = New System.Drawing.Point(358, 15)
        Me.TimerConstant.Name = "TimerConstant"
        Me.TimerConstant.SelectedIndex = 1
        Me.TimerConstant.Size = New System.Drawing.Size(63, 22)
        Me.TimerConstant.TabIndex = 4
        Me.TimerConstant.Text = "10 sec"
        '
        'RepeatButton
        '
        Me.RepeatButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.RepeatButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepeatButton.Location = New System.Drawing.Point(7, 16)
        Me.RepeatButton.Name = "RepeatButton"
        Me.RepeatButton.Size = New System.Drawing.Size(60, 23)
        Me.RepeatButton.TabIndex = 0
        Me.RepeatButton.Text = "&Enable"
        Me.RepeatButton.UseVisualStyleBackColor = True
        '
        'Timer
        '
        Me.Timer.Interval = 5000
        '
        'BackgroundVoice
        '
        Me.BackgroundVoice.WorkerReportsProgress = True
        Me.BackgroundVoice.WorkerSupportsCancellation = True
        '
        'SignalCheckBox
        '
        Me.SignalCheckBox.AutoSize = True
        Me.SignalCheckBox.Checked = My.MySettings.Default.TimedSignal
        Me.SignalCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SignalCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "TimedSignal", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SignalCheckBox.Enabled = False
        Me.SignalCheckBox.Location = New System.Drawing.Point(227, 20)
        Me.SignalCheckBox.Name = "SignalCheckBox"
        Me.SignalCheckBox.Size = New System.Drawing.Size(55, 17)
        Me.SignalCheckBox.TabIndex = 3
        Me.SignalCheckBox.Text = "&Signal"
        Me.SignalCheckBox.UseVisualStyleBackColor = True
        '
        'ModeCheckBox
        '
        Me.ModeCheckBox.AutoSize = True
        Me.ModeCheckBox.Checked = My.MySettings.Default.TimedMode
        Me.ModeCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ModeCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "TimedMode", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ModeCheckBox.Enabled = False
        Me.ModeCheckBox.Location = New System.Drawing.Point(165, 20)
        Me.ModeCheckBox.Name = "ModeCheckBox"
        Me.ModeCheckBox.Size = New System.Drawing.Size(53, 17)
        Me.ModeCheckBox.TabIndex = 2
        Me.ModeCheckBox.Text = "&Mode"
        Me.ModeCheckBox.UseVisualStyleBackColor = True
        '
        'FreqCheckBox
        '
        Me.FreqCheckBox.AutoSize = True
        Me.FreqCheckBox.Checked = My.MySettings.Default.TimedFrequency
        Me.FreqCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FreqCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "TimedFrequency", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FreqCheckBox.Enabled = False
        Me.FreqCheckBox.Location = New System.Drawing.Point(80, 20)
        Me.FreqCheckBox.Name = "FreqCheckBox"
        Me.FreqCheckBox.Size = New System.Drawing.Size(76, 17)
        Me.FreqCheckBox.TabIndex = 1
        Me.FreqCheckBox.Text = "&Frequency"
        Me.FreqCheckBox.UseVisualStyleBackColor = True
        '
        'LangButton1
        '
        Me.LangButton1.AutoSize = True
        Me.LangButton1.Checked = My.MySettings.Default.VoiceEngPreset
        Me.LangButton1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "VoiceEngPreset", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LangButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LangButton1.Location = New System.Drawing.Point(204, 56)
        Me.LangButton1.Name = "LangButton1"
        Me.LangButton1.Size = New System.Drawing.Size(52, 22)
        Me.LangButton1.TabIndex = 12
        Me.LangButton1.Text = "E&ng"
        Me.LangButton1.UseVisualStyleBackColor = True
        '
        'HandshakeOnButton
        '
        Me.HandshakeOnButton.AutoSize = True
        Me.HandshakeOnButton.Checked = My.MySettings.Default.HandshakePreset
        Me.HandshakeOnButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HandshakeOnButton.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "HandshakePreset", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.HandshakeOnButton.Location = New System.Drawing.Point(11, 193)
        Me.HandshakeOnButton.Name = "HandshakeOnButton"
        Me.HandshakeOnButton.Size = New System.Drawing.Size(81, 30)
        Me.HandshakeOnButton.TabIndex = 4
        Me.HandshakeOnButton.Text = "&Handshake" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "RTS ON"
        Me.HandshakeOnButton.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 311)
        Me.Controls.Add(Me.TimedOpGroup)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.catGroupBox)
        Me.Controls.Add(Me.VoiceGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Awh Voice (beta 0.0.1)"
        Me.VoiceGroupBox.ResumeLayout(False)
        Me.VoiceGroupBox.PerformLayout()
        CType(Me.RateOfSpeechBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.catGroupBox.ResumeLayout(False)
        Me.catGroupBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TimedOpGroup.ResumeLayout(False)
        Me.TimedOpGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Connect As System.Windows.Forms.Button
    Friend WithEvents ComPortListBox As System.Windows.Forms.ListBox
    Friend WithEvents BaudRateListBox As System.Windows.Forms.ListBox
    Friend WithEvents VoxOptions As System.Windows.Forms.ComboBox
    Friend WithEvents SayTestButton As System.Windows.Forms.Button
    Friend WithEvents SayFreqButton As System.Windows.Forms.Button
    Friend WithEvents SaySignalButton As System.Windows.Forms.Button
    Friend WithEvents SayModeButton As System.Windows.Forms.Button
    Friend WithEvents RateOfSpeechBar As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents VoiceGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents catGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Quit As System.Windows.Forms.Button
    Friend WithEvents HelpLabel As System.Windows.Forms.Label
    Friend WithEvents LangButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LangButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents IDLabel As System.Windows.Forms.Label
    Friend WithEvents TimedOpGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RepeatButton As System.Windows.Forms.CheckBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents SignalCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ModeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FreqCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TimerConstant As System.Windows.Forms.DomainUpDown
    Friend WithEvents BackgroundVoice As System.ComponentModel.BackgroundWorker
    Friend WithEvents HandshakeOnButton As System.Windows.Forms.CheckBox

End Class
