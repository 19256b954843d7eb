Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Stand-in for the AGF autoguider-and-focuser controller, the device on the program's COM port.
''' It reads the commands framed ":...#" from standard input (the serial line), keeps the state
''' they set for the four guide lines and the two focus motors, and answers each at once with
''' one line telling the resulting state. With debug on, every command received is also written
''' to standard error, the controller's debug terminal.
''' </summary>
Module AgfController
    Private ReadOnly LineNames As New Dictionary(Of Char, String) From {
        {"n"c, "North"}, {"s"c, "South"}, {"e"c, "East"}, {"w"c, "West"}}
    Private ReadOnly LineOn As New Dictionary(Of Char, Boolean) From {
        {"n"c, False}, {"s"c, False}, {"e"c, False}, {"w"c, False}}
    ' Focus motor 1 answers to F, motor 2 to O; each is "stopped", "runs in", "runs out" or runs
    ' for a step count.
    Private ReadOnly MotorState As New Dictionary(Of Char, String) From {
        {"F"c, "stopped"}, {"O"c, "stopped"}}
    Private DebugOn As Boolean = False
    Private ReadOnly Output As New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True, .NewLine = vbCrLf}

    Sub Main()
        Dim input As Stream = Console.OpenStandardInput()
        Dim command As New StringBuilder()
        Output.WriteLine("AGF controller stand-in ready")
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Exit Do
            ' A command starts at ":" and ends at "#"; whatever else ends at "#" is answered too.
            If b = AscW(":"c) Then command.Clear()
            command.Append(ChrW(b))
            If b = AscW("#"c) Then
                Output.WriteLine(Answer(command.ToString()))
                command.Clear()
            End If
        Loop
    End Sub

    ''' <summary>Carries out one command and returns the state it leaves.</summary>
    Function Answer(command As String) As String
        If DebugOn Then Console.Error.WriteLine(command)
        If Not command.StartsWith(":") Then Return "Unknown command " & command
        Dim body As String = command.Substring(1, command.Length - 2)
        Dim focus As Match = Regex.Match(body, "^([FO])(Q|[-+](\d{4})?)$")
        If body.Length = 2 AndAlso (body(0) = "M"c OrElse body(0) = "Q"c) AndAlso LineOn.ContainsKey(body(1)) Then
            LineOn(body(1)) = body(0) = "M"c
            Return LineNames(body(1)) & If(LineOn(body(1)), " on", " off")
        ElseIf focus.Success Then
            Dim motor As Char = focus.Groups(1).Value(0)
            If focus.Groups(2).Value = "Q" Then
                MotorState(motor) = "stopped"
            Else
                MotorState(motor) = If(focus.Groups(2).Value(0) = "-"c, "runs in", "runs out") &
                    If(focus.Groups(3).Success, " for " & CInt(focus.Groups(3).Value) & " steps", "")
            End If
            Return "Focus " & If(motor = "F"c, "1 ", "2 ") & MotorState(motor)
        End If
        Select Case body
            Case "Q"
                AllLinesOff()
                Return "Guide lines all off"
            Case "V"
                Return "AGF controller stand-in version 1.0"
            Case "I"
                AllLinesOff()
                MotorState("F"c) = "stopped"
                MotorState("O"c) = "stopped"
                Return "Initialized: guide lines off, focus 1 and 2 stopped"
            Case "D1", "D0"
                DebugOn = body = "D1"
                Return "Debug " & If(DebugOn, "on", "off")
        End Select
        Return "Unknown command " & command
    End Function

    Private Sub AllLinesOff()
        For Each key In LineNames.Keys
            LineOn(key) = False
        Next
    End Sub
End Module
