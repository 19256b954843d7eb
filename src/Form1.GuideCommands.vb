' Turns key presses and button clicks into guide and focuser commands sent over a serial port. It
' also keeps running millisecond counters of how far the mount has moved on each axis. Key
' releases either click the timed-move buttons or call the Prog*end routines, and everything goes
' through AP_Command, which builds, sends, logs and optionally records the command string.
' Starting a move saves the axis counter and turns on a progress timer that steps the counter
' while the mount moves. The stop routines shown here disable the matching progress timer and
' rewrite the shared counter, reading the same flip check boxes as AP_Command.
Imports System.IO.Ports
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles key releases. In timed mode a direction key clicks the matching button; otherwise
    ''' the release calls the matching end routine, which sends the stop and settles the counter.
    ''' </summary>
    Private Sub KeyControl_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyUp
        ' Each action has two keys: an arrow, page or function key, and a numeric keypad key.

        If Not IgnoreKey Then
            Select Case e.KeyCode
                ' With flip NS off, progSend subtracts the elapsed milliseconds from the
                ' north-south counter, so south travel counts negative.
                Case Keys.Down, Keys.NumPad2
                    ' CheckBoxSlewTime chooses timed moves, where the button's own handler does
                    ' the work, over untimed moves, which are stopped here.
                    If CheckBoxSlewTime.Checked Then
                        ButtonS.PerformClick()
                    Else
                        progSend()
                    End If
                Case Keys.Up, Keys.NumPad5
                    If CheckBoxSlewTime.Checked Then
                        ButtonN.PerformClick()
                    Else
                        ProgNend()
                    End If
                Case Keys.Right, Keys.NumPad3
                    If CheckBoxSlewTime.Checked Then
                        ButtonE.PerformClick()
                    Else
                        progEend()
                    End If
                Case Keys.Left, Keys.NumPad1
                    If CheckBoxSlewTime.Checked Then
                        ButtonW.PerformClick()
                    Else
                        progWend()
                    End If
                ' Focus keys follow the same pattern, gated by CheckBoxFocusTime. PageUp/PageDown
                ' and NumPad4/6 drive the first focuser, and F1/F2 and NumPad7/9 drive the second.
                Case Keys.PageUp, Keys.NumPad4
                    If CheckBoxFocusTime.Checked Then
                        ButtonIn.PerformClick()
                    Else
                        ProgIend()
                    End If
                Case Keys.PageDown, Keys.NumPad6
                    If CheckBoxFocusTime.Checked Then
                        ButtonOut.PerformClick()
                    Else
                        ProgOend()
                    End If
                Case Keys.F1, Keys.NumPad7
                    If CheckBoxFocusTime.Checked Then
                        ButtonIn2.PerformClick()
                    Else
                        ProgIend2()
                    End If
                Case Keys.F2, Keys.NumPad9
                    If CheckBoxFocusTime.Checked Then
                        ButtonOut2.PerformClick()
                    Else
                        ProgOend2()
                    End If
                ' These keys toggle the flip boxes. AP_Command reads them to swap the direction
                ' letters, and the end routines read them to swap the sign of the counter change.
                Case Keys.Delete, Keys.Divide
                    If CheckBoxFlipNS.Checked Then
                        CheckBoxFlipNS.Checked = False
                    Else
                        CheckBoxFlipNS.Checked = True
                    End If
                Case Keys.Multiply, Keys.Subtract
                    If CheckBoxFlipEW.Checked Then
                        CheckBoxFlipEW.Checked = False
                    Else
                        CheckBoxFlipEW.Checked = True
                    End If
                ' NumPad0 clears all four counters at once without sending anything to the mount.
                Case Keys.NumPad0
                    ZeroCounterNS()
                    ZeroCounterEW()
                    ZeroCounterFocus()
                    ZeroCounterFocus2()
                Case Keys.F1
                    If CheckBoxFocusTime.Checked Then
                        ButtonIn2.PerformClick()
                    Else
                        ProgIend2()
                    End If
                Case Keys.F2
                    If CheckBoxFocusTime.Checked Then
                        ButtonOut2.PerformClick()
                    Else
                        ProgOend2()
                    End If
                ' Letter shortcuts reuse the menu items' click handlers, so they behave exactly
                ' like the menu.
                Case Keys.C
                    ConnectToolStripMenuItem.PerformClick()
                Case Keys.S
                    Shrink.PerformClick()
                Case Keys.X
                    ExitToolStripMenuItem.PerformClick()
                ' Any other key acts as a stop, but only for timed modes: it presses the slew stop
                ' and both focuser stop buttons. In untimed mode it does nothing.
                Case Else
                    If CheckBoxSlewTime.Checked Then
                        ButtonSlewStop.PerformClick()
                    End If
                    If CheckBoxFocusTime.Checked Then
                        ButtonFocusStop.PerformClick()
                        ButtonFocusStop2.PerformClick()
                    End If
            End Select
            ' Cleared after every release handled in this branch, whatever the key was.
            KeyHeld = False
        Else
            If e.KeyCode = Keys.Menu Then
                IgnoreKey = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the protocol string for a named action, sends it, waits ReadDelay for a reply, and
    ''' then logs, records or echoes the exchange. A name outside the list leaves Cmd as "#", which
    ''' is still written to the port.
    ''' </summary>
    Public Sub AP_Command(ByVal command As String)
        Dim DisplayHold As String = ""

        ' If the port has closed, nothing is sent; the menu text and the log tell the user to
        ' exit.
        If Not SerialPort1.IsOpen Then
            ConnectToolStripMenuItem.Text = "Removed"
            TextBox1.SelectedText = "COM port removed, must exit." & vbNewLine
            Return
        End If
        Cmd = "#"
        Select Case command
            Case "North"
                ' When the flip box is checked, the north and south letters swap. Stops swap the
                ' same way, so StopN halts whatever North actually sent.
                If Not CheckBoxFlipNS.Checked Then
                    Cmd = ":Mn#"
                Else
                    Cmd = ":Ms#"
                End If
                ' The button colours mark the active direction: the opposite button goes back to
                ' ButtonDefColor and the moving one gets ButtonGuideColor.
                ButtonS.BackColor = ButtonDefColor
                ButtonN.BackColor = ButtonGuideColor
            Case "South"
                If Not CheckBoxFlipNS.Checked Then
                    Cmd = ":Ms#"
                Else
                    Cmd = ":Mn#"
                End If
                ButtonN.BackColor = ButtonDefColor
                ButtonS.BackColor = ButtonGuideColor
            Case "East"
                If Not CheckBoxFlipEW.Checked Then
                    Cmd = ":Me#"
                Else
                    Cmd = ":Mw#"
                End If
                ButtonW.BackColor = ButtonDefColor
                ButtonE.BackColor = ButtonGuideColor
            Case "West"
                If Not CheckBoxFlipEW.Checked Then
                    Cmd = ":Mw#"
                Else
                    Cmd = ":Me#"
                End If
                ButtonE.BackColor = ButtonDefColor
                ButtonW.BackColor = ButtonGuideColor
            Case "StopN"
                If Not CheckBoxFlipNS.Checked Then
                    Cmd = ":Qn#"
                Else
                    Cmd = ":Qs#"
                End If
                ButtonN.BackColor = ButtonDefColor
            Case "StopS"
                If Not CheckBoxFlipNS.Checked Then
                    Cmd = ":Qs#"
                Else
                    Cmd = ":Qn#"
                End If
                ButtonS.BackColor = ButtonDefColor
            Case "StopE"
                If Not CheckBoxFlipEW.Checked Then
                    Cmd = ":Qe#"
                Else
                    Cmd = ":Qw#"
                End If
                ButtonE.BackColor = ButtonDefColor
            Case "StopW"
                If Not CheckBoxFlipEW.Checked Then
                    Cmd = ":Qw#"
                Else
                    Cmd = ":Qe#"
                End If
                ButtonW.BackColor = ButtonDefColor
            Case "Stop"
                Cmd = ":Q#"
                ButtonN.BackColor = ButtonDefColor
                ButtonS.BackColor = ButtonDefColor
                ButtonE.BackColor = ButtonDefColor
                ButtonW.BackColor = ButtonDefColor
            Case "In"
                Cmd = ":F-#"
                ButtonOut.BackColor = ButtonDefColor
                ButtonIn.BackColor = ButtonGuideColor
            Case "InS"
                ' Step moves append the NumericUpDownFocus value padded to four digits, so 25
                ' becomes ":F-0025#". All four step variants read that one control and leave the
                ' button colours alone.
                Cmd = ":F-" & Format(NumericUpDownFocus.Value, "0000") & "#"
            Case "Out"
                Cmd = ":F+#"
                ButtonIn.BackColor = ButtonDefColor
                ButtonOut.BackColor = ButtonGuideColor
            Case "OutS"
                Cmd = ":F+" & Format(NumericUpDownFocus.Value, "0000") & "#"
            Case "StopF"
                Cmd = ":FQ#"
                ButtonIn.BackColor = ButtonDefColor
                ButtonOut.BackColor = ButtonDefColor
            Case "In2"
                Cmd = ":O-#"
                ButtonOut2.BackColor = ButtonDefColor
                ButtonIn2.BackColor = ButtonGuideColor
            Case "In2S"
                Cmd = ":O-" & Format(NumericUpDownFocus.Value, "0000") & "#"
            Case "Out2"
                Cmd = ":O+#"
                ButtonIn2.BackColor = ButtonDefColor
                ButtonOut2.BackColor = ButtonGuideColor
            Case "Out2S"
                Cmd = ":O+" & Format(NumericUpDownFocus.Value, "0000") & "#"
            Case "StopF2"
                Cmd = ":OQ#"
                ButtonIn2.BackColor = ButtonDefColor
                ButtonOut2.BackColor = ButtonDefColor
        End Select
        ' The write and the read run on the calling UI thread, so Thread.Sleep freezes the form
        ' for ReadDelay milliseconds while the controller answers.
        SerialPort1.Write(Cmd)
        Thread.Sleep(ReadDelay)
        ' ReadExisting returns only what has arrived by now. A slower reply stays in the buffer
        ' and is read after the next command.
        Rsp = SerialPort1.ReadExisting()

        ' DisplayHold adds the raw protocol string to log lines only when this menu option is
        ' ticked; otherwise it stays empty.
        If ShowCommandsSentToolStripMenuItem.Checked Then
            DisplayHold = Cmd & " "
        End If
        ' Gap is the time in milliseconds since the previous recorded command. DateTime ticks are
        ' 100 ns each, so dividing by 10000 gives milliseconds.
        If Recording Then 'record option
            Dim Gap As Integer
            ' A RecordBegin of zero marks the first command of a recording, which gets a gap of 0.
            ' Every later command resets RecordBegin, so gaps are measured between consecutive
            ' commands: commands at 5000 ms and 7300 ms give a gap of 2300.
            If RecordBegin = 0 Then
                RecordBegin = Int(System.DateTime.Now.Ticks / 10000)
                Gap = 0
            Else
                RecordEnd = Int(System.DateTime.Now.Ticks / 10000)
                Gap = RecordEnd - RecordBegin
                RecordBegin = Int(System.DateTime.Now.Ticks / 10000)
            End If
            TextBox1.SelectedText = "Recorded " & DisplayHold & command & " " & Gap & vbNewLine
            ' Both arrays grow by 1000 slots once RecordedIndex passes the last index. Growing
            ' them together keeps a command and its gap at the same index.
            If RecordedIndex > UBound(RecordedCmd) Then
                ReDim Preserve RecordedCmd(UBound(RecordedCmd) + 1000)
                ReDim Preserve RecordedTime(UBound(RecordedTime) + 1000)
            End If
            RecordedCmd(RecordedIndex) = command
            RecordedTime(RecordedIndex) = Gap
            RecordedIndex += 1
        Else
            ' During playback the command is sent but not echoed to the log.
            If Playback Then 'playback option - no extra text necessary
            Else
                TextBox1.SelectedText = "AGF --> " & DisplayHold & command & vbNewLine
            End If
        End If
        ' Any reply text is logged, in record, playback and normal mode alike.
        If Len(Rsp) > 0 Then
            TextBox1.SelectedText = "AGF <-- " & Rsp & vbNewLine
        End If
    End Sub

    ''' <summary>
    ''' Starts an untimed north move. The counter is saved in NSrealCount so ProgNend can work out
    ''' the final value from wall time rather than from the progress ticks.
    ''' </summary>
    Private Sub ProgNstart()
        AP_Command("North")
        TimeStart = Microsoft.VisualBasic.DateAndTime.Timer
        NSrealCount = NorthSouthCount
        ' A very large count keeps TimerProgN ticking until ProgNend disables it, because the tick
        ' handler stops itself only once ProgN reaches zero.
        ProgN = 1000000
        TimerProgN.Enabled = True
    End Sub

    ''' <summary>
    ''' Ends a north move. The counter becomes the saved value plus elapsed seconds times 1000,
    ''' overwriting whatever the progress ticks had added: Timer readings of 100.0 and 102.5 add
    ''' 2500. With flip NS checked the sign reverses, matching TimerProgN.
    ''' </summary>
    Private Sub ProgNend()
        AP_Command("StopN")
        TimeEnd = Microsoft.VisualBasic.DateAndTime.Timer
        If Not CheckBoxFlipNS.Checked Then
            NorthSouthCount = NSrealCount + (1000 * (TimeEnd - TimeStart))
        Else
            NorthSouthCount = NSrealCount - (1000 * (TimeEnd - TimeStart))
        End If
        TimerProgN.Enabled = False
        UpdateNScount()
    End Sub

    Private Sub ProgSstart()
        AP_Command("South")
        TimeStart = Microsoft.VisualBasic.DateAndTime.Timer
        NSrealCount = NorthSouthCount
        ProgS = 1000000
        TimerProgS.Enabled = True
    End Sub

    ''' <summary>
    ''' Mirrors ProgNend for south: elapsed milliseconds are subtracted unless flip NS is checked.
    ''' </summary>
    Private Sub progSend()
        AP_Command("StopS")
        TimeEnd = Microsoft.VisualBasic.DateAndTime.Timer
        If Not CheckBoxFlipNS.Checked Then
            NorthSouthCount = NSrealCount - (1000 * (TimeEnd - TimeStart))
        Else
            NorthSouthCount = NSrealCount + (1000 * (TimeEnd - TimeStart))
        End If
        TimerProgS.Enabled = False
        UpdateNScount()
    End Sub

    ''' <summary>
    ''' East start works like ProgNstart, using the east-west counter, EWrealCount and TimerProgE.
    ''' </summary>
    Private Sub ProgEstart()
        AP_Command("East")
        TimeStart = Microsoft.VisualBasic.DateAndTime.Timer
        EWrealCount = EastWestCount
        ProgE = 1000000
        TimerProgE.Enabled = True
    End Sub

    ''' <summary>
    ''' Ending an east move adds elapsed milliseconds to the east-west counter; flip EW turns that
    ''' into a subtraction.
    ''' </summary>
    Private Sub progEend()
        AP_Command("StopE")
        TimeEnd = Microsoft.VisualBasic.DateAndTime.Timer
        If Not CheckBoxFlipEW.Checked Then
            EastWestCount = EWrealCount + (1000 * (TimeEnd - TimeStart))
        Else
            EastWestCount = EWrealCount - (1000 * (TimeEnd - TimeStart))
        End If
        TimerProgE.Enabled = False
        UpdateEWcount()
    End Sub

    ''' <summary>
    ''' West start saves the same EWrealCount that east uses, so only one east-west move can be
    ''' measured at a time.
    ''' </summary>
    Private Sub ProgWstart()
        AP_Command("West")
        TimeStart = Microsoft.VisualBasic.DateAndTime.Timer
        EWrealCount = EastWestCount
        ProgW = 1000000
        TimerProgW.Enabled = True
    End Sub

    ''' <summary>
    ''' Ending a west move subtracts elapsed milliseconds unless flip EW is checked, the reverse of
    ''' progEend.
    ''' </summary>
    Private Sub progWend()
        AP_Command("StopW")
        TimeEnd = Microsoft.VisualBasic.DateAndTime.Timer
        If Not CheckBoxFlipEW.Checked Then
            EastWestCount = EWrealCount - (1000 * (TimeEnd - TimeStart))
        Else
            EastWestCount = EWrealCount + (1000 * (TimeEnd - TimeStart))
        End If
        TimerProgW.Enabled = False
        UpdateEWcount()
    End Sub

    ''' <summary>
    ''' Writes the bare number, so the box shows "0" without the N/S letter that UpdateNScount adds.
    ''' </summary>
    Private Sub ZeroCounterNS()
        NorthSouthCount = 0
        TextBoxNScount.Text = NorthSouthCount
    End Sub

    Private Sub ZeroCounterEW()
        EastWestCount = 0
        TextBoxEWcount.Text = EastWestCount
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Clears only the two slew counters; the focus counters are left as they are.
    ''' </summary>
    Private Sub ButtonClearSlew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearSlew.Click
        ZeroCounterNS()
        ZeroCounterEW()
    End Sub

    ''' <summary>
    ''' Toggles the check mark by hand and copies it to TopMost, so the window stays above others
    ''' while the item is checked.
    ''' </summary>
    Private Sub AlwaysOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlwaysOnTopToolStripMenuItem.Click
        If Not AlwaysOnTopToolStripMenuItem.Checked Then
            AlwaysOnTopToolStripMenuItem.Checked = True
        Else
            AlwaysOnTopToolStripMenuItem.Checked = False
        End If
        Me.TopMost = AlwaysOnTopToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Runs when a timed north move's time is up. It disables its own timer and the progress timer
    ''' before sending StopN, then sets the counter back to NSrealCount, discarding the tick-based
    ''' estimate.
    ''' </summary>
    Private Sub TimerN_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerN.Tick
        TimerN.Enabled = False
        TimerProgN.Enabled = False
        AP_Command("StopN")
        NorthSouthCount = NSrealCount
        UpdateNScount()
        If Ding Then
            ' WaitToComplete blocks the UI thread until the sound has finished.
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' Ends a timed south move the same way as TimerN_Tick, restoring the counter from NSrealCount.
    ''' </summary>
    Private Sub TimerS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerS.Tick
        TimerS.Enabled = False
        TimerProgS.Enabled = False
        AP_Command("StopS")
        NorthSouthCount = NSrealCount
        UpdateNScount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' Ends a timed east move; the east-west counter is restored from EWrealCount.
    ''' </summary>
    Private Sub TimerE_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerE.Tick
        TimerE.Enabled = False
        TimerProgE.Enabled = False
        AP_Command("StopE")
        EastWestCount = EWrealCount
        UpdateEWcount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' Ends a timed west move the same way as TimerE_Tick.
    ''' </summary>
    Private Sub TimerW_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerW.Tick
        TimerW.Enabled = False
        TimerProgW.Enabled = False
        AP_Command("StopW")
        EastWestCount = EWrealCount
        UpdateEWcount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' Adds a compass letter chosen by sign: -1500 shows as "-1500 S", while 0 and positive values
    ''' show N. The minus sign is kept.
    ''' </summary>
    Private Sub UpdateNScount()
        If NorthSouthCount < 0 Then
            TextBoxNScount.Text = NorthSouthCount & " S"
        Else
            TextBoxNScount.Text = NorthSouthCount & " N"
        End If
    End Sub

    ''' <summary>
    ''' Same formatting for east-west: negative values get W, and zero or positive values get E.
    ''' </summary>
    Private Sub UpdateEWcount()
        If EastWestCount < 0 Then
            TextBoxEWcount.Text = EastWestCount & " W"
        Else
            TextBoxEWcount.Text = EastWestCount & " E"
        End If
    End Sub

    ''' <summary>
    ''' Drives both axes back to zero counts at the same time. The sign of each counter, together
    ''' with its flip box, picks the direction, and the absolute count in milliseconds becomes the
    ''' homing timer's interval. A zero counter starts nothing on that axis, which also keeps a zero
    ''' interval out of the timer.
    ''' </summary>
    Private Sub ButtonHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHome.Click
        If Not CheckBoxFlipNS.Checked Then
            If NorthSouthCount > 0 Then
                ' With flip off, a positive count means net north travel, so the return move is
                ' south for the same time: 2500 sets TimerHomeS to 2500 ms.
                TimerHomeS.Interval = NorthSouthCount
                AP_Command("South")
                TimerHomeS.Enabled = True
                ' ProgS is set so the progress display runs for about the homing time: with a 100
                ' ms progress interval, 2500 / 100 - 1 gives 24.
                ProgS = (TimerHomeS.Interval / TimerProgS.Interval) - 1
                TimerProgS.Enabled = True
            End If
            If NorthSouthCount < 0 Then
                TimerHomeN.Interval = NorthSouthCount * -1
                AP_Command("North")
                TimerHomeN.Enabled = True
                ProgN = (TimerHomeN.Interval / TimerProgN.Interval) - 1
                TimerProgN.Enabled = True
            End If
        Else
            If NorthSouthCount > 0 Then
                TimerHomeN.Interval = NorthSouthCount
                AP_Command("North")
                TimerHomeN.Enabled = True
                ProgN = (TimerHomeN.Interval / TimerProgN.Interval) - 1
                TimerProgN.Enabled = True
            End If
            If NorthSouthCount < 0 Then
                TimerHomeS.Interval = NorthSouthCount * -1
                AP_Command("South")
                TimerHomeS.Enabled = True
                ProgS = (TimerHomeS.Interval / TimerProgS.Interval) - 1
                TimerProgS.Enabled = True
            End If
        End If
        ' East-west uses the same logic: a positive count means net east travel, so the return
        ' move is west unless flip EW is checked.
        If Not CheckBoxFlipEW.Checked Then
            If EastWestCount > 0 Then
                TimerHomeW.Interval = EastWestCount
                AP_Command("West")
                TimerHomeW.Enabled = True
                ProgW = (TimerHomeW.Interval / TimerProgW.Interval) - 1
                TimerProgW.Enabled = True
            End If
            If EastWestCount < 0 Then
                TimerHomeE.Interval = EastWestCount * -1
                AP_Command("East")
                TimerHomeE.Enabled = True
                ProgE = (TimerHomeE.Interval / TimerProgE.Interval) - 1
                TimerProgE.Enabled = True
            End If
        Else
            If EastWestCount > 0 Then
                TimerHomeE.Interval = EastWestCount
                AP_Command("East")
                TimerHomeE.Enabled = True
                ProgE = (TimerHomeE.Interval / TimerProgE.Interval) - 1
                TimerProgE.Enabled = True
            End If
            If EastWestCount < 0 Then
                TimerHomeW.Interval = EastWestCount * -1
                AP_Command("West")
                TimerHomeW.Enabled = True
                ProgW = (TimerHomeW.Interval / TimerProgW.Interval) - 1
                TimerProgW.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends a homing move. Unlike TimerN_Tick, it sets the counter to exactly 0, dropping any
    ''' difference between the homing timer and the progress ticks.
    ''' </summary>
    Private Sub TimerHomeN_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHomeN.Tick
        TimerHomeN.Enabled = False
        TimerProgN.Enabled = False
        AP_Command("StopN")
        NorthSouthCount = 0
        UpdateNScount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' South homing end; like TimerHomeN_Tick, it forces the north-south counter to 0.
    ''' </summary>
    Private Sub TimerHomeS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHomeS.Tick
        TimerHomeS.Enabled = False
        TimerProgS.Enabled = False
        AP_Command("StopS")
        NorthSouthCount = 0
        UpdateNScount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' East homing end; it forces the east-west counter to 0.
    ''' </summary>
    Private Sub TimerHomeE_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHomeE.Tick
        TimerHomeE.Enabled = False
        TimerProgE.Enabled = False
        AP_Command("StopE")
        EastWestCount = 0
        UpdateEWcount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' West homing end; it forces the east-west counter to 0.
    ''' </summary>
    Private Sub TimerHomeW_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHomeW.Tick
        TimerHomeW.Enabled = False
        TimerProgW.Enabled = False
        AP_Command("StopW")
        EastWestCount = 0
        UpdateEWcount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' Steps the north-south counter by the progress interval on each tick of a north move: added
    ''' when flip is off, subtracted when it is on. On the tick where ProgN has reached zero, it
    ''' disables itself, takes SlewTime back off the counter and still applies that tick's step.
    ''' ProgN drops by one per tick, so a homing move that starts with ProgN at 24 ends its progress
    ''' display on the 25th tick.
    ''' </summary>
    Private Sub TimerProgN_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgN.Tick
        If ProgN <= 0 Then
            TimerProgN.Enabled = False
            If Not CheckBoxFlipNS.Checked Then
                NorthSouthCount -= SlewTime
            Else
                NorthSouthCount += SlewTime
            End If
        End If
        If Not CheckBoxFlipNS.Checked Then
            NorthSouthCount += TimerProgN.Interval
        Else
            NorthSouthCount -= TimerProgN.Interval
        End If
        UpdateNScount()
        ProgN -= 1
    End Sub

    ''' <summary>
    ''' South counterpart: it steps the counter the other way and adds SlewTime back on the final
    ''' tick.
    ''' </summary>
    Private Sub TimerProgS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgS.Tick
        If ProgS <= 0 Then
            TimerProgS.Enabled = False
            If Not CheckBoxFlipNS.Checked Then
                NorthSouthCount += SlewTime
            Else
                NorthSouthCount -= SlewTime
            End If
        End If
        If Not CheckBoxFlipNS.Checked Then
            NorthSouthCount -= TimerProgN.Interval
        Else
            NorthSouthCount += TimerProgN.Interval
        End If
        UpdateNScount()
        ProgS -= 1
    End Sub

    ''' <summary>
    ''' East progress: it adds each step to the east-west counter, or subtracts it when flip EW is
    ''' checked, and takes SlewTime off on the final tick.
    ''' </summary>
    Private Sub TimerProgE_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgE.Tick
        If ProgE <= 0 Then
            TimerProgE.Enabled = False
            If Not CheckBoxFlipEW.Checked Then
                EastWestCount -= SlewTime
            Else
                EastWestCount += SlewTime
            End If
        End If
        If Not CheckBoxFlipEW.Checked Then
            EastWestCount += TimerProgW.Interval
        Else
            EastWestCount -= TimerProgW.Interval
        End If
        UpdateEWcount()
        ProgE -= 1
    End Sub

    ''' <summary>
    ''' West progress: it subtracts each step, or adds it when flipped, and adds SlewTime back on
    ''' the final tick.
    ''' </summary>
    Private Sub TimerProgW_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgW.Tick
        If ProgW <= 0 Then
            TimerProgW.Enabled = False
            If Not CheckBoxFlipEW.Checked Then
                EastWestCount += SlewTime
            Else
                EastWestCount -= SlewTime
            End If
        End If
        If Not CheckBoxFlipEW.Checked Then
            EastWestCount -= TimerProgW.Interval
        Else
            EastWestCount += TimerProgW.Interval
        End If
        UpdateEWcount()
        ProgW -= 1
    End Sub

    ''' <summary>
    ''' Ends a timed focus-in move on the first focuser. It stops both timers, sends StopF and
    ''' restores InOutCount from IOrealCount.
    ''' </summary>
    Private Sub TimerI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerI.Tick
        TimerI.Enabled = False
        TimerProgI.Enabled = False
        AP_Command("StopF")
        InOutCount = IOrealCount
        UpdateFocuscount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' Focus-out ends with the same StopF command as focus-in, so one stop string covers both
    ''' directions of the first focuser.
    ''' </summary>
    Private Sub TimerO_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerO.Tick
        TimerO.Enabled = False
        TimerProgO.Enabled = False
        AP_Command("StopF")
        InOutCount = IOrealCount
        UpdateFocuscount()
        If Ding Then
            My.Computer.Audio.Play(My.Resources.ding,
                   AudioPlayMode.WaitToComplete)
        End If
    End Sub

    ''' <summary>
    ''' Focus-in progress: each tick lowers InOutCount by the interval. On the tick where ProgI has
    ''' reached zero, it disables itself and adds FocusTime, still applying that tick's step.
    ''' </summary>
    Private Sub TimerProgI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgI.Tick
        If ProgI <= 0 Then
            TimerProgI.Enabled = False
            InOutCount += FocusTime
        End If
        InOutCount -= TimerProgI.Interval
        UpdateFocuscount()
        ProgI -= 1
    End Sub

End Class
