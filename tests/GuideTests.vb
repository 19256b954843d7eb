''' <summary>Held and timed guiding, the guide counters and Home, against the controller stand-in.</summary>
Public Class GuideTests

    <Fact>
    Public Sub HeldNorth_SendsMoveThenStop_AndCountsTheHeldTime()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' Hold returns the time it actually measured rather than the 1000 requested, so
                   ' the counter is checked against that. For example, a measured 1003 ms accepts
                   ' a count from 983 to 1083.
                   Dim heldMs = Ui.Hold(f.ButtonN, 1000)
                   ' A held move sends its command when the button is pressed and its stop when it
                   ' is released. Each command line is followed directly by its reply, so the two
                   ' Contains checks also check that order.
                   Assert.Contains("AGF --> North" & vbNewLine & "AGF <-- North on", f.TextBox1.Text)
                   Assert.Contains("AGF --> StopN" & vbNewLine & "AGF <-- North off", f.TextBox1.Text)
                   Assert.InRange(Ui.Count(f.TextBoxNScount), heldMs - 20, heldMs + 80)
                   ' A northward count is positive, and the counter shows the number followed by "
                   ' N".
                   Assert.EndsWith(" N", f.TextBoxNScount.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub HeldWest_WithReversedEastWest_SendsEastAndCountsEastward()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' With the EW axis reversed, the West button sends East. The count then grows
                   ' eastward, which is why it still lands near the positive held time.
                   f.CheckBoxFlipEW.Checked = True
                   Dim heldMs = Ui.Hold(f.ButtonW, 800)
                   Assert.Contains("East on", f.TextBox1.Text)
                   Assert.Contains("East off", f.TextBox1.Text)
                   Assert.InRange(Ui.Count(f.TextBoxEWcount), heldMs - 20, heldMs + 80)
               End Sub)
    End Sub

    <Fact>
    Public Sub TimedSouth_StopsByItself_AndPlaysTheDing()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   Dim sound As New IO.FileInfo("agf-sound.raw")
                   ' The sound file is deleted first, so a non-empty file afterwards can only come
                   ' from this move's ding.
                   sound.Delete()
                   f.CheckBoxSlewTime.Checked = True
                   f.NumericUpDownSlew.Value = 600
                   ' The menu item is clicked once here and once more in the Finally, which runs
                   ' even when the await fails.
                   f.TimedGudingBeepToolStripMenuItem.PerformClick()
                   Try
                       f.ButtonS.PerformClick()
                       Assert.Contains("South on", f.TextBox1.Text)
                       ' Nothing is clicked to end the move: in timed mode its own timer sends the
                       ' stop after 600 ms.
                       Ui.AwaitText("South off")
                   Finally
                       f.TimedGudingBeepToolStripMenuItem.PerformClick()
                   End Try
                   ' A timed move counts exactly the set time, and southward counts are negative,
                   ' so 600 ms South shows "-600 S".
                   Assert.Equal("-600 S", f.TextBoxNScount.Text)
                   Assert.True(Ui.PumpUntil(Function() IO.File.Exists(sound.FullName) AndAlso New IO.FileInfo(sound.FullName).Length > 0), "the ding did not play")
               End Sub)
    End Sub

    ''' <summary>Each timed direction, plain and with its axis reversed: the command sent and the count.</summary>
    <Theory>
    <InlineData("N", False, "North on", "300 N", "")>
    <InlineData("N", True, "South on", "", "-300 S")>
    <InlineData("S", False, "South on", "", "-300 S")>
    <InlineData("S", True, "North on", "300 N", "")>
    <InlineData("E", False, "East on", "300 E", "")>
    <InlineData("E", True, "West on", "", "-300 W")>
    <InlineData("W", False, "West on", "", "-300 W")>
    <InlineData("W", True, "East on", "300 E", "")>
    Public Sub TimedMove_CountsBySignOfDirectionAndReverse(direction As String, reversed As Boolean, reply As String, positive As String, negative As String)
        ' The count's sign follows the command that was sent, not the button that was pressed. In
        ' each row either positive or negative is empty, so joining them gives the expected
        ' counter text. For example, East reversed sends West and shows "-300 W".
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxSlewTime.Checked = True
                   f.NumericUpDownSlew.Value = 300
                   ' The search includes child controls, because the button may sit inside a group
                   ' box; the first match is used.
                   Dim button = CType(f.Controls.Find("Button" & direction, True)(0), Button)
                   Dim counter = If("NS".Contains(direction), f.TextBoxNScount, f.TextBoxEWcount)
                   If "NS".Contains(direction) Then f.CheckBoxFlipNS.Checked = reversed Else f.CheckBoxFlipEW.Checked = reversed
                   button.PerformClick()
                   Assert.Contains(reply, f.TextBox1.Text)
                   ' The matching off reply is built from the on reply, for example "West on"
                   ' becomes "West off".
                   Ui.AwaitText(reply.Replace(" on", " off"))
                   Assert.Equal(positive & negative, counter.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TimedMove_CancelledByTheOppositeDirection_EndsAtTheNewMovesCount()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxSlewTime.Checked = True
                   f.NumericUpDownSlew.Value = 5000
                   f.ButtonS.PerformClick()
                   Ui.Pump(700)
                   ' This is the partial South count after about 700 ms, so it is negative, for
                   ' example -702.
                   Dim before As Integer = Ui.Count(f.TextBoxNScount)
                   f.NumericUpDownSlew.Value = 500
                   f.ButtonN.PerformClick()
                   Assert.Contains("AGF --> StopS" & vbNewLine & "AGF <-- South off", f.TextBox1.Text)
                   Ui.AwaitText("North off")
                   Ui.Pump(5000)
                   ' The test pumps past the point where the 5000 ms South move would have ended,
                   ' and the count has only gained the North move's 500. For example, -702 + 500 =
                   ' -202, which shows the cancelled move adds nothing afterwards.
                   Assert.Equal(before + 500, Ui.Count(f.TextBoxNScount))
               End Sub)
    End Sub

    <Fact>
    Public Sub Stop_SendsTheStopAllCommandAndEndsATimedMove()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxSlewTime.Checked = True
                   f.NumericUpDownSlew.Value = 5000
                   f.ButtonE.PerformClick()
                   f.ButtonSlewStop.PerformClick()
                   Assert.Contains("AGF --> Stop" & vbNewLine & "AGF <-- Guide lines all off", f.TextBox1.Text)
                   ' Both the East move's timer and its progress timer must be off after Stop.
                   Assert.False(f.TimerE.Enabled Or f.TimerProgE.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ZeroAndHome_BringBothCountersBackToZero()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxSlewTime.Checked = True
                   f.NumericUpDownSlew.Value = 400
                   f.ButtonN.PerformClick()
                   Ui.AwaitText("North off")
                   f.ButtonW.PerformClick()
                   Ui.AwaitText("West off")
                   ' The log is cleared so that the following checks see only what Home sent.
                   f.TextBox1.Text = ""
                   f.ButtonHome.PerformClick()
                   ' Home undoes the earlier North and West moves by sending their opposites,
                   ' South and East.
                   Assert.Contains("South on", f.TextBox1.Text)
                   Assert.Contains("East on", f.TextBox1.Text)
                   Ui.AwaitText("South off")
                   Ui.AwaitText("East off")
                   ' Home leaves each counter at zero with a direction suffix, "0 N" and "0 E".
                   Assert.Equal("0 N", f.TextBoxNScount.Text)
                   Assert.Equal("0 E", f.TextBoxEWcount.Text)

                   f.ButtonE.PerformClick()
                   Ui.AwaitText("East off")
                   f.ButtonClearSlew.PerformClick()
                   ' Clearing the slew counters sets both to a bare "0" with no suffix, unlike
                   ' Home.
                   Assert.Equal("0", f.TextBoxNScount.Text)
                   Assert.Equal("0", f.TextBoxEWcount.Text)
               End Sub)
    End Sub

End Class
