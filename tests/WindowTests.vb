''' <summary>The window's Shrink / Restore, Always on Top, active colour and About.</summary>
Public Class WindowTests

    <Fact>
    Public Sub ShrinkThenRestore_PutsTheSizesBack()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   Dim sizes = {f.Width, f.Height, f.TextBox1.Top, f.TextBox1.Height, f.GroupBox1.Width, f.GroupBox5.Top}
                   f.Shrink.PerformClick()
                   Assert.Equal("Restore", f.Shrink.Text)
                   Assert.Equal("AGF v5.0 ", f.Text)
                   Assert.Equal(206, f.Width)
                   Assert.Equal(184, f.GroupBox1.Width)
                   ' Or joins the three, so the check fails if any one of these controls is still
                   ' visible after shrinking.
                   Assert.False(f.GroupBox9.Visible Or f.GroupBox10.Visible Or f.ConnectToolStripMenuItem.Visible)
                   ' Only the direction of the move is checked: the text box must sit higher than
                   ' before.
                   Assert.True(f.TextBox1.Top < sizes(2))
                   f.Shrink.PerformClick()
                   Assert.Equal("Shrink", f.Shrink.Text)
                   Assert.Equal("AutoGuider and Focuser Control", f.Text)
                   ' Assert.Equal compares the arrays item by item, so restoring must give back
                   ' the exact pixel values.
                   Assert.Equal(sizes, {f.Width, f.Height, f.TextBox1.Top, f.TextBox1.Height, f.GroupBox1.Width, f.GroupBox5.Top})
                   Assert.True(f.GroupBox9.Visible And f.GroupBox10.Visible And f.ConnectToolStripMenuItem.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AlwaysOnTop_FollowsTheCheckMark()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' Each click toggles the item; the second click must clear both the check mark
                   ' and TopMost.
                   f.AlwaysOnTopToolStripMenuItem.PerformClick()
                   Assert.True(f.AlwaysOnTopToolStripMenuItem.Checked And f.TopMost)
                   f.AlwaysOnTopToolStripMenuItem.PerformClick()
                   Assert.False(f.AlwaysOnTopToolStripMenuItem.Checked Or f.TopMost)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChosenColour_MarksTheActiveButtons()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' The starting colour is kept so that the Finally block can choose it again,
                   ' even when an assertion fails.
                   Dim before = f.ColorDialog1.Color
                   Ui.Answer(DialogResult.OK, Sub() f.ColorDialog1.Color = Color.Orange)
                   f.SetActivehoverColorToolStripMenuItem.PerformClick()
                   Try
                       Assert.Equal("Color changed" & vbCrLf, f.TextBox1.Text)
                       ' The colour is checked while ButtonE is held down, then released.
                       Ui.Press(f.ButtonE)
                       Assert.Equal(Color.Orange, f.ButtonE.BackColor)
                       Ui.Release(f.ButtonE)
                   Finally
                       Ui.Answer(DialogResult.OK, Sub() f.ColorDialog1.Color = before)
                       f.SetActivehoverColorToolStripMenuItem.PerformClick()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersionEachTimeItIsOpened()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   ' The box is opened, closed with OK and opened again, so the version label is
                   ' checked on the second showing.
                   Dim about = AutoGuider_Port.My.MyProject.Forms.AboutBox1
                   f.AboutToolStripMenuItem.PerformClick()
                   Assert.True(about.Visible)
                   about.OKButton.PerformClick()
                   Assert.False(about.Visible)
                   f.AboutToolStripMenuItem.PerformClick()
                   Assert.Equal("Version 5.0  3-Mar-2023", AutoGuider_Port.My.MyProject.Forms.AboutBox1.LabelVersion.Text)
                   ' Closing the box keeps it from staying visible after the test.
                   about.OKButton.PerformClick()
               End Sub)
    End Sub

End Class
