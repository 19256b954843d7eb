''' <summary>Keyboard control through KeyControl, the button that takes the Key button's place.</summary>
Public Class KeyboardTests

    <Fact>
    Public Sub HeldArrowAndPageKeys_MoveLikeTheButtons()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' Key raises key down on KeyControl, pumps messages for the hold time, then
                   ' raises key up. Up acts like holding North for about 500 ms, which gives the
                   ' 500 to 800 range.
                   Ui.Key(Keys.Up, 500)
                   Assert.Contains("North on", f.TextBox1.Text)
                   Assert.Contains("North off", f.TextBox1.Text)
                   Assert.InRange(Ui.Count(f.TextBoxNScount), 500, 800)
                   ' NumPad1 moves West, PageDown runs focus 1 out, and F1 runs focus 2 in, whose
                   ' counter then ends in " In".
                   Ui.Key(Keys.NumPad1, 300)
                   Assert.Contains("West off", f.TextBox1.Text)
                   Ui.Key(Keys.PageDown, 300)
                   Assert.Contains("Focus 1 runs out", f.TextBox1.Text)
                   Ui.Key(Keys.F1, 300)
                   Assert.Contains("Focus 2 runs in", f.TextBox1.Text)
                   Assert.EndsWith(" In", f.TextBoxIOcount2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FlipAndZeroKeys_FlipTheAxesAndZeroEveryCounter()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' Delete then Divide leave R. NS checked and then unchecked again. Multiply and
                   ' Subtract do the same for R. EW.
                   Ui.Key(Keys.Delete)
                   Assert.True(f.CheckBoxFlipNS.Checked)
                   Ui.Key(Keys.Divide)
                   Assert.False(f.CheckBoxFlipNS.Checked)
                   Ui.Key(Keys.Multiply)
                   Assert.True(f.CheckBoxFlipEW.Checked)
                   Ui.Key(Keys.Subtract)
                   Assert.False(f.CheckBoxFlipEW.Checked)

                   ' Down, NumPad6 and F2 make the NS, EW and focus 2 counters non-zero. NumPad0
                   ' must then zero all four counters, including focus 1, which was already zero.
                   Ui.Key(Keys.Down, 200)
                   Ui.Key(Keys.NumPad6, 200)
                   Ui.Key(Keys.F2, 200)
                   Ui.Key(Keys.NumPad0)
                   For Each counter In {f.TextBoxNScount, f.TextBoxEWcount, f.TextBoxIOcount, f.TextBoxIOcount2}
                       Assert.Equal("0", counter.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub InTimedMode_KeysClickTheButtons_AndAnyOtherKeyStops()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxSlewTime.Checked = True
                   f.CheckBoxFocusTime.Checked = True
                   f.NumericUpDownSlew.Value = 5000
                   Ui.FocusMs = 5000
                   ' In timed mode a single key press with no hold is enough to start a move.
                   ' Right starts East, and PageUp starts the In timer.
                   Ui.Key(Keys.Right)
                   Ui.Key(Keys.PageUp)
                   Assert.True(f.TimerE.Enabled And f.TimerI.Enabled)
                   ' Space is not a move key, and it must stop guiding and both focusers at once.
                   Ui.Key(Keys.Space)
                   Assert.Contains("Guide lines all off", f.TextBox1.Text)
                   Assert.Contains("Focus 1 stopped", f.TextBox1.Text)
                   Assert.Contains("Focus 2 stopped", f.TextBox1.Text)
                   Assert.False(f.TimerE.Enabled Or f.TimerI.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub WhileAltIsDown_KeysAreIgnoredUntilItIsReleased()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' Keys.Menu is Alt. While it is down, Delete must not toggle R. NS.
                   Ui.KeyDown(Keys.Menu)
                   Ui.Key(Keys.Delete)
                   Assert.False(f.CheckBoxFlipNS.Checked)
                   Ui.KeyUp(Keys.Menu)
                   Ui.Key(Keys.Delete)
                   Assert.True(f.CheckBoxFlipNS.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectAndShrinkKeys_RunTheirMenuItems()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' The port is open after Fresh, so C runs the Connect item, which closes it.
                   ' The next test's Fresh connects again.
                   Ui.Key(Keys.C)
                   Assert.False(f.SerialPort1.IsOpen)
                   Ui.Key(Keys.S)
                   Assert.Equal("Restore", f.Shrink.Text)
                   Ui.Key(Keys.S)
                   Assert.Equal("Shrink", f.Shrink.Text)
               End Sub)
    End Sub

End Class
