''' <summary>The Run focus motors window: each motor repeats In, stop, Out, stop until stopped.</summary>
Public Class RunFocusMotorsTests

    Private Function MotorsWindow() As AutoGuider_Port.RunFocusMotors
        Dim motors = AutoGuider_Port.My.MyProject.Forms.RunFocusMotors
        ' The default instance from My.Forms is used. A 300 ms run and a 200 ms pause keep each
        ' cycle short.
        motors.Show()
        motors.NumericUpDownRun.Value = 300
        motors.NumericUpDownDelay.Value = 200
        Return motors
    End Function

    <Fact>
    Public Sub Motor1_RepeatsInStopOutStop_WithItsLampsUntilStopped()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   Dim motors = MotorsWindow()
                   motors.ButtonMotor1.PerformClick()
                   Assert.Equal("Stop Motor 1", motors.ButtonMotor1.Text)
                   ' Only the lamp of the current step is red. When the motor turns to Out, the In
                   ' lamp goes back to Control.
                   Assert.Equal(Color.Red, motors.LabelIn1.BackColor)
                   Ui.AwaitText("Focus 1 runs out")
                   Assert.Equal(Color.Red, motors.LabelOut1.BackColor)
                   Assert.Equal(SystemColors.Control, motors.LabelIn1.BackColor)
                   Dim cycle = Diagnostics.Stopwatch.StartNew()
                   ' Splitting on the text gives three parts once "Focus 1 runs in" appears twice,
                   ' meaning the second In has started. The stopwatch runs from the first Out.
                   Ui.PumpUntil(Function() f.TextBox1.Text.Split({"Focus 1 runs in"}, StringSplitOptions.None).Length = 3)
                   ' Run and pause, each at least their times plus the command's answer.
                   Assert.InRange(cycle.ElapsedMilliseconds, 300 + 200, 2000)
                   ' The full order of one cycle is In, stop, Out, stop, then In again.
                   Assert.Matches("Focus 1 runs in\s+AGF --> StopF\s+AGF <-- Focus 1 stopped\s+AGF --> Out\s+AGF <-- Focus 1 runs out\s+AGF --> StopF\s+AGF <-- Focus 1 stopped\s+AGF --> In", f.TextBox1.Text)

                   motors.ButtonMotor1.PerformClick()
                   Assert.EndsWith("Focus 1 stopped" & vbCrLf & vbNewLine, f.TextBox1.Text)
                   ' Stopping must clear the run flag and both the run timer and the delay timer.
                   Assert.False(motors.Motor1Run Or motors.TimerMotor1.Enabled Or motors.TimerMotor1Delay.Enabled)
                   Assert.Equal(SystemColors.Control, motors.LabelIn1.BackColor)
                   Assert.Equal("Start Motor 1", motors.ButtonMotor1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Close_StopsARunningMotor()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   Dim motors = MotorsWindow()
                   motors.ButtonMotor2.PerformClick()
                   Assert.Contains("Focus 2 runs in", f.TextBox1.Text)
                   ' The Close button stops motor 2, sending its stop, and hides the window.
                   motors.ButtonClose.PerformClick()
                   Assert.EndsWith("Focus 2 stopped" & vbCrLf & vbNewLine, f.TextBox1.Text)
                   Assert.False(motors.Visible Or motors.Motor2Run Or motors.TimerMotor2.Enabled Or motors.TimerMotor2Delay.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithTheX_KeepsTheRunTimeAndTheEnabledButtons()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   Dim motors = MotorsWindow()
                   motors.NumericUpDownRun.Value = 1500
                   ' This closes the window the way the X does, without the Close button. It is
                   ' then reopened from the menu and the default instance is read again.
                   motors.Close()
                   f.RunFocusMotorsMenuButton.PerformClick()
                   motors = AutoGuider_Port.My.MyProject.Forms.RunFocusMotors
                   Assert.True(motors.Visible And motors.ButtonMotor1.Enabled)
                   Assert.Equal(1500, motors.NumericUpDownRun.Value)
                   motors.ButtonMotor1.PerformClick()
                   Assert.Contains("Focus 1 runs in", f.TextBox1.Text)
                   ' The Close button stops motor 1 so it does not keep running into later tests.
                   motors.ButtonClose.PerformClick()
               End Sub)
    End Sub

End Class
