''' <summary>The Menu's controller commands and status text items.</summary>
Public Class ControllerMenuTests

    <Fact>
    Public Sub VersionDebugAndClear_ShowTheControllersAnswers()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.ServoControllerVersionToolStripMenuItem.PerformClick()
                   ' The log must hold exactly the version answer followed by a blank line, so
                   ' every controller answer is written with two CRLFs.
                   Assert.Equal("AGF controller stand-in version 1.0" & vbCrLf & vbCrLf, f.TextBox1.Text)
                   ' The debug item is a check toggle. The controller replies "Debug on" to D1 and
                   ' "Debug off" to D0, so each click flips both the check mark and the answer.
                   f.EnableControllerDebugToolStripMenuItem.PerformClick()
                   Assert.True(f.EnableControllerDebugToolStripMenuItem.Checked)
                   Assert.EndsWith("Debug on" & vbCrLf & vbCrLf, f.TextBox1.Text)
                   f.EnableControllerDebugToolStripMenuItem.PerformClick()
                   Assert.False(f.EnableControllerDebugToolStripMenuItem.Checked)
                   Assert.EndsWith("Debug off" & vbCrLf & vbCrLf, f.TextBox1.Text)
                   f.ClearLoggingToolStripMenuItem.PerformClick()
                   Assert.Equal("", f.TextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Initialize_ResetsTheController_AndStopsEveryMove()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxSlewTime.Checked = True
                   f.CheckBoxFocusTime.Checked = True
                   ' The 5000 ms times keep the West move and both focus moves running when
                   ' Initialize is clicked.
                   f.NumericUpDownSlew.Value = 5000
                   Ui.FocusMs = 5000
                   f.ButtonW.PerformClick()
                   f.ButtonIn.PerformClick()
                   f.ButtonOut2.PerformClick()
                   f.InitializeResetControllerToolStripMenuItem.PerformClick()
                   Assert.EndsWith("Initialized: guide lines off, focus 1 and 2 stopped" & vbCrLf & vbCrLf & "Guide & Focus stopped" & vbCrLf, f.TextBox1.Text)
                   Assert.False(f.TimerW.Enabled Or f.TimerProgW.Enabled Or f.TimerI.Enabled Or f.TimerProgI.Enabled Or f.TimerO2.Enabled Or f.TimerProgO2.Enabled)
                   Assert.Equal(f.ButtonSlewStop.BackColor, f.ButtonW.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowCommandsSent_AddsTheCommandTextToEachEcho()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' The Finally switches command display off again, so later tests see echoes
                   ' without command text.
                   f.ShowCommandsSentToolStripMenuItem.PerformClick()
                   Try
                       Ui.Press(f.ButtonN)
                       Ui.Release(f.ButtonN)
                   Finally
                       f.ShowCommandsSentToolStripMenuItem.PerformClick()
                   End Try
                   ' Each echo is the command text, the form's name for it, a newline and then the
                   ' answer. Press and Release give :Mn# followed by :Qn#.
                   Assert.StartsWith("AGF --> :Mn# North" & vbNewLine & "AGF <-- North on", f.TextBox1.Text)
                   Assert.Contains("AGF --> :Qn# StopN", f.TextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowAllComPorts_ListsThePortsTheSystemFinds()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.ShowAllCOMPortsFoundToolStripMenuItem.PerformClick()
                   ' The log must hold each name from GetPortNames on its own line, in the same
                   ' order, and nothing else.
                   Assert.Equal(String.Concat(IO.Ports.SerialPort.GetPortNames().Select(Function(port) port & vbCrLf)), f.TextBox1.Text)
               End Sub)
    End Sub

End Class
