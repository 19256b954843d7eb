Imports System.Text.RegularExpressions

''' <summary>Recording the commands sent with their gaps, and playing them back.</summary>
Public Class RecordTests

    ''' <summary>Records a timed North move: its move and its stop, 300 ms or more apart.</summary>
    Private Function RecordNorth() As AutoGuider_Port.Form1
        Dim f = Ui.Fresh()
        f.CheckBoxSlewTime.Checked = True
        f.NumericUpDownSlew.Value = 300
        ' Recording starts before the move, so North is the first entry, logged with a gap of 0.
        f.ButtonRecStart.PerformClick()
        f.ButtonN.PerformClick()
        Ui.AwaitText("North off")
        f.ButtonRecStop.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub RecordThenPlayback_ResendsTheCommandsWithTheirGaps()
        Ui.Run(Sub()
                   Dim f = RecordNorth()
                   Assert.Contains("Recorded North 0" & vbNewLine & "AGF <-- North on", f.TextBox1.Text)
                   ' The recorded gap before StopN is read from the log so that playback can be
                   ' expected to show the same number.
                   Dim gap = Regex.Match(f.TextBox1.Text, "Recorded StopN (\d+)").Groups(1).Value
                   Assert.InRange(CInt(gap), 300, 1000)
                   ' Exactly two entries are expected: North and StopN.
                   Assert.Contains("Recording stopped 2 entries", f.TextBox1.Text)

                   f.TextBox1.Text = ""
                   f.ButtonPlayStart.PerformClick()
                   Ui.AwaitText("Playback stopped")
                   Assert.Matches("AGF <-- North on\s+Playback North " & gap & vbCrLf & "AGF <-- North off\s+Playback StopN", f.TextBox1.Text)
                   ' Playback logs the replies and its own lines but no "AGF -->" send lines. The
                   ' Play and Record buttons must be enabled again once it stops.
                   Assert.DoesNotContain("AGF -->", f.TextBox1.Text)
                   Assert.True(f.ButtonPlayStart.Enabled And f.ButtonRecStart.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlaybackWithLoop_StartsOverUntilStopped()
        Ui.Run(Sub()
                   Dim f = RecordNorth()
                   f.CheckBoxPlayLoop.Checked = True
                   Try
                       f.ButtonPlayStart.PerformClick()
                       ' "Playback loop 2" marks the second pass. The test then waits for that
                       ' pass to send North before stopping, and the Finally also unchecks Loop
                       ' for later tests.
                       Ui.AwaitText("Playback loop 2")
                       Ui.AwaitText("Playback North", 3000)
                   Finally
                       f.ButtonPlayStop.PerformClick()
                       f.CheckBoxPlayLoop.Checked = False
                   End Try
                   Assert.False(f.TimerPlayback.Enabled)
                   Assert.EndsWith("Playback stopped " & vbCrLf, f.TextBox1.Text)
               End Sub)
    End Sub

End Class
