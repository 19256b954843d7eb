''' <summary>
''' Settings saved by Save settings, Exit and closing, read back by the next start. Each test starts
''' and ends with the default settings, saved.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Shorthand for the default My.Settings instance that the program reads and saves.
    ''' </summary>
    Private Shared ReadOnly Property Settings As AutoGuider_Port.My.MySettings
        Get
            Return AutoGuider_Port.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' The body runs between two resets. The Finally, which runs even when an assert fails, also
    ''' starts a new main window, so later tests begin from the reset values.
    ''' </summary>
    Private Shared Sub WithDefaultSettings(body As Action)
        Ui.Run(Sub()
                   Settings.Reset()
                   Try
                       body()
                   Finally
                       Settings.Reset()
                       NextStart()
                   End Try
               End Sub)
    End Sub

    ''' <summary>A new main window reading the saved settings, as the next start does.</summary>
    Private Shared Function NextStart() As AutoGuider_Port.Form1
        ' The port is closed first. Letting go of Form1 makes My.Forms build a new one. Reload
        ' reads back what was last saved, which drops any unsaved changes, and MainForm shows the
        ' new window so it loads them.
        Ui.Disconnect()
        AutoGuider_Port.My.MyProject.Forms.Form1 = Nothing
        Settings.Reload()
        Return Ui.MainForm
    End Function

    <Fact>
    Public Sub SaveSettings_AreRestoredByTheNextStart()
        WithDefaultSettings(Sub()
                                Dim f = Ui.Fresh()
                                f.NumericUpDownSlew.Value = 777
                                f.CheckBoxSlewTime.Checked = True
                                f.CheckBoxFocusTime.Checked = True
                                f.CheckBoxFlipNS.Checked = True
                                f.ComboBoxDelay.SelectedItem = "750"
                                ' The full size is recorded before the window is shrunk, so the
                                ' restore after the next start can be compared with it.
                                Dim size = f.Size
                                f.ShrinkSaveOnExit.PerformClick()
                                f.Shrink.PerformClick()
                                f.AlwaysOnTopToolStripMenuItem.PerformClick()
                                Dim search = AutoGuider_Port.My.MyProject.Forms.Form_Search
                                search.Show()
                                search.SlewMs.Value = 4000
                                search.DelayMS.Value = 700
                                ' The Run focus motors value is set without showing that window.
                                AutoGuider_Port.My.MyProject.Forms.RunFocusMotors.NumericUpDownRun.Value = 2500
                                Ui.SelectPort("COM7")
                                f.SaveSettingsToolStripMenuItem.PerformClick()
                                Assert.EndsWith("Settings saved" & vbCrLf, f.TextBox1.Text)

                                ' Every change made above must come back after a new start.
                                f = NextStart()
                                Assert.Equal(777, f.NumericUpDownSlew.Value)
                                Assert.True(f.CheckBoxSlewTime.Checked And f.CheckBoxFocusTime.Checked And f.CheckBoxFlipNS.Checked)
                                Assert.False(f.CheckBoxFlipEW.Checked)
                                Assert.Equal("750", f.ComboBoxDelay.SelectedItem)
                                ' The window starts shrunk, and restoring it gives back the size
                                ' recorded before the shrink.
                                Assert.Equal("Restore", f.Shrink.Text)
                                f.Shrink.PerformClick()
                                Assert.Equal(size, f.Size)
                                Assert.True(f.TopMost)
                                ' The search window shown before the save is not open after the
                                ' new start, but its two values are kept.
                                Assert.False(search.Visible)
                                search = AutoGuider_Port.My.MyProject.Forms.Form_Search
                                search.Show()
                                Assert.Equal(4000, search.SlewMs.Value)
                                Assert.Equal(700, search.DelayMS.Value)
                                search.Close()
                                Assert.Equal(2500, AutoGuider_Port.My.MyProject.Forms.RunFocusMotors.NumericUpDownRun.Value)
                                Assert.Equal("COM7", f.ToolStripComboBoxCom.SelectedItem)
                            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_CancelStays_NoQuitsWithoutSaving_YesAndClosingSave()
        WithDefaultSettings(Sub()
                                Dim f = Ui.Fresh()
                                f.NumericUpDownSlew.Value = 777
                                ' Cancel at the Exit prompt keeps the window open and the port
                                ' connected.
                                Ui.Answer(DialogResult.Cancel)
                                f.ExitToolStripMenuItem.PerformClick()
                                Assert.True(f.Visible And f.SerialPort1.IsOpen)

                                f.CheckBoxFocusTime.Checked = True
                                f.ButtonIn2.PerformClick()
                                AutoGuider_Port.My.MyProject.Forms.Form_Search.Show()
                                AutoGuider_Port.My.MyProject.Forms.Form_Search.ButtonStart.PerformClick()
                                ' No quits without saving. It still stops the running search,
                                ' which sends the all-stop command, and the timed focus 2 move,
                                ' whose stop comes last.
                                Ui.Answer(DialogResult.No)
                                f.ExitToolStripMenuItem.PerformClick()
                                Assert.True(f.IsDisposed)
                                Assert.Contains("Guide lines all off", f.TextBox1.Text)
                                Assert.EndsWith("Focus 2 stopped" & vbCrLf & vbNewLine, f.TextBox1.Text)
                                f = NextStart()
                                ' Nothing was saved, so the slew time is back at its default of
                                ' 1000.
                                Assert.Equal(1000, f.NumericUpDownSlew.Value)

                                f = Ui.Fresh()
                                f.NumericUpDownSlew.Value = 888
                                f.CheckBoxSlewTime.Checked = True
                                f.ButtonN.PerformClick()
                                ' Yes saves the settings before quitting, after stopping the timed
                                ' North move.
                                Ui.Answer(DialogResult.Yes)
                                f.ExitToolStripMenuItem.PerformClick()
                                Assert.True(f.IsDisposed)
                                Assert.EndsWith("Guide lines all off" & vbCrLf & vbNewLine, f.TextBox1.Text)
                                f = NextStart()
                                Assert.Equal(888, f.NumericUpDownSlew.Value)

                                f.NumericUpDownSlew.Value = 999
                                ' Closing the main window directly also saves: 999 comes back
                                ' after the new start.
                                f.Close()
                                f = NextStart()
                                Assert.Equal(999, f.NumericUpDownSlew.Value)
                            End Sub)
    End Sub

End Class
