Imports SpeechLib
Imports System.Threading
Public Class Form1

    ' Global declarations and variables
    Dim RS232 As New System.IO.Ports.SerialPort
    Public WithEvents vox As New SpVoice
    Public RateOfSpeech As Integer = 1

    ' Set keyCodes constants. Each id must be the same in RegisterHotKey, the WParam checks in
    ' WndProc and UnregisterHotKey.
    Const MYKEYID1 As Integer = 9
    Const MYKEYID2 As Integer = 10
    Const MYKEYID3 As Integer = 11

    ' Declare API functions
    Public Declare Function RegisterHotKey Lib "user32" ( _
        ByVal hwnd As IntPtr, ByVal id As Integer, _
        ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer

    Public Declare Function UnregisterHotKey Lib "user32" ( _
        ByVal hwnd As IntPtr, ByVal id As Integer) As Integer

    ' Declare API Constants for WindowProc
    Public Const MOD_NONE As Integer = &H0
    Public Const VK_F1 As Integer = &H70
    Public Const VK_F2 As Integer = &H71
    Public Const VK_F3 As Integer = &H72

    ' Define API constants for window messages
    Public Const WM_HOTKEY As Integer = &H312


    ' Override WndProc to handle windows messages
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' If the message is WM_HOTKEY then check for our keys
        If m.Msg = WM_HOTKEY And m.WParam.ToInt32 = MYKEYID1 Then

            ' MYKEYID1 pressed so speak the frequency
            SayFreqButton_Click("Test", Nothing)
        End If

        If m.Msg = WM_HOTKEY And m.WParam.ToInt32 = MYKEYID2 Then
            SayModeButton_Click("Test", Nothing)
        End If

        If m.Msg = WM_HOTKEY And m.WParam.ToInt32 = MYKEYID3 Then
            SaySignalButton_Click("Test", Nothing)
        End If

        ' Pass the message on for default windows processing
        MyBase.WndProc(m)

    End Sub

    Private Sub Connect_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Connect.Click

        Try
            With RS232
                ' With no port or speed selected, these assignments throw and the Catch below
                ' reports it.
                .PortName = ComPortListBox.SelectedItem
                .BaudRate = BaudRateListBox.SelectedItem
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.Two
                .ReadTimeout = 1000
                .WriteTimeout = 1000
                ' WriteLine appends ";" to each command, and ReadLine splits replies on it.
                .NewLine = ";"
                If HandshakeOnButton.Checked Then
                    .Handshake = IO.Ports.Handshake.RequestToSend
                Else
                    .Handshake = IO.Ports.Handshake.None
                End If
            End With
            RS232.Open()
            ' Buffers are emptied so the ReadLine after "ID" reads the reply, not bytes left from
            ' before.
            RS232.DiscardInBuffer()
            RS232.DiscardOutBuffer()
            Thread.Sleep(250)
            RS232.WriteLine("AI0")
            RS232.WriteLine("ID")
            IDLabel.Text = RS232.ReadLine
            IDLabel.Visible = True
            Connect.Enabled = False
            catGroupBox.Enabled = False
            VoiceGroupBox.Enabled = True
            HelpLabel.Visible = True
            TimedOpGroup.Enabled = True
            ' The port is stored as an index into the sorted list, so it names whatever port is at
            ' that position on the next start.
            My.Settings.ComPortPreset = ComPortListBox.SelectedIndex
            My.Settings.BaudRatePreset = BaudRateListBox.SelectedItem
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
            ' Settings are written only after a connection succeeded.
            My.Settings.Save()
        Catch ex As Exception
            MsgBox("RS232 connection error - Port " & ComPortListBox.SelectedItem & " Speed " & _
                   BaudRateListBox.SelectedItem & " - " & ex.ToString & vbCrLf)
            ' Discarding buffers throws on a closed port, so this is done only if Open succeeded.
            If RS232.IsOpen Then
                RS232.DiscardInBuffer()
                RS232.DiscardOutBuffer()
            End If
            RS232.Dispose()
            RS232.Close()
        End Try
    End Sub


    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        UnregisterHotKey(Me.Handle, MYKEYID1)
        UnregisterHotKey(Me.Handle, MYKEYID2)
        UnregisterHotKey(Me.Handle, MYKEYID3)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Populate the comport listbox
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            ComPortListBox.Items.Add(My.Computer.Ports.SerialPortNames(i))
        Next i

        'Populate the voice listbox
        Dim voice As ISpeechObjectToken
        For Each voice In vox.GetVoices
            VoxOptions.Items.Add(voice.GetDescription)
        Next voice

        ' Set values to the persistent seetings
        If My.Settings.ComPortPreset < ComPortListBox.Items.Count Then ComPortListBox.SelectedIndex = My.Settings.ComPortPreset
        BaudRateListBox.SelectedItem = My.Settings.BaudRatePreset
        VoxOptions.SelectedIndex = My.Settings.VoicePreset
        If My.Settings.VoiceEngPreset = False Then LangButton2.Checked = True
        ' This matches the interval to the restored TimerConstant choice instead of the designer's
        ' 5000 ms.
        SetTimerInterval()

        ' Register the MYKEYID keys with the various modifiers and key values.
        ' The hotkeys have no modifier and are system-wide. F1 to F3 reach this window even when
        ' it is minimised, and other programs lose them until they are unregistered on closing.
        RegisterHotKey(Me.Handle, MYKEYID1, MOD_NONE, VK_F1)
        RegisterHotKey(Me.Handle, MYKEYID2, MOD_NONE, VK_F2)
        RegisterHotKey(Me.Handle, MYKEYID3, MOD_NONE, VK_F3)
    End Sub

    Public Sub SayGreeting(ByVal strUser As String)

        ' Set the voice for SpVoice object based upon the selected value of the combo box.
        vox.Voice = vox.GetVoices().Item(VoxOptions.SelectedIndex)

        'Generate a greeting
        Dim todaysdate As Date = Now()

        'Speak it
        vox.Rate = RateOfSpeech
        vox.Speak("", SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
        If LangButton1.Checked = True Then
            Try
                vox.Speak("Greetings " & strUser & " from, A, W, H, Voice", SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                vox.Speak("Today's Date is " & todaysdate.ToShortDateString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                vox.Speak("The time is " & todaysdate.ToShortTimeString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "I'm Speechless")
            End Try
        Else
            Try
                vox.Speak("Benvenuto " & strUser & " dal programma,  A, W, H, Voce", SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                vox.Speak("La data odierna è " & todaysdate.ToShortDateString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                vox.Speak("Sono le ore  " & todaysdate.ToShortTimeString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "Senza gestione vocale")
            End Try

        End If
    End Sub

    Private Sub SayTestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SayTestButton.Click
        ' Change the rate of speech to that specified by the trackbar control.
        vox.Rate = RateOfSpeech
        SayGreeting(System.Environment.UserName)

    End Sub

    Private Sub RateOfSpeechBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RateOfSpeechBar.ValueChanged
        'Set the rate of speech variable
        RateOfSpeech = RateOfSpeechBar.Value
    End Sub

    Private Sub VoxOptions_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoxOptions.SelectedValueChanged
        ' Change the voice based upon the selected value in the combobox control.
        vox.Voice = vox.GetVoices().Item(VoxOptions.SelectedIndex)
        ' The stored index is only saved to disk on connect or quit.
        My.Settings.VoicePreset = VoxOptions.SelectedIndex
    End Sub

    ' Sends a CAT command and returns the radio's reply. A button, a hotkey and the timed reading's
    ' worker take the port in turn, so each reply is read by the one that asked. A closed port or a
    ' radio that does not answer is reported, and Nothing is returned.
    Private Function AskRadio(ByVal command As String) As String
        Try
            SyncLock RS232
                ' A reply that came after its request timed out is dropped, not read as this one's.
                RS232.DiscardInBuffer()
                RS232.WriteLine(command)
                ' NewLine is ";", so ReadLine returns the reply without its ";" and throws if none
                ' arrives within ReadTimeout (1 s).
                Return RS232.ReadLine()
            End SyncLock
        Catch ex As Exception
            MsgBox("RS232 error - " & ex.Message)
            Return Nothing
        End Try
    End Function

    Private Sub SayFreqButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SayFreqButton.Click
        vox.Rate = RateOfSpeech
        Dim strFreq As String = AskRadio("FA")
        If strFreq Is Nothing Then Exit Sub
        If LangButton1.Checked = True Then
            ' The seven characters from position 3 are spoken. For example, "FA014250000" gives
            ' "0142500". SVSFDefault speaks synchronously, so this returns only after the phrase
            ' ends.
            vox.Speak("Frequency, " & Mid(strFreq, 3, 7), SpeechVoiceSpeakFlags.SVSFDefault)
        Else
            vox.Speak("Frequenza, " & Mid(strFreq, 3, 7), SpeechVoiceSpeakFlags.SVSFDefault)
        End If
    End Sub

    Private Sub SaySignalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaySignalButton.Click
        vox.Rate = RateOfSpeech
        Dim strReadValue As String = AskRadio("RM1")
        If strReadValue Is Nothing Then Exit Sub
        Dim strSignal As String
        ' The meter reading is the three characters after the "RM1" prefix, e.g. "RM1120" gives
        ' 120, which is S 9. Val returns 0 for empty or non-numeric text, so that case is spoken
        ' as S 1.
        Select Case Val(Mid(strReadValue, 4, 3))
            Case 0 To 9
                strSignal = "S 1"
            Case 10 To 21
                strSignal = "S 2"
            Case 22 To 38
                strSignal = "S 3"
            Case 39 To 53
                strSignal = "S 4"
            Case 54 To 62
                strSignal = "S 5"
            Case 63 To 81
                strSignal = "S 6"
            Case 82 To 95
                strSignal = "S 7"
            Case 96 To 112
                strSignal = "S 8"
            Case 113 To 130
                strSignal = "S 9"
            Case 131 To 153
                strSignal = "S 9+10"
            Case 154 To 173
                strSignal = "S 9+20"
            Case 174 To 188
                strSignal = "S 9+30"
            Case 189 To 203
                strSignal = "S 9+40"
            Case 204 To 226
                strSignal = "S 9+50"
            Case 227 To 255
                strSignal = "S 9+60"
            ' Only readings below 0 or above 255 reach here.
            Case Else
                strSignal = "S 0"
        End Select
        If LangButton1.Checked = True Then
            vox.Speak("Signal, " & strSignal, SpeechVoiceSpeakFlags.SVSFDefault)
        Else
            vox.Speak("Segnale, " & strSignal, SpeechVoiceSpeakFlags.SVSFDefault)
        End If

    End Sub

    Private Sub SayModeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SayModeButton.Click
        Dim strReadValue As String = AskRadio("MD0")
        If strReadValue Is Nothing Then Exit Sub
        Dim strMode As String = ""

        ' Only an exact match sets a mode, so any other reply leaves strMode empty and only "Mode,
        ' " is spoken.
        Select Case strReadValue
            Case "MD01"
                strMode = "L S B"
            Case "MD02"
                strMode = "U S B"
            Case "MD03"
                strMode = "C W"
            Case "MD04"
                strMode = "F M"
            Case "MD05"
                strMode = "A M"
            Case "MD06"
                strMode = "R T T Y  L S B"
            Case "MD07"
                strMode = "C W reverse"
            Case "MD08"
                strMode = "PACKET L S B"
            Case "MD09"
                strMode = "R T T Y  U S B"
            Case "MD0A"
                strMode = "PACKET F M"
            Case "MD0B"
                strMode = "F M narrow"
            Case "MD0C"
                strMode = "PACKET U S B"

        End Select
        If LangButton1.Checked = True Then
            vox.Speak("Mode, " & strMode, SpeechVoiceSpeakFlags.SVSFDefault)
        Else
            vox.Speak("Modo, " & strMode, SpeechVoiceSpeakFlags.SVSFDefault)
        End If

    End Sub

    Private Sub Quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Quit.Click
        ' Settings are saved first because End stops the program at once. DomainUpDown has no
        ' SelectedIndexChanged event, so under Mono its binding never stores the timer choice.
        My.Settings.TimerPreset = TimerConstant.SelectedIndex
        My.Settings.Save()
        End
    End Sub


    Private Sub RepeatButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepeatButton.CheckedChanged
        If RepeatButton.Checked = True Then
            ' The first timed reading comes one full interval after enabling.
            Timer.Enabled = True
            FreqCheckBox.Enabled = True
            ModeCheckBox.Enabled = True
            SignalCheckBox.Enabled = True
            If LangButton1.Checked Then
                vox.Speak("Starting timed reading", SpeechVoiceSpeakFlags.SVSFDefault)
            Else
                vox.Speak("Inizializzo lettura temporizzata", SpeechVoiceSpeakFlags.SVSFDefault)
            End If
        Else
            Timer.Enabled = False
            FreqCheckBox.Enabled = False
            ModeCheckBox.Enabled = False
            SignalCheckBox.Enabled = False
        End If
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' The tick is skipped while the previous round is still speaking, so timed readings never
        ' overlap on the port or the voice.
        If Not BackgroundVoice.IsBusy Then BackgroundVoice.RunWorkerAsync()
        Me.Refresh()
    End Sub

    Private Sub BackgroundVoice_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundVoice.DoWork
        ' These run on the worker thread in this order. Each one finishes speaking before the next
        ' command is sent.
        If FreqCheckBox.Checked Then SayFreqButton_Click(Nothing, Nothing)
        If ModeCheckBox.Checked Then SayModeButton_Click(Nothing, Nothing)
        If SignalCheckBox.Checked Then SaySignalButton_Click(Nothing, Nothing)
    End Sub

    Private Sub TimerConstant_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerConstant.SelectedItemChanged
        SetTimerInterval()
    End Sub

    Private Sub SetTimerInterval()
        ' Index 0 to 4 maps to 5, 10, 30, 60 and 90 s, the same order as the items. Any other
        ' index leaves the interval unchanged.
        Select Case TimerConstant.SelectedIndex
            Case 0
                Timer.Interval = 5000
            Case 1
                Timer.Interval = 10000
            Case 2
                Timer.Interval = 30000
            Case 3
                Timer.Interval = 60000
            Case 4
                Timer.Interval = 90000
        End Select
    End Sub

End Class
