''' <summary>Connect and Disconnect over a pseudo-terminal line to the controller stand-in.</summary>
Public Class ConnectTests

    ''' <summary>
    ''' The test disconnects first so that connecting starts from a closed port. After connecting it
    ''' expects the log to hold the controller's answer to the V command and every control group to
    ''' be enabled, on the main form and on the shared forms alike.
    ''' </summary>
    <Fact>
    Public Sub ConnectThenDisconnect_EnablesThenDisablesTheControls()
        Ui.Run(Sub()
                   Ui.Disconnect()
                   Dim f = Ui.Connected()
                   ' The Opening and Connected lines must come one straight after the other,
                   ' separated by one CRLF.
                   Assert.Contains("Opening COM3" & vbCrLf & "Connected COM3", f.TextBox1.Text)
                   Assert.Contains("AGF controller stand-in version 1.0", f.TextBox1.Text)
                   Assert.Equal("Disconnect", f.ConnectToolStripMenuItem.Text)
                   Assert.True(f.GroupBox1.Enabled And f.GroupBox5.Enabled)
                   Assert.True(AutoGuider_Port.My.MyProject.Forms.Form_Search.ButtonStart.Enabled)
                   Assert.True(AutoGuider_Port.My.MyProject.Forms.RunFocusMotors.ButtonMotor1.Enabled)

                   ' One menu item does both jobs: its text switches between Connect and
                   ' Disconnect, so a click while connected closes the port.
                   f.ConnectToolStripMenuItem.PerformClick()
                   Assert.False(f.SerialPort1.IsOpen)
                   Assert.EndsWith("Disconnected COM3" & vbCrLf, f.TextBox1.Text)
                   Assert.Equal("Connect", f.ConnectToolStripMenuItem.Text)
                   ' Because of the Or, the assertion fails if either group box is still enabled.
                   Assert.False(f.GroupBox1.Enabled Or f.GroupBox5.Enabled)
                   Assert.False(AutoGuider_Port.My.MyProject.Forms.RunFocusMotors.ButtonMotor2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Connect_WithAFirstReadDelay_SaysSoAndConnects()
        Ui.Run(Sub()
                   Ui.Disconnect()
                   Dim f = Ui.MainForm
                   ' The combo box holds its delays as strings, so the item is selected by its
                   ' text. The Finally puts it back to "0", so later tests that share the form
                   ' connect without the delay even if connecting throws.
                   f.ComboBoxDelay.SelectedItem = "500"
                   Try
                       ' Clearing the log first means the assertions see only this connect's
                       ' lines.
                       f.TextBox1.Text = ""
                       Ui.Connected()
                   Finally
                       f.ComboBoxDelay.SelectedItem = "0"
                   End Try
                   Assert.Contains("Delaying 1st read by 500ms", f.TextBox1.Text)
                   Assert.Contains("Connected COM3", f.TextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Connect_ToAPortWithNothingBehindIt_ShowsTheErrorAndStaysDisconnected()
        Ui.Run(Sub()
                   Ui.Disconnect()
                   Dim f = Ui.MainForm
                   ' Nothing answers on this port, so opening fails. The log keeps the Opening
                   ' line but gets no Connected line, and the controls stay disabled.
                   Ui.SelectPort("COM250")
                   f.ConnectToolStripMenuItem.PerformClick()
                   Assert.False(f.SerialPort1.IsOpen)
                   Assert.Contains("Opening COM250" & vbCrLf, f.TextBox1.Text)
                   Assert.DoesNotContain("Connected COM250", f.TextBox1.Text)
                   Assert.Equal("Connect", f.ConnectToolStripMenuItem.Text)
                   Assert.False(f.GroupBox1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Disconnect_StopsHomeMotorRunsAndPlayback()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' With slew timing at 300 ms, the recorded East press becomes a timed move, and
                   ' waiting for "East off" lets it end before the recording stops.
                   f.CheckBoxSlewTime.Checked = True
                   f.NumericUpDownSlew.Value = 300
                   f.ButtonRecStart.PerformClick()
                   f.ButtonE.PerformClick()
                   Ui.AwaitText("East off")
                   f.ButtonRecStop.PerformClick()
                   f.CheckBoxPlayLoop.Checked = True
                   ' Looping playback, a 5000 ms North move, a Home run and a motor 1 run are all
                   ' left active, so the disconnect below has to stop every one of them.
                   f.ButtonPlayStart.PerformClick()
                   f.NumericUpDownSlew.Value = 5000
                   f.ButtonN.PerformClick()
                   Ui.AwaitText("North off", 8000)
                   f.ButtonHome.PerformClick()
                   Dim motors = AutoGuider_Port.My.MyProject.Forms.RunFocusMotors
                   motors.Show()
                   motors.ButtonMotor1.PerformClick()
                   f.CheckBoxPlayLoop.Checked = False

                   Ui.Disconnect()
                   ' Pumping after the disconnect lets any pending ticks run, so a timer that
                   ' survived would show up in the assertions.
                   Ui.Pump(1500)
                   Assert.Equal("Connect", f.ConnectToolStripMenuItem.Text)
                   Assert.DoesNotContain("COM port removed", f.TextBox1.Text)
                   Assert.False(f.TimerHomeS.Enabled Or f.TimerPlayback.Enabled Or motors.Motor1Run)
                   ' My.MyProject.Forms gives one default instance per form, so the motors form is
                   ' hidden again for the tests that follow.
                   motors.Hide()
               End Sub)
    End Sub

End Class
