''' <summary>
''' Builds the main window the way a new start does and checks what it shows before any connect. It
''' disconnects, lets go of the default Form1 so that MainForm creates a new one, and pumps briefly
''' so loading can finish. It then checks the title, the version label, the label's tooltip and the
''' About box version, which must match each other. The port list must hold the "_____" entry and
''' end with COM255, and GroupBox1 and GroupBox5 must both be disabled.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_ShowsVersionAndPortListWithGroupsDisabled()
        Ui.Run(Sub()
                   ' A new main window, as at start: My.Forms makes one again once the old one is let go.
                   Ui.Disconnect()
                   AutoGuider_Port.My.MyProject.Forms.Form1 = Nothing
                   Dim f = Ui.MainForm
                   Ui.Pump(100)
                   Assert.Equal("AutoGuider and Focuser Control", f.Text)
                   Assert.Equal("v5.0 ", f.LabelVer.Text)
                   Assert.Equal("Version 5.0  3-Mar-2023", f.ToolTip1.GetToolTip(f.LabelVer))
                   Assert.Equal("Version 5.0  3-Mar-2023", AutoGuider_Port.My.MyProject.Forms.AboutBox1.LabelVersion.Text)
                   Assert.Contains("_____", f.ToolStripComboBoxCom.Items.Cast(Of String))
                   Assert.Equal("COM255", f.ToolStripComboBoxCom.Items(f.ToolStripComboBoxCom.Items.Count - 1))
                   Assert.False(f.GroupBox1.Enabled)
                   Assert.False(f.GroupBox5.Enabled)
               End Sub)
    End Sub

End Class
