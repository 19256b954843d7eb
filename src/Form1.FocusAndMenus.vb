' Drives two focus motors plus the menu, recording and layout actions of the main form. For each
' focuser it keeps a signed count of motor run time in milliseconds, negative for net In and
' positive for net Out. With CheckBoxFocusTime ticked, a click starts a timed move, arming a stop
' timer for the chosen milliseconds and a progress timer that ramps the displayed count. With the
' box unticked, pressing and releasing a button times the move from the clock instead. Homing runs
' the motor against the count for its magnitude and then zeroes it. Focus moves and stops are
' passed as command strings to AP_Command, while SendCmdResp writes raw commands to SerialPort1
' and logs the reply in TextBox1.
Imports System.IO.Ports
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ramps the displayed count during an Out move: each tick adds the timer's interval, and ProgO
    ''' counts the ticks left. With a FocusTime of 5000 and an interval of 100, ProgO starts at 49.
    ''' Ticks at 49 down to 1 add 4900, and the tick that finds ProgO at 0 disables the timer,
    ''' subtracts 5000 and adds 100, leaving the count where it began. The hold-to-move path sets
    ''' ProgO to 1000000, so the branch is reached there only after a million ticks.
    ''' </summary>
    Private Sub TimerProgO_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerProgO.Tick
        If ProgO <= 0 Then
            TimerProgO.Enabled = False
            InOutCount -= FocusTime
        End If
        InOutCount += TimerProgO.Interval
        UpdateFocuscount()
        ProgO -= 1
    End Sub

    ''' <summary>
    ''' Ends an In homing move. The stop and progress timers are both disabled before StopF so
    ''' neither fires again, and the count is set to 0 because the motor has run back over the whole
    ''' recorded offset.
    ''' </summary>
    Private Sub TimerHomeI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerHomeI.Tick
        TimerHomeI.Enabled = False
        TimerProgI.Enabled = False
        AP_Command("StopF")
        InOutCount = 0
        UpdateFocuscount()
        ' With Ding set, the sound plays with WaitToComplete, so the UI thread is held until it
        ' finishes.
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    ''' <summary>
    ''' Mirror of TimerHomeI_Tick for an Out homing move, also ending with the count at 0.
    ''' </summary>
    Private Sub TimerHomeO_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerHomeO.Tick
        TimerHomeO.Enabled = False
        TimerProgO.Enabled = False
        AP_Command("StopF")
        InOutCount = 0
        UpdateFocuscount()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    ''' <summary>
    ''' Resets the first focuser's count; the box shows the bare number, without the In/Out suffix
    ''' that UpdateFocuscount adds.
    ''' </summary>
    Private Sub ZeroCounterFocus()
        InOutCount = 0
        TextBoxIOcount.Text = InOutCount
    End Sub

    ''' <summary>
    ''' Shows the count with its direction: negative means net In, while zero or positive is
    ''' labelled Out, so -1500 reads "-1500 In" and 0 reads "0 Out".
    ''' </summary>
    Private Sub UpdateFocuscount()
        If InOutCount < 0 Then
            TextBoxIOcount.Text = InOutCount & " In"
        Else
            TextBoxIOcount.Text = InOutCount & " Out"
        End If
    End Sub

    Private Sub ButtonClearFocus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClearFocus.Click
        ZeroCounterFocus()
    End Sub

    ''' <summary>
    ''' Timed In move, acting only when CheckBoxFocusTime is ticked. With it unticked, the
    ''' MouseDown/MouseUp handlers below do the work, since a click raises both kinds of event.
    ''' </summary>
    Private Sub ButtonIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonIn.Click
        If CheckBoxFocusTime.Checked Then 'If focus time selected
            ' An Out timed move still running is stopped first, and its timers are disabled
            ' further down so their ticks cannot overwrite the count for this move.
            If TimerO.Enabled Then
                AP_Command("StopF")
            End If
            FocusTime = NumericUpDownFocus.Value
            ' IOrealCount is the count expected once the move ends; from 2000 with FocusTime 5000
            ' it is -3000.
            IOrealCount = InOutCount - FocusTime
            ' Moves under 10000 ms use the slow command and longer ones the fast command; the same
            ' threshold applies to Out and to the second focuser.
            If FocusTime < 10000 Then 'it is possible for a AP_Callback to stop the focus motor
                AP_Command("InS") 'low speed focus
            Else
                AP_Command("In") 'high speed focus
            End If
            ' The stop timer's interval is the move length itself, so it fires once FocusTime
            ' milliseconds have passed.
            TimerI.Interval = FocusTime
            TimerI.Enabled = True
            TimerO.Enabled = False
            TimerProgO.Enabled = False
            ' ProgI is the number of progress ticks before the ramp ends; with FocusTime 5000 and
            ' a progress interval of 100 it is 49.
            ProgI = FocusTime / TimerProgI.Interval - 1
            TimerProgI.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Out counterpart of ButtonIn_Click: the target count grows by FocusTime, and the In timers
    ''' are the ones cancelled.
    ''' </summary>
    Private Sub ButtonOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOut.Click
        If CheckBoxFocusTime.Checked Then
            If TimerI.Enabled Then
                AP_Command("StopF")
            End If
            FocusTime = NumericUpDownFocus.Value
            ' From -3000 with FocusTime 5000, the target is 2000.
            IOrealCount = InOutCount + FocusTime
            If FocusTime < 10000 Then
                AP_Command("OutS") 'Low speed
            Else
                AP_Command("Out") 'high speed
            End If
            TimerO.Interval = FocusTime
            TimerO.Enabled = True
            TimerI.Enabled = False
            TimerProgI.Enabled = False
            ProgO = FocusTime / TimerProgO.Interval - 1
            TimerProgO.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Homes the focuser by running it against its count for as many milliseconds as the count's
    ''' magnitude. A count of exactly 0 matches neither branch, so nothing is sent.
    ''' </summary>
    Private Sub ButtonHomeF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHomeF.Click
        If InOutCount > 0 Then
            ' A positive count means net Out, so the motor runs In for that long; 2500 gives a
            ' 2500 ms In move.
            TimerHomeI.Interval = InOutCount
            AP_Command("In")
            TimerHomeI.Enabled = True
            ' Progress ticks are sized to the homing time here rather than to FocusTime.
            ProgI = TimerHomeI.Interval / TimerProgI.Interval - 1
            TimerProgI.Enabled = True
        End If
        If InOutCount < 0 Then
            ' The count is negative here, so it is negated to give a positive interval; -3000
            ' gives a 3000 ms Out move.
            TimerHomeO.Interval = InOutCount * -1
            AP_Command("Out")
            TimerHomeO.Enabled = True
            ProgO = TimerHomeO.Interval / TimerProgO.Interval - 1
            TimerProgO.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Disables every focuser-1 timer before sending StopF, so no tick stops the motor again or
    ''' rewrites the count afterwards. The count keeps whatever value the progress ticks last wrote.
    ''' </summary>
    Private Sub ButtonFocusStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFocusStop.Click
        TimerI.Enabled = False
        TimerO.Enabled = False
        TimerHomeI.Enabled = False
        TimerHomeO.Enabled = False
        TimerProgI.Enabled = False
        TimerProgO.Enabled = False
        AP_Command("StopF")
    End Sub

    ''' <summary>
    ''' Hold-to-move mode: with CheckBoxFocusTime unticked, pressing starts the motor and releasing
    ''' stops it, setting the count from the time held.
    ''' </summary>
    Private Sub ButtonIn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonIn.MouseDown
        If CheckBoxFocusTime.Checked = False Then
            ProgIstart()
        End If
    End Sub

    Private Sub ButtonIn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonIn.MouseUp
        If CheckBoxFocusTime.Checked = False Then
            ProgIend()
        End If
    End Sub

    Private Sub ButtonOut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonOut.MouseDown
        If CheckBoxFocusTime.Checked = False Then
            ProgOstart()
        End If
    End Sub

    Private Sub ButtonOut_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonOut.MouseUp
        If CheckBoxFocusTime.Checked = False Then
            ProgOend()
        End If
    End Sub

    ''' <summary>
    ''' Starts an untimed In move and records when it began; Timer gives seconds since midnight as a
    ''' Double.
    ''' </summary>
    Private Sub ProgIstart()
        AP_Command("In")
        TimeStartF = Microsoft.VisualBasic.DateAndTime.Timer
        ' The starting count is kept in IOrealCount so ProgIend computes the final count from it
        ' rather than from the ramped display value, which keeps ramping because ProgI is set
        ' huge.
        IOrealCount = InOutCount
        ProgI = 1000000 'make this really big
        TimerProgI.Enabled = True
    End Sub

    Private Sub ProgIend()
        AP_Command("StopF")
        TimeEndF = Microsoft.VisualBasic.DateAndTime.Timer
        ' Elapsed seconds times 1000 gives milliseconds, which are subtracted because In lowers
        ' the count; holding 2.5 s from 1000 ends at -1500.
        InOutCount = IOrealCount - 1000 * (TimeEndF - TimeStartF)
        TimerProgI.Enabled = False
        UpdateFocuscount()
    End Sub

    ''' <summary>
    ''' Out counterpart of ProgIstart, reusing the same TimeStartF and IOrealCount fields.
    ''' </summary>
    Private Sub ProgOstart()
        AP_Command("Out")
        TimeStartF = Microsoft.VisualBasic.DateAndTime.Timer
        IOrealCount = InOutCount
        ProgO = 1000000
        TimerProgO.Enabled = True
    End Sub

    Private Sub ProgOend()
        AP_Command("StopF")
        TimeEndF = Microsoft.VisualBasic.DateAndTime.Timer
        ' Held 1.2 s from -1500, the count becomes -300.
        InOutCount = IOrealCount + 1000 * (TimeEndF - TimeStartF)
        TimerProgO.Enabled = False
        UpdateFocuscount()
    End Sub

    ''' <summary>
    ''' Ends a timed In move of the second focuser. The count jumps to the target stored in
    ''' IOrealCount2 when the move started, replacing whatever value the progress ramp reached.
    ''' </summary>
    Private Sub TimerI2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerI2.Tick
        TimerI2.Enabled = False
        TimerProgI2.Enabled = False
        AP_Command("StopF2")
        InOutCount2 = IOrealCount2
        UpdateFocuscount2()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerO2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerO2.Tick
        TimerO2.Enabled = False
        TimerProgO2.Enabled = False
        AP_Command("StopF2")
        InOutCount2 = IOrealCount2
        UpdateFocuscount2()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    ''' <summary>
    ''' Second focuser's In ramp: each tick subtracts the interval. When ProgI2 reaches 0, the timer
    ''' stops and FocusTime2 is added back before the final subtraction, mirroring TimerProgO_Tick
    ''' with the signs reversed.
    ''' </summary>
    Private Sub TimerProgI2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerProgI2.Tick
        If ProgI2 <= 0 Then
            TimerProgI2.Enabled = False
            InOutCount2 += FocusTime2
        End If
        InOutCount2 -= TimerProgI2.Interval
        UpdateFocuscount2()
        ProgI2 -= 1
    End Sub

    Private Sub TimerProgO2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerProgO2.Tick
        If ProgO2 <= 0 Then
            TimerProgO2.Enabled = False
            InOutCount2 -= FocusTime2
        End If
        InOutCount2 += TimerProgO2.Interval
        UpdateFocuscount2()
        ProgO2 -= 1
    End Sub

    ''' <summary>
    ''' Homing of the second focuser finishes like the first focuser's, using the StopF2 command and
    ''' InOutCount2.
    ''' </summary>
    Private Sub TimerHomeI2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerHomeI2.Tick
        TimerHomeI2.Enabled = False
        TimerProgI2.Enabled = False
        AP_Command("StopF2")
        InOutCount2 = 0
        UpdateFocuscount2()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub TimerHomeO2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerHomeO2.Tick
        TimerHomeO2.Enabled = False
        TimerProgO2.Enabled = False
        AP_Command("StopF2")
        InOutCount2 = 0
        UpdateFocuscount2()
        If Ding Then My.Computer.Audio.Play(My.Resources.ding, AudioPlayMode.WaitToComplete)
    End Sub

    Private Sub ZeroCounterFocus2()
        InOutCount2 = 0
        TextBoxIOcount2.Text = InOutCount2
    End Sub

    Private Sub UpdateFocuscount2()
        If InOutCount2 < 0 Then
            TextBoxIOcount2.Text = InOutCount2 & " In"
        Else
            TextBoxIOcount2.Text = InOutCount2 & " Out"
        End If
    End Sub

    Private Sub ButtonClearFocus2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClearFocus2.Click
        ZeroCounterFocus2()
    End Sub

    ''' <summary>
    ''' Second focuser's timed In move. It reads the same CheckBoxFocusTime and NumericUpDownFocus
    ''' as the first focuser, so both share one move-length setting.
    ''' </summary>
    Private Sub ButtonIn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonIn2.Click
        If CheckBoxFocusTime.Checked Then 'If focus time selected
            If TimerO2.Enabled Then
                AP_Command("StopF2")
            End If
            FocusTime2 = NumericUpDownFocus.Value
            IOrealCount2 = InOutCount2 - FocusTime2
            If FocusTime2 < 10000 Then
                AP_Command("In2S")
            Else
                AP_Command("In2")
            End If
            TimerI2.Interval = FocusTime2
            TimerI2.Enabled = True
            TimerO2.Enabled = False
            TimerProgO2.Enabled = False
            ProgI2 = FocusTime2 / TimerProgI2.Interval - 1
            TimerProgI2.Enabled = True
        End If
    End Sub

    Private Sub ButtonOut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOut2.Click
        If CheckBoxFocusTime.Checked Then
            If TimerI2.Enabled Then
                AP_Command("StopF2")
            End If
            FocusTime2 = NumericUpDownFocus.Value
            IOrealCount2 = InOutCount2 + FocusTime2
            If FocusTime2 < 10000 Then
                AP_Command("Out2S")
            Else
                AP_Command("Out2")
            End If
            TimerO2.Interval = FocusTime2
            TimerO2.Enabled = True
            TimerI2.Enabled = False
            TimerProgI2.Enabled = False
            ProgO2 = FocusTime2 / TimerProgO2.Interval - 1
            TimerProgO2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Homes the second focuser with the same sign rules as ButtonHomeF, using the In2 and Out2
    ''' fast commands whatever the distance.
    ''' </summary>
    Private Sub ButtonHomeF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHomeF2.Click
        If InOutCount2 > 0 Then
            TimerHomeI2.Interval = InOutCount2
            AP_Command("In2")
            TimerHomeI2.Enabled = True
            ProgI2 = TimerHomeI2.Interval / TimerProgI2.Interval - 1 'number of times timerprogI2 will go off before TimerHomeI2 goes off
            TimerProgI2.Enabled = True
        End If
        If InOutCount2 < 0 Then
            TimerHomeO2.Interval = InOutCount2 * -1
            AP_Command("Out2")
            TimerHomeO2.Enabled = True
            ProgO2 = TimerHomeO2.Interval / TimerProgO2.Interval - 1
            TimerProgO2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Stops the second focuser the same way ButtonFocusStop stops the first.
    ''' </summary>
    Private Sub ButtonFocusStop2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFocusStop2.Click
        TimerI2.Enabled = False
        TimerO2.Enabled = False
        TimerHomeI2.Enabled = False
        TimerHomeO2.Enabled = False
        TimerProgI2.Enabled = False
        TimerProgO2.Enabled = False
        AP_Command("StopF2")
    End Sub

    Private Sub ButtonIn2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonIn2.MouseDown
        If CheckBoxFocusTime.Checked = False Then
            ProgIstart2()
        End If
    End Sub

    Private Sub ButtonIn2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonIn2.MouseUp
        If CheckBoxFocusTime.Checked = False Then
            ProgIend2()
        End If
    End Sub

    Private Sub ButtonOut2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonOut2.MouseDown
        If CheckBoxFocusTime.Checked = False Then
            ProgOstart2()
        End If
    End Sub

    Private Sub ButtonOut2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonOut2.MouseUp
        If CheckBoxFocusTime.Checked = False Then
            ProgOend2()
        End If
    End Sub

    ''' <summary>
    ''' Hold-to-move start for the second focuser, with its own start-time and starting-count
    ''' fields.
    ''' </summary>
    Private Sub ProgIstart2()
        AP_Command("In2")
        TimeStartF2 = Microsoft.VisualBasic.DateAndTime.Timer
        IOrealCount2 = InOutCount2
        ProgI2 = 1000000 'make this really big
        TimerProgI2.Enabled = True
    End Sub

    Private Sub ProgIend2()
        AP_Command("StopF2")
        TimeEndF2 = Microsoft.VisualBasic.DateAndTime.Timer
        ' Same millisecond arithmetic as ProgIend: 0.8 s held from 0 gives -800.
        InOutCount2 = IOrealCount2 - 1000 * (TimeEndF2 - TimeStartF2)
        TimerProgI2.Enabled = False
        UpdateFocuscount2()
    End Sub

    Private Sub ProgOstart2()
        AP_Command("Out2")
        TimeStartF2 = Microsoft.VisualBasic.DateAndTime.Timer
        IOrealCount2 = InOutCount2
        ProgO2 = 1000000 'make this really big
        TimerProgO2.Enabled = True
    End Sub

    Private Sub ProgOend2()
        AP_Command("StopF2")
        TimeEndF2 = Microsoft.VisualBasic.DateAndTime.Timer
        InOutCount2 = IOrealCount2 + 1000 * (TimeEndF2 - TimeStartF2)
        TimerProgO2.Enabled = False
        UpdateFocuscount2()
    End Sub

    ''' <summary>
    ''' Empties the log box that the other handlers append to through SelectedText.
    ''' </summary>
    Private Sub ClearLoggingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearLoggingToolStripMenuItem.Click
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' SendCmdResp writes the controller's reply to :V# into the log.
    ''' </summary>
    Private Sub ServoControllerVersionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServoControllerVersionToolStripMenuItem.Click
        SendCmdResp(":V#") 'Ask for version
    End Sub

    ''' <summary>
    ''' Sends :I# to the controller, then disables the guide and focus timers so no pending tick
    ''' sends a further command. That covers the four guide directions and both focusers, each with
    ''' move, home and progress timers. It also returns the eight direction buttons to
    ''' ButtonDefColor.
    ''' </summary>
    Private Sub InitializeResetControllerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InitializeResetControllerToolStripMenuItem.Click
        SendCmdResp(":I#")
        TimerN.Enabled = False
        TimerS.Enabled = False
        TimerE.Enabled = False
        TimerW.Enabled = False
        TimerHomeN.Enabled = False
        TimerHomeS.Enabled = False
        TimerHomeE.Enabled = False
        TimerHomeW.Enabled = False
        TimerProgN.Enabled = False
        TimerProgS.Enabled = False
        TimerProgE.Enabled = False
        TimerProgW.Enabled = False
        TimerI.Enabled = False
        TimerO.Enabled = False
        TimerHomeI.Enabled = False
        TimerHomeO.Enabled = False
        TimerProgI.Enabled = False
        TimerProgO.Enabled = False
        TimerI2.Enabled = False
        TimerO2.Enabled = False
        TimerHomeI2.Enabled = False
        TimerHomeO2.Enabled = False
        TimerProgI2.Enabled = False
        TimerProgO2.Enabled = False
        ButtonN.BackColor = ButtonDefColor
        ButtonS.BackColor = ButtonDefColor
        ButtonE.BackColor = ButtonDefColor
        ButtonW.BackColor = ButtonDefColor
        ButtonIn.BackColor = ButtonDefColor
        ButtonOut.BackColor = ButtonDefColor
        ButtonIn2.BackColor = ButtonDefColor
        ButtonOut2.BackColor = ButtonDefColor
        TextBox1.SelectedText = "Guide & Focus stopped" & vbCrLf
    End Sub

    ''' <summary>
    ''' Sends one command and logs the reply; when the port is closed nothing is written and only a
    ''' note is logged.
    ''' </summary>
    Private Sub SendCmdResp(ByVal Cmd As String)
        If SerialPort1.IsOpen Then 'Test for open before write
            SerialPort1.Write(Cmd) 'Send the command
            ' The fixed pause gives the controller ReadDelay milliseconds to answer. It runs on
            ' the UI thread, so the form does not respond meanwhile.
            Thread.Sleep(ReadDelay)
            ' ReadExisting takes only what is in the buffer at this moment. An empty string is
            ' logged as "No response".
            Rsp = SerialPort1.ReadExisting() 'Get the answer, empty if no data
            If Len(Rsp) > 0 Then
                TextBox1.SelectedText = Rsp & vbCrLf
            Else
                TextBox1.SelectedText = "No response" & vbCrLf
            End If
        Else
            TextBox1.SelectedText = "Not connected" & vbCrLf
        End If
    End Sub
    ''' <summary>
    ''' Keeps the menu check mark and the Ding flag in step; Ding decides whether the stop and home
    ''' timers play the sound.
    ''' </summary>
    Private Sub TimedGudingBeepToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimedGudingBeepToolStripMenuItem.Click
        If TimedGudingBeepToolStripMenuItem.Checked = False Then
            TimedGudingBeepToolStripMenuItem.Checked = True
            Ding = True
        Else
            TimedGudingBeepToolStripMenuItem.Checked = False
            Ding = False
        End If
    End Sub
    Private Sub ShowAllCOMPortsFoundToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowAllCOMPortsFoundToolStripMenuItem.Click
        'Show the com ports detected in the "TextBox1.SelectedText" window -not connected to anything at this point
        Ports = SerialPort.GetPortNames()
        ' GetPortNames returns port names only; with none found the array is empty and the loop
        ' does not run. Ports, Ports_Index and Port are form fields, not locals.
        For Ports_Index = 0 To Ports.Length - 1
            Port = Ports(Ports_Index)
            TextBox1.SelectedText = Port & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Process.Start hands the address to the system's default handler.
    ''' </summary>
    Private Sub WebSiteInstructionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebSiteInstructionsToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://instructions.example/agf")
    End Sub

    ''' <summary>
    ''' The dialog opens on the current ButtonGuideColor. The result of ShowDialog is not checked,
    ''' so a change is detected only by comparing colors afterwards, and picking the same color logs
    ''' nothing.
    ''' </summary>
    Private Sub SetActivehoverColorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetActivehoverColorToolStripMenuItem.Click
        ColorDialog1.Color = ButtonGuideColor
        ColorDialog1.ShowDialog()
        If ButtonGuideColor <> ColorDialog1.Color Then
            ButtonGuideColor = ColorDialog1.Color
            TextBox1.SelectedText = "Color changed" & vbCrLf
        End If
    End Sub

    Private Sub SaveSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsToolStripMenuItem.Click
        SaveSettings()
        TextBox1.SelectedText = "Settings saved" & vbCrLf
    End Sub

    ''' <summary>
    ''' Begins a new recording. RecordBegin and RecordedIndex go back to their types' default
    ''' values, and only the stop button is left enabled, so playback cannot start mid-recording.
    ''' </summary>
    Private Sub ButtonRecStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecStart.Click
        RecordBegin = Nothing
        RecordedIndex = Nothing
        ButtonPlayStart.Enabled = False
        ButtonRecStop.Enabled = True
        ButtonRecStart.Enabled = False
        Recording = True
        TextBox1.SelectedText = "Recording started" & vbCrLf
    End Sub

    ''' <summary>
    ''' Closes the recording: RecordedLast marks where playback wraps, and a "Last" entry is written
    ''' at that index holding RecordEnd minus RecordBegin.
    ''' </summary>
    Private Sub ButtonRecStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecStop.Click
        RecordedLast = RecordedIndex
        ' DateTime ticks are 100 ns, so dividing by 10000 gives milliseconds, with Int dropping
        ' the fraction.
        RecordEnd = Int(DateTime.Now.Ticks / 10000) 'This value is in milliseconds
        ButtonRecStop.Enabled = False
        ButtonRecStart.Enabled = True
        ButtonPlayStart.Enabled = True
        Recording = False
        RecordedCmd(RecordedIndex) = "Last"
        RecordedTime(RecordedIndex) = RecordEnd - RecordBegin
        TextBox1.SelectedText = "Recording stopped " & RecordedIndex & " entries" & vbCrLf
    End Sub

    ''' <summary>
    ''' Starts playback from entry 0 after a first 10 ms delay; the record and play buttons stay
    ''' disabled meanwhile.
    ''' </summary>
    Private Sub ButtonPlayStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlayStart.Click
        ButtonRecStart.Enabled = False
        ButtonPlayStart.Enabled = False
        ButtonPlayStop.Enabled = True
        Playback = True
        RecordedIndex = 0
        PlayLoop = 1
        TimerPlayback.Interval = 10
        TimerPlayback.Enabled = True
        TextBox1.SelectedText = "Playback started " & vbCrLf
    End Sub

    Private Sub ButtonPlayStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlayStop.Click
        ButtonRecStart.Enabled = True
        ButtonPlayStart.Enabled = True
        ButtonPlayStop.Enabled = False
        Playback = False
        TimerPlayback.Enabled = False
        TextBox1.SelectedText = "Playback stopped " & vbCrLf
    End Sub

    ''' <summary>
    ''' Each tick sends the current entry, then sets the wait before the next entry from
    ''' RecordedTime at the next index. With RecordedLast at 3, ticks send entries 0, 1 and 2. After
    ''' entry 2 the wait is RecordedTime(3), the "Last" entry, and the index wraps to 0, so the
    ''' "Last" command itself is never sent.
    ''' </summary>
    Private Sub TimerPlayback_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPlayback.Tick
        Dim TempCmd As String
        TempCmd = RecordedCmd(RecordedIndex)
        AP_Command(TempCmd)
        TimerPlayback.Interval = RecordedTime(RecordedIndex + 1)
        TextBox1.SelectedText = "Playback " & TempCmd & " " & TimerPlayback.Interval & vbCrLf
        RecordedIndex += 1
        If RecordedIndex = RecordedLast Then 'Loop playback for playback and loop commands
            RecordedIndex = 0
            ' Without looping, stopping goes through the stop button's handler, so the buttons and
            ' timer are reset in one place. With looping, PlayLoop counts passes starting from 1.
            If CheckBoxPlayLoop.Checked = False Then
                ButtonPlayStop.PerformClick()
            Else
                PlayLoop += 1
                TextBox1.SelectedText = "Playback loop " & PlayLoop & vbCrLf
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only flips the check mark; nothing else changes here.
    ''' </summary>
    Private Sub ShowCommandsSentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCommandsSentToolStripMenuItem.Click
        If ShowCommandsSentToolStripMenuItem.Checked = False Then
            ShowCommandsSentToolStripMenuItem.Checked = True
        Else
            ShowCommandsSentToolStripMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Sends :D1# to turn controller debug on or :D0# to turn it off, then flips the check mark.
    ''' The mark changes even when SendCmdResp logs "Not connected".
    ''' </summary>
    Private Sub EnableControllerDebugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableControllerDebugToolStripMenuItem.Click
        If EnableControllerDebugToolStripMenuItem.Checked = False Then
            SendCmdResp(":D1#")
            EnableControllerDebugToolStripMenuItem.Checked = True
        Else
            SendCmdResp(":D0#")
            EnableControllerDebugToolStripMenuItem.Checked = False
        End If
    End Sub

    'Shrink and restore
    Private Sub Shrink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shrink.Click
        ' Toggles between the full form and a narrow compact layout. Shrink_Width records which
        ' layout is showing, and the _Save fields hold the full-size values that Restore puts
        ' back.
        Dim Adjust_Group_Box_Height As Integer
        Dim New_Form_Width As Integer
        Dim New_Group_Box_Width As Integer
        Dim TextBoxBottomAnchor As Integer
        ' GroupBox9's height is the vertical space freed by hiding it. It is read on each click,
        ' and a hidden box keeps its Height, so shrink and restore use the same amount.
        Adjust_Group_Box_Height = GroupBox9.Height 'height offset
        New_Group_Box_Width = 184
        New_Form_Width = 206
        ' This is the distance from KeyControl's top to TextBox1's top, taken before anything
        ' moves, so KeyControl can stay at the same offset above the log box.
        TextBoxBottomAnchor = TextBox1.Top - KeyControl.Top

        If Shrink_Width = False Then

            Shrink.Text = "Restore"
            ' Sizes are saved only when shrinking, so Restore returns to the layout as it was just
            ' before the last shrink.
            Form_Width_Save = Me.Width
            Form_Height_Save = Me.Height
            TBox_Height_Save = TextBox1.Height
            KeyButton_Top_Save = KeyControl.Top
            Group_Box_Width_Save = GroupBox1.Width  'Save old group box info
            'Hide components in shrunken window
            ConnectToolStripMenuItem.Visible = False
            LabelVer.Visible = False
            GroupBox9.Visible = False
            GroupBox10.Visible = False
            GroupBox1.Width = New_Group_Box_Width
            GroupBox1.Height = GroupBox1.Height - Adjust_Group_Box_Height
            GroupBox5.Width = New_Group_Box_Width
            GroupBox5.Height = GroupBox5.Height
            GroupBox5.Top = GroupBox5.Top - Adjust_Group_Box_Height
            ' The log box moves up by the freed height and grows by the same amount, so its bottom
            ' edge stays put. With GroupBox9 150 high, a box at top 400 and height 200 ends at top
            ' 250 and height 350.
            TextBox1.Top = TextBox1.Top - Adjust_Group_Box_Height
            ' Bottom anchoring is dropped while the height changes and added back afterwards, so
            ' the anchor is taken from the new layout.
            TextBox1.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            TextBox1.Height = TextBox1.Height + Adjust_Group_Box_Height
            TextBox1.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right 'reset anchoring (Linux bug)
            ' With an offset of 20 and the log box moved to 250, KeyControl ends at 230.
            KeyControl.Top = TextBox1.Top - TextBoxBottomAnchor
            Me.Height = Me.Height - Adjust_Group_Box_Height
            Me.Width = New_Form_Width 'Annoying arbitrary number
            Me.Text = "AGF " + LabelVer.Text
            Shrink_Width = True

        Else

            Shrink.Text = "Shrink"
            ' The form size is set both before and after the controls move back.
            Me.Width = Form_Width_Save 'Back compatibility
            Me.Height = Form_Height_Save
            'Re-enable main window components
            ConnectToolStripMenuItem.Visible = True 'This does not work with ConnectToolStripMenuItem_CheckedChanged - the menu is disabled and make visible only takes affect once the form is batchgrounded so we need to do it here. 
            LabelVer.Visible = True
            GroupBox10.Visible = True
            GroupBox9.Visible = True
            GroupBox1.Width = Group_Box_Width_Save ' resture old group box info
            GroupBox1.Height = GroupBox1.Height + Adjust_Group_Box_Height
            GroupBox5.Width = Group_Box_Width_Save
            GroupBox5.Height = GroupBox5.Height
            GroupBox5.Top = GroupBox5.Top + Adjust_Group_Box_Height
            ' Restore reverses the shrink offsets by adding the freed height back, but the log box
            ' height comes from the saved value instead.
            TextBox1.Top = TextBox1.Top + Adjust_Group_Box_Height
            TextBox1.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            TextBox1.Height = TBox_Height_Save
            TextBox1.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right 'reset anchoring (Linux bug)
            KeyControl.Top = KeyButton_Top_Save
            Me.Height = Form_Height_Save
            Me.Width = Form_Width_Save
            Me.Text = "AutoGuider and Focuser Control"
            Shrink_Width = False

        End If

    End Sub

    ''' <summary>
    ''' Only flips the check mark; nothing else changes here.
    ''' </summary>
    Private Sub ShrinkSaveOnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShrinkSaveOnExit.Click
        If ShrinkSaveOnExit.Checked = False Then
            ShrinkSaveOnExit.Checked = True
        Else
            ShrinkSaveOnExit.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the RunFocusMotors form without blocking this one.
    ''' </summary>
    Private Sub RunFocusMotorsMenuButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunFocusMotorsMenuButton.Click
        RunFocusMotors.Show()
    End Sub

    ''' <summary>
    ''' Shows Form_Search without blocking this one.
    ''' </summary>
    Private Sub SeachButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeachButton.Click
        Form_Search.Show()
    End Sub

End Class
