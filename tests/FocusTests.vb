''' <summary>Focus motors 1 and 2: held and timed moves, Stop, Zero and Home.</summary>
Public Class FocusTests

    <Fact>
    Public Sub HeldIn_RunsMotor1In_AndCountsTheHeldTimeInward()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' A held button sends the direction command with no step count and StopF on
                   ' release. The count follows the held milliseconds, negative for inward: 700 ms
                   ' held gives about -700. The range allows for timer granularity.
                   Dim heldMs = Ui.Hold(f.ButtonIn, 700)
                   Assert.Contains("AGF --> In" & vbNewLine & "AGF <-- Focus 1 runs in" & vbNewLine, f.TextBox1.Text)
                   Assert.Contains("AGF --> StopF" & vbNewLine & "AGF <-- Focus 1 stopped", f.TextBox1.Text)
                   Assert.InRange(-Ui.Count(f.TextBoxIOcount), heldMs - 20, heldMs + 80)
                   ' The count text ends with the direction word of the last move.
                   Assert.EndsWith(" In", f.TextBoxIOcount.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub HeldOut_RunsMotor2Out_AndCountsOutward()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   Ui.Hold(f.ButtonOut2, 500)
                   Assert.Contains("AGF <-- Focus 2 runs out" & vbNewLine, f.TextBox1.Text)
                   Assert.Contains("AGF <-- Focus 2 stopped", f.TextBox1.Text)
                   ' Outward moves count upward, so a 500 ms hold lands between 500 and 800.
                   Assert.InRange(Ui.Count(f.TextBoxIOcount2), 500, 800)
                   Assert.EndsWith(" Out", f.TextBoxIOcount2.Text)
               End Sub)
    End Sub

    ''' <summary>Below 10000 ms a timed move sends the step command, from 10000 ms the fast one.</summary>
    <Fact>
    Public Sub TimedFocus_SendsStepsBelowTenSeconds_AndTheFastCommandFromThere()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxFocusTime.Checked = True
                   Ui.FocusMs = 250
                   f.ButtonOut.PerformClick()
                   ' The controller only takes a step count of exactly four digits. A 250 ms time
                   ' therefore arrives as a four-digit field, and the answer names 250 steps.
                   Assert.Contains("AGF <-- Focus 1 runs out for 250 steps", f.TextBox1.Text)
                   Ui.AwaitText("Focus 1 stopped")
                   Assert.Equal("250 Out", f.TextBoxIOcount.Text)

                   f.ButtonIn2.PerformClick()
                   Assert.Contains("AGF <-- Focus 2 runs in for 250 steps", f.TextBox1.Text)
                   Ui.AwaitText("Focus 2 stopped")
                   ' The inward timed move on motor 2 ends at -250, with In as its direction word.
                   Assert.Equal("-250 In", f.TextBoxIOcount2.Text)

                   f.TextBox1.Text = ""
                   ' 10000 would need five digits, which the controller's pattern rejects. From
                   ' there on the plain direction command is sent, and the form's own timers run
                   ' the move until Stop turns them off.
                   Ui.FocusMs = 10000
                   f.ButtonIn.PerformClick()
                   Assert.Contains("AGF <-- Focus 1 runs in" & vbNewLine, f.TextBox1.Text)
                   f.ButtonFocusStop.PerformClick()
                   Assert.Contains("AGF <-- Focus 1 stopped", f.TextBox1.Text)
                   Assert.False(f.TimerI.Enabled Or f.TimerProgI.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub TimedFocus_CancelledByTheOtherDirection_EndsAtTheNewMovesCount()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxFocusTime.Checked = True
                   Ui.FocusMs = 5000
                   f.ButtonOut.PerformClick()
                   f.ButtonOut2.PerformClick()
                   Ui.Pump(700)
                   ' The counts are read on the UI thread just before the clicks, so no tick lands
                   ' in between. The cancelled outward moves add nothing further, and each motor
                   ' must end exactly 500 below its reading. For example, a reading of 700 ends at
                   ' 200.
                   Dim before As Integer = Ui.Count(f.TextBoxIOcount)
                   Dim before2 As Integer = Ui.Count(f.TextBoxIOcount2)
                   Ui.FocusMs = 500
                   f.ButtonIn.PerformClick()
                   f.ButtonIn2.PerformClick()
                   Ui.AwaitText("Focus 2 runs in for 500 steps")
                   ' Five seconds is far beyond the 500 ms move, so the counts have settled before
                   ' they are compared.
                   Ui.Pump(5000)
                   Assert.Equal(before - 500, Ui.Count(f.TextBoxIOcount))
                   Assert.Equal(before2 - 500, Ui.Count(f.TextBoxIOcount2))

                   ' The same check runs in reverse: a 500 ms outward move cancels a running
                   ' inward one on motor 2 and must end exactly 500 above its reading.
                   Ui.FocusMs = 5000
                   f.ButtonIn2.PerformClick()
                   Ui.Pump(700)
                   before2 = Ui.Count(f.TextBoxIOcount2)
                   Ui.FocusMs = 500
                   f.ButtonOut2.PerformClick()
                   Ui.AwaitText("Focus 2 runs out for 500 steps")
                   Ui.Pump(5000)
                   Assert.Equal(before2 + 500, Ui.Count(f.TextBoxIOcount2))
               End Sub)
    End Sub

    ''' <summary>Home runs each motor back for its count, from above and from below zero.</summary>
    <Fact>
    Public Sub ZeroAndHome_BringBothMotorsBackToZero()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   f.CheckBoxFocusTime.Checked = True
                   Ui.FocusMs = 300
                   f.ButtonOut.PerformClick()
                   Ui.AwaitText("Focus 1 stopped")
                   f.ButtonIn2.PerformClick()
                   Ui.AwaitText("Focus 2 stopped")
                   f.TextBox1.Text = ""
                   ' Motor 1 stands at +300, so Home runs it inward by its count. Motor 2 stands
                   ' at -300, so Home runs it outward. Either way the count finishes at zero,
                   ' which shows as "0 Out".
                   f.ButtonHomeF.PerformClick()
                   Assert.Contains("Focus 1 runs in" & vbNewLine, f.TextBox1.Text)
                   Ui.AwaitText("Focus 1 stopped")
                   Assert.Equal("0 Out", f.TextBoxIOcount.Text)
                   f.ButtonHomeF2.PerformClick()
                   Assert.Contains("Focus 2 runs out" & vbNewLine, f.TextBox1.Text)
                   Ui.AwaitText("Focus 2 stopped")
                   Assert.Equal("0 Out", f.TextBoxIOcount2.Text)

                   f.ButtonOut.PerformClick()
                   f.ButtonOut2.PerformClick()
                   Ui.AwaitText("Focus 2 stopped")
                   ' Clear sets each count to a bare "0" with no direction word, whatever the
                   ' motor had moved.
                   f.ButtonClearFocus.PerformClick()
                   f.ButtonClearFocus2.PerformClick()
                   Assert.Equal("0", f.TextBoxIOcount.Text)
                   Assert.Equal("0", f.TextBoxIOcount2.Text)
               End Sub)
    End Sub

End Class
