' Stand-in for the transceiver, a device that can't be had here. Its front panel is the text file
' named on the command line, holding three numbers: the frequency in Hz, the mode code (1 to 9, A,
' B or C) and the meter reading (0 to 255), for example "14250000 2 120". The file is read again at
' each query, so the radio can be retuned while it is connected. Commands, each ending with ";",
' come on standard input and the replies, each ending with ";", go to standard output.
Module Radio

    Sub Main(ByVal args() As String)
        Dim command As New System.Text.StringBuilder
        Do
            Dim c As Integer = Console.In.Read()
            If c < 0 Then Exit Do
            If c <> AscW(";"c) Then
                command.Append(ChrW(c))
                Continue Do
            End If
            Dim reply As String = Answer(command.ToString, args(0))
            command.Clear()
            If reply <> "" Then
                Console.Out.Write(reply & ";")
                Console.Out.Flush()
            End If
        Loop
    End Sub

    ' The reply to one command, read off the front panel. "AI0" (auto-information off) and
    ' anything unknown get no reply.
    Function Answer(ByVal command As String, ByVal panelFile As String) As String
        Dim panel() As String = IO.File.ReadAllText(panelFile).Split(New Char() {" "c, ControlChars.Lf, ControlChars.Cr, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        Select Case command
            Case "ID"
                Return "ID0251"
            Case "FA"
                Return "FA" & CLng(panel(0)).ToString("000000000")
            Case "MD0"
                Return "MD0" & panel(1)
            Case "RM1"
                Return "RM1" & CInt(panel(2)).ToString("000")
        End Select
        Return ""
    End Function
End Module
