Imports System.Windows.Forms
Imports Xunit

' The radio's port gives the port list a second entry to restore.
Public Class StartupTests
    Implements IClassFixture(Of RadioFixture)

    <Fact>
    Public Sub StartRestoresEachSavedSetting()
        Dim saved As Awh_Voice.My.MySettings = Awh_Voice.My.MySettings.Default
        ' The radio's port makes the list at least two long, so the last index is not 0 and a
        ' restored choice differs from the first entry.
        Dim lastPort As Integer = My.Computer.Ports.SerialPortNames.Count - 1
        saved.ComPortPreset = lastPort
        saved.BaudRatePreset = "19200"
        saved.VoicePreset = 3
        ' False for this setting restores Italian, which LangButton2 selects.
        saved.VoiceEngPreset = False
        saved.RateOfSpeechPreset = -5
        ' Index 3 is "60 sec", 60000 ms.
        saved.TimerPreset = 3
        saved.TimedFrequency = False
        saved.TimedMode = False
        saved.TimedSignal = True
        saved.HandshakePreset = False
        ' Save stores the values and Reload reads them back, so the new form sees stored settings
        ' and not only values held in memory.
        saved.Save()
        saved.Reload()

        Dim form As New Awh_Voice.Form1
        Try
            form.Show()
            Application.DoEvents()
            Assert.Equal(lastPort, form.ComPortListBox.SelectedIndex)
            Assert.Equal("19200", form.BaudRateListBox.SelectedItem)
            Assert.Equal(3, form.VoxOptions.SelectedIndex)
            Assert.Equal(form.VoxOptions.Items(3), form.vox.Voice.GetDescription)
            Assert.True(form.LangButton2.Checked)
            Assert.False(form.LangButton1.Checked)
            Assert.Equal(-5, form.RateOfSpeechBar.Value)
            Assert.Equal(-5, form.RateOfSpeech)
            Assert.Equal("60 sec", form.TimerConstant.Text)
            Assert.Equal(60000, form.Timer.Interval)
            Assert.False(form.FreqCheckBox.Checked)
            Assert.False(form.ModeCheckBox.Checked)
            Assert.True(form.SignalCheckBox.Checked)
            Assert.False(form.HandshakeOnButton.Checked)
        Finally
            ' Closing, not only disposing, lets FormClosing release the hotkeys.
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StartWithTheSavedPortGoneSelectsNoPort()
        ' The count is one past the last index, so the saved port no longer exists.
        Awh_Voice.My.MySettings.Default.ComPortPreset = My.Computer.Ports.SerialPortNames.Count
        Dim form As New Awh_Voice.Form1
        Try
            form.Show()
            Assert.Equal(-1, form.ComPortListBox.SelectedIndex)
            ' The settings after the port are restored too.
            Assert.Equal(Awh_Voice.My.MySettings.Default.VoicePreset, form.VoxOptions.SelectedIndex)
        Finally
            ' Close runs FormClosing, so the next form starts after the hotkeys are released.
            form.Close()
        End Try
    End Sub
End Class
