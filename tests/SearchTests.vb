''' <summary>The expanding square search of Form_Search, which drives the mount through Form1.</summary>
Public Class SearchTests

    Private Function SearchWindow() As AutoGuider_Port.Form_Search
        Dim search = AutoGuider_Port.My.MyProject.Forms.Form_Search
        search.Show()
        ' Short legs of 300 ms with 500 ms pauses let the search reach its fifth leg within the
        ' timeout.
        search.SlewMs.Value = 300
        search.DelayMS.Value = 500
        Return search
    End Function

    <Fact>
    Public Sub Search_RunsLegsThatGrowAfterEastAndWest_UntilEnd()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   Dim search = SearchWindow()
                   Dim legs As New List(Of String)
                   search.ButtonStart.PerformClick()
                   Assert.Equal(Color.Red, search.LabelN.BackColor)
                   Assert.Contains("North on", f.TextBox1.Text)
                   ' Each status that is not a delay is collected once, in the order it appears,
                   ' until the fifth leg starts.
                   Ui.PumpUntil(Function()
                                    Dim status = search.ToolStripStatusLabel1.Text
                                    If Not status.Contains("Delay") AndAlso Not legs.Contains(status) Then legs.Add(status)
                                    Return status = "North 900"
                                End Function, 15000)
                   ' A leg grows by the slew time after each East and West leg: 300, 300, 600,
                   ' 600, 900.
                   Assert.Equal({"North 300", "East 300", "South 600", "West 600", "North 900"}, legs)
                   Assert.Equal(Color.Red, search.LabelN.BackColor)
                   Assert.Equal(SystemColors.Control, search.LabelW.BackColor)

                   ' Clicking Start a second time stops the search: it sends the all-stop command,
                   ' clears the lamp and stops the timer.
                   search.ButtonStart.PerformClick()
                   Assert.EndsWith("AGF --> Stop" & vbNewLine & "AGF <-- Guide lines all off" & vbCrLf & vbNewLine, f.TextBox1.Text)
                   Assert.Equal("Search stopped", search.ToolStripStatusLabel1.Text)
                   Assert.Equal(SystemColors.Control, search.LabelN.BackColor)
                   Assert.False(search.Timer1.Enabled Or search.SearchRunning)

                   ' After SlewMs is changed with DownButton, Start must run the timer again. The
                   ' final click stops it for later tests.
                   search.SlewMs.DownButton()
                   search.ButtonStart.PerformClick()
                   Assert.True(search.Timer1.Enabled)
                   search.ButtonStart.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingAndDisconnect_EndTheSearch_AndTheValuesComeBackNextTime()
        Ui.Run(Sub()
                   Dim f = Ui.Fresh()
                   Dim search = SearchWindow()
                   search.ButtonStart.PerformClick()
                   ' Closing the window while a search runs sends the all-stop command and stops
                   ' the timer.
                   search.Close()
                   Assert.EndsWith("Guide lines all off" & vbCrLf & vbNewLine, f.TextBox1.Text)
                   Assert.False(search.Timer1.Enabled)

                   search = AutoGuider_Port.My.MyProject.Forms.Form_Search
                   search.Show()
                   ' After reopening, the window shows the values set before it closed.
                   Assert.Equal(300, search.SlewMs.Value)
                   Assert.Equal(500, search.DelayMS.Value)
                   Assert.True(search.ButtonStart.Enabled)
                   search.ButtonStart.PerformClick()
                   ' The log is cleared so that StartsWith can check the stop is the first thing a
                   ' disconnect sends.
                   f.TextBox1.Text = ""
                   Ui.Disconnect()
                   Assert.StartsWith("AGF --> Stop" & vbNewLine & "AGF <-- Guide lines all off", f.TextBox1.Text)
                   ' After the disconnect, Start is also disabled.
                   Assert.False(search.Timer1.Enabled Or search.SearchRunning Or search.ButtonStart.Enabled)
                   search.Close()
               End Sub)
    End Sub

End Class
