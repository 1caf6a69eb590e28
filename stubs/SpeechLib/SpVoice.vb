' Stand-in for Windows' SAPI COM library (SpeechLib), which can't be had here. It holds only what
' Form1 calls, and speaks through Debian's espeak-ng. Each Speak also writes its text, one line, to
' standard output, so that a run without a sound card shows what was said.
Imports System.Diagnostics
Imports System.Text

Public Enum SpeechVoiceSpeakFlags
    SVSFDefault = 0
    SVSFPurgeBeforeSpeak = 2
End Enum

' One voice of espeak-ng: its name is the description, its language is what espeak-ng speaks with.
Public Class ISpeechObjectToken
    Friend Name As String
    Friend Language As String

    Public Function GetDescription() As String
        Return Name
    End Function
End Class

Public Class SpVoice
    Public Voice As ISpeechObjectToken
    ' SAPI's rate, -10 to 10.
    Public Rate As Integer
    Private speaking As Process

    ' The voices that "espeak-ng --voices" lists, in its order.
    Public Function GetVoices() As List(Of ISpeechObjectToken)
        Dim voices As New List(Of ISpeechObjectToken)
        Dim lines() As String = Run("--voices", "").StandardOutput.ReadToEnd.Split(ControlChars.Lf)
        For i As Integer = 1 To lines.Length - 1
            Dim fields() As String = lines(i).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length >= 4 Then voices.Add(New ISpeechObjectToken With {.Language = fields(1), .Name = fields(3)})
        Next i
        Return voices
    End Function

    ' Speaks the text and returns when espeak-ng has finished. Rate 0 is espeak-ng's 175 words a
    ' minute, +10 three times as fast and -10 a third as fast.
    Public Sub Speak(ByVal text As String, ByVal flags As SpeechVoiceSpeakFlags)
        If (flags And SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak) <> 0 Then
            Dim running As Process = speaking
            If running IsNot Nothing AndAlso Not running.HasExited Then running.Kill()
        End If
        Console.WriteLine(text)
        Dim args As String = "-s " & CInt(175 * 3 ^ (Rate / 10))
        If Voice IsNot Nothing Then args &= " -v " & Voice.Language
        Dim espeak As Process = Run(args, text)
        speaking = espeak
        espeak.WaitForExit()
    End Sub

    ' Starts espeak-ng with the text on its standard input, in UTF-8.
    Private Function Run(ByVal args As String, ByVal text As String) As Process
        Dim info As New ProcessStartInfo("espeak-ng", args)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Dim espeak As Process = Process.Start(info)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(text)
        espeak.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
        espeak.StandardInput.Close()
        Return espeak
    End Function
End Class
