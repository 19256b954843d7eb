''' <summary>
''' Runs two focus motors back and forth by sending each a repeating four-step cycle through
''' Form1.AP_Command: move in, stop, move out, stop. Each motor's Start click sends step 0 and
''' starts its run timer. From then on the run timer and the delay timer hand off to each other:
''' each tick sends the next step, advances the shared index and enables the other timer. So every
''' move lasts the Run interval and every stop lasts the Delay interval. Lamps show the current
''' direction. Closing or hiding the window first stops any running motor through its own button.
''' </summary>
Public Class RunFocusMotors

    ''' <summary>
    ''' Set only by the Start/Stop buttons. It tells each button which branch to take and tells
    ''' StopMotors which motors to stop.
    ''' </summary>
    Public Motor1Run As Boolean = False
    Public Motor2Run As Boolean = False

    ''' <summary>
    ''' Four-step cycle per motor. Steps 1 and 3 hold the same stop command, so the Stop branch can
    ''' always send element 1.
    ''' </summary>
    Dim M1cmds(3) As String
    Dim M2cmds(3) As String
    ''' <summary>
    ''' Index of the next step to send for each motor. It wraps from 3 back to 0 and is reset to 0
    ''' on every start.
    ''' </summary>
    Dim M1index As Integer = 0
    Dim M2index As Integer = 0

    Dim RunColor As Color = Color.White
    Dim RunBackColor As Color = Color.Red
    Dim NoRunColor As Color = Color.Black
    Dim NoRunBackColor As Color = SystemColors.Control

    Private Sub RunFocusMotors_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Adjust for location could be left over from larger screen
        If Location.X < 0 Or Location.Y < 0 Then Location = New Point(0, 0)

        'Set up commands
        M1cmds(0) = "In"
        M1cmds(1) = "StopF"
        M1cmds(2) = "Out"
        M1cmds(3) = "StopF"

        M2cmds(0) = "In2"
        M2cmds(1) = "StopF2"
        M2cmds(2) = "Out2"
        M2cmds(3) = "StopF2"
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        StopMotors()
        Hide()
    End Sub

    Private Sub RunFocusMotors_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        StopMotors()
        ' The window's X hides it as its Close button does, so its values and enabled buttons stay.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

    Private Sub StopMotors()
        'Stop motors if running
        If Motor1Run Then
            System.Threading.Thread.Sleep(200)
            ' PerformClick runs the button's Click handler, so the Stop branch sends the stop
            ' command and resets the flag, button text and lamps.
            ButtonMotor1.PerformClick()
        End If
        If Motor2Run Then
            System.Threading.Thread.Sleep(200)
            ButtonMotor2.PerformClick()
        End If
    End Sub

    Private Sub NumericUpDownRun_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownRun.ValueChanged
        ' Sets how long each in or out move lasts. A zero value is skipped because Timer.Interval
        ' rejects values below 1, so the last interval stays.
        If NumericUpDownRun.Value > 0 Then
            TimerMotor1.Interval = NumericUpDownRun.Value
            TimerMotor2.Interval = NumericUpDownRun.Value
        End If
    End Sub

    Private Sub NumericUpDownDelay_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownDelay.ValueChanged
        ' Sets the pause after each stop. A zero value becomes 1 ms, which makes the pause almost
        ' nothing instead of an invalid interval.
        If NumericUpDownDelay.Value > 0 Then
            TimerMotor1Delay.Interval = NumericUpDownDelay.Value
            TimerMotor2Delay.Interval = NumericUpDownDelay.Value
        Else
            TimerMotor1Delay.Interval = 1
            TimerMotor2Delay.Interval = 1
        End If
    End Sub

    Private Sub ButtonMotor1_Click(sender As Object, e As EventArgs) Handles ButtonMotor1.Click
        If Motor1Run = False Then
            ' Every start begins with the In step, whatever step the last run stopped at.
            M1index = 0
            Form1.AP_Command(M1cmds(M1index)) 'Start command first
            M1index += 1
            ' The first tick after the Run interval sends step 1, a stop.
            TimerMotor1.Enabled = True
            ButtonMotor1.Text = "Stop Motor 1"
            Motor1Run = True
            LabelIn1.ForeColor = RunColor
            LabelIn1.BackColor = RunBackColor
        Else
            ' Both timers are off before the stop is sent, so no pending tick can send a move
            ' after it.
            TimerMotor1.Enabled = False
            TimerMotor1Delay.Enabled = False
            Form1.AP_Command(M1cmds(1)) 'Stop command after disabling timers
            ButtonMotor1.Text = "Start Motor 1"
            Motor1Run = False
            LabelIn1.ForeColor = NoRunColor
            LabelIn1.BackColor = NoRunBackColor
            LabelOut1.ForeColor = NoRunColor
            LabelOut1.BackColor = NoRunBackColor
        End If
    End Sub

    ''' <summary>
    ''' Mirrors ButtonMotor1_Click with motor 2's commands, timers and the LabelIn2/LabelOut2 lamps.
    ''' </summary>
    Private Sub ButtonMotor2_Click(sender As Object, e As EventArgs) Handles ButtonMotor2.Click
        If Motor2Run = False Then
            M2index = 0
            Form1.AP_Command(M2cmds(M2index))  'Start command first
            M2index += 1
            TimerMotor2.Enabled = True
            ButtonMotor2.Text = "Stop Motor 2"
            Motor2Run = True
            LabelIn2.ForeColor = RunColor
            LabelIn2.BackColor = RunBackColor
        Else
            TimerMotor2.Enabled = False
            TimerMotor2Delay.Enabled = False
            Form1.AP_Command(M2cmds(1))  'Stop command after disabling the timers
            ButtonMotor2.Text = "Start Motor 2"
            Motor2Run = False
            LabelIn2.ForeColor = NoRunColor
            LabelIn2.BackColor = NoRunBackColor
            LabelOut2.ForeColor = NoRunColor
            LabelOut2.BackColor = NoRunBackColor
        End If
    End Sub

    Private Sub TimerMotor1_Tick(sender As Object, e As EventArgs) Handles TimerMotor1.Tick
        TimerMotor1.Enabled = False
        ' Example with index 1: this sends StopF and lights no lamp. The index becomes 2, and the
        ' delay timer then sends Out after the Delay interval.
        Form1.AP_Command(M1cmds(M1index))
        SetM1indicator()
        M1index += 1
        ' Step 3 wraps to 0, so the next delay tick sends In again.
        If M1index > 3 Then M1index = 0
        TimerMotor1Delay.Enabled = True
    End Sub

    Private Sub TimerMotor1Delay_Tick(sender As Object, e As EventArgs) Handles TimerMotor1Delay.Tick
        TimerMotor1Delay.Enabled = False
        ' Sends a move step (0 or 2) after the pause. Re-enabling the run timer then times that
        ' move.
        Form1.AP_Command(M1cmds(M1index))
        SetM1indicator()
        M1index += 1
        If M1index > 3 Then M1index = 0
        TimerMotor1.Enabled = True
    End Sub

    Private Sub SetM1indicator()
        ' The lit lamp follows the command just sent: LabelIn1 for In, LabelOut1 for Out, and both
        ' dark on a stop.
        Select Case M1cmds(M1index)
            ' These strings must match M1cmds exactly. Any other entry falls to Case Else and
            ' leaves both lamps dark.
            Case "In"
                LabelIn1.ForeColor = RunColor
                LabelIn1.BackColor = RunBackColor
                LabelOut1.ForeColor = NoRunColor
                LabelOut1.BackColor = NoRunBackColor
            Case "Out"
                LabelIn1.ForeColor = NoRunColor
                LabelIn1.BackColor = NoRunBackColor
                LabelOut1.ForeColor = RunColor
                LabelOut1.BackColor = RunBackColor
            Case Else
                LabelIn1.ForeColor = NoRunColor
                LabelIn1.BackColor = NoRunBackColor
                LabelOut1.ForeColor = NoRunColor
                LabelOut1.BackColor = NoRunBackColor
        End Select
    End Sub

    ''' <summary>
    ''' Motor 2 keeps its own index and timers, so it can run at the same time as motor 1 and be at
    ''' a different step.
    ''' </summary>
    Private Sub TimerMotor2_Tick(sender As Object, e As EventArgs) Handles TimerMotor2.Tick
        TimerMotor2.Enabled = False
        Form1.AP_Command(M2cmds(M2index))
        SetM2indicator()
        M2index += 1
        If M2index > 3 Then M2index = 0
        TimerMotor2Delay.Enabled = True
    End Sub

    Private Sub TimerMotor2Delay_Tick(sender As Object, e As EventArgs) Handles TimerMotor2Delay.Tick
        TimerMotor2Delay.Enabled = False
        Form1.AP_Command(M2cmds(M2index))
        SetM2indicator()
        M2index += 1
        If M2index > 3 Then M2index = 0
        TimerMotor2.Enabled = True
    End Sub

    ''' <summary>
    ''' Must be called before M2index is advanced, so it reads the step just sent. It matches the
    ''' In2 and Out2 strings in M2cmds.
    ''' </summary>
    Private Sub SetM2indicator()
        Select Case M2cmds(M2index)
            Case "In2"
                LabelIn2.ForeColor = RunColor
                LabelIn2.BackColor = RunBackColor
                LabelOut2.ForeColor = NoRunColor
                LabelOut2.BackColor = NoRunBackColor
            Case "Out2"
                LabelIn2.ForeColor = NoRunColor
                LabelIn2.BackColor = NoRunBackColor
                LabelOut2.ForeColor = RunColor
                LabelOut2.BackColor = RunBackColor
            Case Else
                LabelIn2.ForeColor = NoRunColor
                LabelIn2.BackColor = NoRunBackColor
                LabelOut2.ForeColor = NoRunColor
                LabelOut2.BackColor = NoRunBackColor
        End Select
    End Sub

End Class
