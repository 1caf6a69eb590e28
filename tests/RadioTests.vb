Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Starts the radio stand-in on a pseudo-terminal that Mono lists as a serial port.
Public Class RadioFixture
    Implements IDisposable

    ''' <summary>
    ''' The tests select this name in the port list, so it is the path socat links to its
    ''' pseudo-terminal.
    ''' </summary>
    Public Const Port As String = "/dev/ttyUSB9"
    ''' <summary>
    ''' GetTempFileName creates the file empty, so it holds no numbers until SetPanel writes it; the
    ''' radio program reads it again at each command.
    ''' </summary>
    Private ReadOnly panelFile As String = Path.GetTempFileName
    Private ReadOnly socat As Process

    Public Sub New()
        ' A link left by an earlier run is removed first, so the wait below sees only the link
        ' made by this socat.
        File.Delete(Port)
        Dim radio As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Radio.exe")
        ' raw and echo=0 pass bytes unchanged and send no command back as an echo, so the form
        ' reads only the radio's replies; EXEC joins the radio's standard input and output to the
        ' pseudo-terminal.
        socat = Process.Start("socat", "pty,raw,echo=0,link=" & Port & " EXEC:""mono " & radio & " " & panelFile & """")
        ' The link exists only once socat has made the pseudo-terminal, so a test that ran sooner
        ' would open a port not yet there.
        Do Until File.Exists(Port)
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' The front panel: frequency in Hz, mode code and meter reading.
    Public Sub SetPanel(ByVal panel As String)
        File.WriteAllText(panelFile, panel)
    End Sub

    ' Stops ("STOP") or resumes ("CONT") the radio, as a radio that does not answer for a while.
    Public Sub Signal(ByVal name As String)
        ' -P picks socat's children, that is the mono process running the radio, so socat keeps
        ' the port open while the radio neither reads nor replies.
        Process.Start("pkill", "-" & name & " -P " & socat.Id).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' socat ends the radio and removes its link when it is asked to stop.
        Process.Start("kill", CStr(socat.Id)).WaitForExit()
        ' Waiting for socat to exit means its link is gone before another fixture deletes and
        ' recreates the same path.
        socat.WaitForExit()
    End Sub
End Class

''' <summary>
''' xUnit shares one RadioFixture across the class but builds a new RadioTests for each test, so the
''' constructor and Dispose run around every test.
''' </summary>
Public Class RadioTests
    Implements IClassFixture(Of RadioFixture), IDisposable

    Private ReadOnly radio As RadioFixture
    ''' <summary>
    ''' Each spoken text arrives here as one line; the constructor wraps it in
    ''' TextWriter.Synchronized so writes from other threads don't interleave.
    ''' </summary>
    Private ReadOnly spoken As New StringWriter
    Private ReadOnly form As HotkeyForm

    ' Form1 with a way in to its WndProc, as the window system's messages come.
    Private Class HotkeyForm
        Inherits Awh_Voice.Form1

        ''' <summary>
        ''' Ids 9, 10 and 11 speak frequency, mode and signal, as HotkeysSpeakFrequencyModeAndSignal
        ''' checks.
        ''' </summary>
        Public Sub Press(ByVal id As Integer)
            WndProc(Message.Create(Handle, Awh_Voice.Form1.WM_HOTKEY, New IntPtr(id), IntPtr.Zero))
        End Sub
    End Class

    Public Sub New(ByVal radio As RadioFixture)
        Me.radio = radio
        ' Reset undoes settings that an earlier test chose or saved, such as the ones StartupTests
        ' stores.
        Awh_Voice.My.MySettings.Default.Reset()
        ' The expected phrases "Frequency, 0142500", "Mode, U S B" and "Signal, S 9" all follow
        ' from this panel.
        radio.SetPanel("14250000 2 120")
        Console.SetOut(TextWriter.Synchronized(spoken))
        form = New HotkeyForm
        form.Show()
        ' Runs the messages queued by showing the form before its lists are set.
        Application.DoEvents()
        form.ComPortListBox.SelectedItem = RadioFixture.Port
        form.BaudRateListBox.SelectedItem = "9600"
        form.Connect.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    ' The lines spoken since the last call.
    Private Function Said() As String()
        ' Every line ends with a newline, so the split leaves one empty last element: "a\nb\n"
        ' gives {"a", "b", ""}, and Take keeps {"a", "b"}; nothing spoken gives {""} and so an
        ' empty array.
        Dim lines() As String = spoken.ToString.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
        ' Clearing the builder makes the next call return only what was spoken after this one.
        spoken.GetStringBuilder.Clear()
        Return lines.Take(lines.Length - 1).ToArray
    End Function

    ' Runs the action, pressing OK on each message box that it shows, and returns how many it showed.
    Private Function BoxesShownBy(ByVal action As Action) As Integer
        Dim boxes As Integer = 0
        ' A Windows Forms timer ticks on this thread, and it can do so while the action is blocked
        ' in a message box, because the box keeps pumping messages.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' ToArray copies the list, since closing a box changes
                                    ' OpenForms during the loop; HotkeyForm inherits Form1, so the
                                    ' form under test is never counted.
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray
                                        If Not TypeOf box Is Awh_Voice.Form1 Then
                                            boxes += 1
                                            box.Close()
                                        End If
                                    Next box
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            ' Disposing the timer stops it, so no box shown later is closed or counted.
            closer.Dispose()
        End Try
        Return boxes
    End Function

    ' Turns timed reading off and waits for the round under way to end.
    Private Sub StopTimedReading()
        form.RepeatButton.Checked = False
        ' Pumps messages while waiting, since the form runs on this thread.
        Do While form.BackgroundVoice.IsBusy
            Application.DoEvents()
        Loop
    End Sub

    <Fact>
    Public Sub ConnectShowsTheRadioAndKeepsItsPort()
        Assert.Equal("ID0251", form.IDLabel.Text)
        Assert.True(form.IDLabel.Visible)
        Assert.True(form.VoiceGroupBox.Enabled)
        Assert.True(form.TimedOpGroup.Enabled)
        Assert.False(form.catGroupBox.Enabled)
        Assert.False(form.Connect.Enabled)
        ' The port preset is stored as the port's index in the list, not as its name.
        Assert.Equal(form.ComPortListBox.Items.IndexOf(RadioFixture.Port), Awh_Voice.My.MySettings.Default.ComPortPreset)
        Assert.Equal("9600", Awh_Voice.My.MySettings.Default.BaudRatePreset)
    End Sub

    <Fact>
    Public Sub TestSpeaksTheGreetingInEitherLanguage()
        Dim before As Date = Now
        form.SayTestButton.PerformClick()
        Dim english() As String = Said()
        ' Both times are accepted, because the minute can change between taking before and
        ' speaking.
        Dim times() As String = {"The time is " & before.ToShortTimeString, "The time is " & Now.ToShortTimeString}
        Assert.Equal("Greetings " & Environment.UserName & " from, A, W, H, Voice", english(1))
        Assert.Equal("Today's Date is " & before.ToShortDateString, english(2))
        Assert.Contains(english(3), times)

        form.LangButton2.Checked = True
        form.SayTestButton.PerformClick()
        Dim italian() As String = Said()
        Assert.Equal("Benvenuto " & Environment.UserName & " dal programma,  A, W, H, Voce", italian(1))
        Assert.Equal("La data odierna è " & before.ToShortDateString, italian(2))
        Assert.StartsWith("Sono le ore  ", italian(3))
    End Sub

    <Fact>
    Public Sub ChoosingAVoiceSetsTheVoiceThatSpeaks()
        ' Only the change handler runs here, so these assertions show that it both sets the voice
        ' and saves the index.
        form.VoxOptions.SelectedIndex = 2
        Assert.Equal(form.VoxOptions.Items(2), form.vox.Voice.GetDescription)
        Assert.Equal(2, Awh_Voice.My.MySettings.Default.VoicePreset)
    End Sub

    <Fact>
    Public Sub FreqSpeaksSevenDigitsOfTheFrequency()
        form.SayFreqButton.PerformClick()
        form.LangButton2.Checked = True
        radio.SetPanel("7074000 2 120")
        form.SayFreqButton.PerformClick()
        ' The radio gives nine digits and seven are spoken: 14250000 is "014250000", which becomes
        ' "0142500", and 7074000 is "007074000", which becomes "0070740".
        Assert.Equal({"Frequency, 0142500", "Frequenza, 0070740"}, Said())
    End Sub

    <Fact>
    Public Sub ModeSpeaksTheNameOfEachCode()
        Dim names As New Dictionary(Of String, String) From {
            {"1", "L S B"}, {"2", "U S B"}, {"3", "C W"}, {"4", "F M"}, {"5", "A M"},
            {"6", "R T T Y  L S B"}, {"7", "C W reverse"}, {"8", "PACKET L S B"},
            {"9", "R T T Y  U S B"}, {"A", "PACKET F M"}, {"B", "F M narrow"}, {"C", "PACKET U S B"},
            {"D", ""}}
        For Each code As String In names.Keys
            radio.SetPanel("14250000 " & code & " 120")
            form.SayModeButton.PerformClick()
            Assert.Equal({"Mode, " & names(code)}, Said())
        Next code
    End Sub

    <Fact>
    Public Sub SignalSpeaksTheSMeterAtTheTableBoundaries()
        ' The pairs sit on both sides of each boundary: 9 and 10 separate S 1 from S 2, 130 and
        ' 131 separate S 9 from S 9+10, and 226 and 227 separate S 9+50 from S 9+60, which holds
        ' up to 255.
        Dim readings As New Dictionary(Of Integer, String) From {
            {0, "S 1"}, {9, "S 1"}, {10, "S 2"}, {130, "S 9"}, {131, "S 9+10"}, {226, "S 9+50"},
            {227, "S 9+60"}, {255, "S 9+60"}}
        For Each reading As Integer In readings.Keys
            radio.SetPanel("14250000 2 " & reading)
            form.SaySignalButton.PerformClick()
            Assert.Equal({"Signal, " & readings(reading)}, Said())
        Next reading
        ' The panel still reads 255, so only the Italian prefix changes.
        form.LangButton2.Checked = True
        form.SaySignalButton.PerformClick()
        Assert.Equal({"Segnale, S 9+60"}, Said())
    End Sub

    <Fact>
    Public Sub HotkeysSpeakFrequencyModeAndSignal()
        form.Press(9)
        form.Press(10)
        form.Press(11)
        Assert.Equal({"Frequency, 0142500", "Mode, U S B", "Signal, S 9"}, Said())
    End Sub

    <Fact>
    Public Sub HotkeyBeforeConnectIsReported()
        ' This form is never connected, so the hotkey can only produce one box and no speech.
        Dim unconnected As New HotkeyForm
        Try
            unconnected.Show()
            Assert.Equal(1, BoxesShownBy(Sub() unconnected.Press(9)))
            Assert.Empty(Said())
        Finally
            unconnected.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SilentRadioIsReportedAndItsLateReplyDropped()
        ' With the radio stopped, the frequency request gets no reply; once it resumes, the radio
        ' answers the queued command late.
        radio.Signal("STOP")
        Try
            Assert.Equal(1, BoxesShownBy(Sub() form.SayFreqButton.PerformClick()))
        Finally
            ' Resuming in Finally keeps later tests that share the fixture from meeting a stopped
            ' radio.
            radio.Signal("CONT")
        End Try
        ' The pause lets the late frequency reply arrive before the mode request, so the request
        ' succeeds only if that stale reply is not taken as its answer.
        Threading.Thread.Sleep(500)
        form.SayModeButton.PerformClick()
        Assert.Equal({"Mode, U S B"}, Said())
    End Sub

    <Fact>
    Public Sub HotkeyDuringTimedReadingGetsItsOwnReply()
        form.RepeatButton.Checked = True
        ' Timed rounds now ask only for frequency and the hotkey asks only for signal, so any
        ' reply given to the wrong request speaks a line outside the two allowed.
        form.ModeCheckBox.Checked = False
        form.SignalCheckBox.Checked = False
        form.Timer.Interval = 100
        Dim until As Date = Now.AddSeconds(3)
        Assert.Equal(0, BoxesShownBy(Sub()
                                         Do While Now < until
                                             form.Press(11)
                                             Application.DoEvents()
                                         Loop
                                         StopTimedReading()
                                     End Sub))
        ' Skip drops the first line, "Starting timed reading".
        Assert.All(Said.Skip(1), Sub(line) Assert.Contains(line, {"Frequency, 0142500", "Signal, S 9"}))
    End Sub

    <Fact>
    Public Sub TimedReadingSpeaksTheCheckedReadings()
        form.RepeatButton.Checked = True
        Assert.True(form.Timer.Enabled)
        Assert.True(form.FreqCheckBox.Enabled And form.ModeCheckBox.Enabled And form.SignalCheckBox.Enabled)
        Assert.Equal({"Starting timed reading"}, Said())

        form.ModeCheckBox.Checked = False
        form.Timer.Interval = 100
        ' Waiting until a round is under way and then stopping lets exactly one round speak.
        Do Until form.BackgroundVoice.IsBusy
            Application.DoEvents()
        Loop
        StopTimedReading()
        Assert.False(form.Timer.Enabled)
        Assert.Equal({"Frequency, 0142500", "Signal, S 9"}, Said())
    End Sub

    <Fact>
    Public Sub TimerChoiceSetsTheInterval()
        ' Index i maps to intervals(i): 0 is 5 seconds and 4 is 90 seconds.
        Dim intervals() As Integer = {5000, 10000, 30000, 60000, 90000}
        For i As Integer = 0 To 4
            form.TimerConstant.SelectedIndex = i
            Assert.Equal(intervals(i), form.Timer.Interval)
        Next i
    End Sub
End Class
