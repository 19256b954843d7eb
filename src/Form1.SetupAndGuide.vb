' Sets up the main window from saved settings, lists COM ports found through WMI, opens and closes
' the serial port, saves settings on exit, and handles timed or held guide moves and keyboard
' guiding. Form1_Load restores the settings and fills ToolStripComboBoxCom. Connect takes the port
' name from the selected entry and toggles between connecting and disconnecting. StopAny is called
' before the port closes so that stop commands can still be sent. Timed moves start from the Click
' handlers, which arm a direction timer and a progress timer; held moves start on MouseDown or
' KeyDown and end on MouseUp.
Option Explicit On
Imports System.Threading
Imports System.Media
Imports System.Timers
Imports System.IO
Imports System.IO.Ports
Imports System.Management
Imports System.ComponentModel 'ISynchronizeInvoke class

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. It applies the saved settings to the controls, builds the
    ''' port list and moves KeyControl over the dummy button.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CH As Integer = 0
        Dim Cut As Integer = 0
        Dim DeviceName As String
        Dim NumPorts As Integer = 0
        Dim hgt As Integer = 0
        Dim wid As Integer = 0
        Dim rLeft As Integer
        Dim rTop As Integer
        Dim rWidth As Integer
        Dim rHeight As Integer
        Dim rText As String
        Dim rTooltip As String
        Dim ComPort As String
        Dim PortEntries As List(Of String)
        Dim VersionText As String

        'Write App & File version to LabelVer
        LabelVer.Text = "v" + Version
        VersionText = "Version " + Version + Version_Date
        ToolTip1.SetToolTip(LabelVer, VersionText)
        AboutBox1.LabelVersion.Text = VersionText

        'Upgrade Old settings
        If My.Settings.NeedUpgrade Then
            ' The upgrade runs before any setting is read below, so values carried over from an
            ' earlier settings store are used. SaveSettings clears NeedUpgrade, so the upgrade
            ' only repeats until the first save.
            My.Settings.Upgrade()
        End If

        'Set NorthSouth buttons
        CheckBoxFlipNS.Checked = My.Settings.NSbuttons
        CheckBoxFlipEW.Checked = My.Settings.EWbuttons

        'Set Buttons to the same colors.
        ButtonN.BackColor = ButtonDefColor
        ButtonS.BackColor = ButtonDefColor
        ButtonE.BackColor = ButtonDefColor
        ButtonW.BackColor = ButtonDefColor
        ButtonSlewStop.BackColor = ButtonDefColor
        ButtonHome.BackColor = ButtonDefColor
        ButtonIn.BackColor = ButtonDefColor
        ButtonOut.BackColor = ButtonDefColor
        ButtonFocusStop.BackColor = ButtonDefColor
        ButtonHomeF.BackColor = ButtonDefColor
        ButtonIn2.BackColor = ButtonDefColor
        ButtonOut2.BackColor = ButtonDefColor
        ButtonFocusStop2.BackColor = ButtonDefColor
        ButtonHomeF2.BackColor = ButtonDefColor


        'This moves the KeyButton software componant to the dummy button's location, etc...
        rLeft = ButtonKeyboardDummy.Location.X
        rTop = ButtonKeyboardDummy.Location.Y
        rWidth = ButtonKeyboardDummy.Size.Width
        rHeight = ButtonKeyboardDummy.Size.Height
        rText = ButtonKeyboardDummy.Text
        rTooltip = ToolTip1.GetToolTip(ButtonKeyboardDummy)

        'Set dimensions
        KeyControl.Size = New Size(rWidth, rHeight)
        KeyControl.Location = New Point(rLeft, rTop)
        KeyControl.Text = rText
        KeyControl.BackColor = ButtonDefColor
        ' KeyControl copies the dummy button's bounds, text and tooltip, and is added to this
        ' form's own Controls.
        Me.Controls.Add(KeyControl)
        ToolTip1.SetToolTip(KeyControl, rTooltip)
        'Bring to the top so that the key captures everything!!!
        KeyControl.BringToFront()

        ' The guide and focus groups stay disabled until Connect opens the port, and Connect
        ' disables them again on disconnect.
        GroupBox1.Enabled = False
        GroupBox5.Enabled = False

        PortEntries = New List(Of String)
        ' Any exception during the WMI query or the list building is swallowed. If the query
        ' fails, the combo then holds only the separator and the COM1 to COM255 entries added
        ' below.
        Try
            ' Get Queries object from root\CIMV2 namespace
            Dim searcher As New ManagementObjectSearcher( _
              "root\CIMV2", "SELECT * FROM Win32_PnPEntity")
            Dim queryCollection As ManagementObjectCollection = searcher.Get
            For Each m As ManagementObject In queryCollection
                DeviceName = m("Name")
                ' InStr is 1-based, so CH is the position of "(" in a name such as "USB Serial
                ' Port (COM3)": CH = 17, the first ")" after it gives Cut = 22, and the entry
                ' becomes "COM3     USB Serial Port".
                CH = InStr(DeviceName, "(COM", CompareMethod.Binary)
                ' Devices whose Status is not "OK" are skipped by forcing CH to 0.
                If m("Status") <> "OK" Then CH = 0
                If CH > 0 Then
                    Cut = InStr(CH, DeviceName, ")", CompareMethod.Binary)
                    ' The port name goes first, followed by five spaces, so Connect can take it
                    ' back with Left(..., 6) and Trim. Trim also drops the space before "(".
                    PortEntries.Add(Mid(DeviceName, CH + 1, Cut - CH - 1) + "     " + Trim(Mid(DeviceName, 1, CH - 1)))
                End If
            Next
            ' The sort compares whole strings, so "COM10 ..." sorts before "COM3 ..." because '1'
            ' comes before '3'.
            PortEntries.Sort()

            For CH = 0 To PortEntries.Count - 1
                ToolStripComboBoxCom.Items.Add(PortEntries.Item(CH))
            Next
        Catch
        End Try
        If ToolStripComboBoxCom.Items.Count > 0 Then
            ToolStripComboBoxCom.SelectedIndex = 0
        End If

        ToolStripComboBoxCom.Items.Add("_____")
        ' NumPorts is the index that the first appended "COM1" entry will take. For example, with
        ' two detected ports the separator sits at 2 and NumPorts is 3. That entry becomes the
        ' default selection when the saved port is not found, and it replaces the selection made
        ' just above.
        NumPorts = ToolStripComboBoxCom.Items.Count

        For CH = 1 To 255 'add additional ports from 1-255 at the end.
            ToolStripComboBoxCom.Items.Add("COM" + CH.ToString())
        Next CH

        'Set com port from previous use
        ComPort = My.Settings.ComPort
        ' The saved value is the full item text written by SaveSettings, so it only matches a
        ' detected entry whose description is unchanged; a plain "COM7" matches an appended entry.
        ' If several entries match, the last one wins.
        For CH = 0 To (ToolStripComboBoxCom.Items.Count - 1)
            If ComPort = CStr(ToolStripComboBoxCom.Items(CH)) Then
                NumPorts = CH
            End If
        Next

        ToolStripComboBoxCom.SelectedIndex = NumPorts
        ' The drop-down is widened to fit the longest description instead of clipping it.
        ToolStripComboBoxCom.DropDownWidth = GetLongestItemWidth(Me.ToolStripComboBoxCom)

        'Set form size
        hgt = My.Settings.SizeHeight()
        wid = My.Settings.SizeWidth()
        ' A saved size of zero or less keeps the designer size.
        If hgt > 0 Then
            Me.Height = hgt
        End If
        If wid > 0 Then
            Me.Width = wid
        End If

        ' NumericUpDown throws if a saved value is outside its Minimum to Maximum range.
        NumericUpDownSlew.Value = My.Settings.SlewMs
        CheckBoxSlewTime.Checked = My.Settings.TimedGuide
        NumericUpDownFocus.Value = My.Settings.FocusMs
        CheckBoxFocusTime.Checked = My.Settings.TimedFocus
        ReadDelay = My.Settings.ReadDelay
        ' The delay combo is restored by index; Connect later reads the selected item's text as
        ' milliseconds.
        ComboBoxDelay.SelectedIndex = My.Settings.DelayFirstCmd

        TextBoxNScount.ReadOnly = True
        TextBoxEWcount.ReadOnly = True
        TextBoxIOcount.ReadOnly = True

        If My.Settings.TopAlways Then
            ' The menu item is clicked rather than set directly, so its own Click handler applies
            ' the setting.
            AlwaysOnTopToolStripMenuItem.PerformClick()
        End If
        Cmd = "No commands sent"

        ' ButtonGuideColor must be loaded before KeyControl.PerformClick below, because
        ' KeyControl_Click paints with it.
        ButtonGuideColor = My.Settings.GuideColor
        ShrinkSaveOnExit.Checked = My.Settings.ShrinkSave
        RunFocusMotors.NumericUpDownRun.Value = My.Settings.MotorRun
        RunFocusMotors.NumericUpDownDelay.Value = My.Settings.MotorDelay

        If My.Settings.ShrinkForm Then
            Shrink.PerformClick()
        End If
        SearchMs = My.Settings.SearchMs
        SearchDelay = My.Settings.SearchDelay

        ' Clicking KeyControl gives it the guide colour through KeyControl_Click.
        KeyControl.PerformClick()

    End Sub

    ''' <summary>
    ''' Measures every item's text in the combo's font on a throwaway 1x1 bitmap Graphics and
    ''' returns the widest result. The vertical scroll bar width is added when there are more items
    ''' than MaxDropDownItems, because the list will then scroll.
    ''' </summary>
    Private Function GetLongestItemWidth(ByVal combo As ToolStripComboBox) As Integer
        Dim longest_width As Integer
        Dim bmp As New Bitmap(1, 1)
        Dim g As Graphics = Graphics.FromImage(bmp)
        For Each item_obj As Object In combo.Items
            Dim item_txt As String = item_obj.ToString()
            Dim item_width As Integer = CInt(g.MeasureString(item_txt, combo.Font).Width)
            If item_width > longest_width Then longest_width = item_width
        Next
        g.Dispose()
        bmp.Dispose()

        If combo.Items.Count > combo.MaxDropDownItems Then _
            longest_width += SystemInformation.VerticalScrollBarWidth
        Return longest_width
    End Function

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        Call Connect()
    End Sub

    ''' <summary>
    ''' Toggles the connection: opens the selected port when it is closed, and otherwise stops all
    ''' activity and closes it.
    ''' </summary>
    Private Sub Connect()
        Dim sp As String
        ' Entries start with the port name, so the first six characters trimmed give it. "COM3
        ' USB Serial Port" gives "COM3", "COM123   ..." gives "COM123", and an appended "COM7"
        ' gives "COM7". A name longer than six characters would be cut.
        sp = Trim(Strings.Left(ToolStripComboBoxCom.Items(ToolStripComboBoxCom.SelectedIndex), 6))

        If Not SerialPort1.IsOpen Then
            SerialPort1.PortName = sp
            ' Setting SelectedText writes at TextBox1's caret as a log line. DoEvents lets it
            ' repaint before Open blocks.
            TextBox1.SelectedText = "Opening " & SerialPort1.PortName & vbCrLf
            Application.DoEvents()
            ' From here any error, including a failed Open, jumps to ErrHandle, which only logs
            ' Err.Description. After a failed Open the groups stay disabled and the menu still
            ' reads Connect.
            On Error GoTo ErrHandle

            SerialPort1.Open()

            Dim delay As Integer
            ' The combo item text is converted to milliseconds, e.g. "500" gives 500. With nothing
            ' selected CInt(Nothing) is 0, so there is no delay.
            delay = CInt(ComboBoxDelay.SelectedItem)
            If delay > 0 Then
                TextBox1.SelectedText = "Delaying 1st read by " & CStr(delay) & "ms" + vbCrLf
                Application.DoEvents()
                Threading.Thread.Sleep(delay)
            End If

            ' Discards whatever arrived while opening or delaying, so it is not mixed into the
            ' reply to the first command.
            SerialPort1.ReadExisting()
            ConnectToolStripMenuItem.Text = "Disconnect"
            TextBox1.SelectedText = "Connected " & SerialPort1.PortName & vbCrLf
            GroupBox1.Enabled = True
            GroupBox5.Enabled = True
            Form_Search.ButtonStart.Enabled = True
            ' The position counters are zeroed only when the port differs from the one last closed
            ' (PrevSerialPort is set on disconnect), so reconnecting the same port keeps them.
            If SerialPort1.PortName <> PrevSerialPort Then
                ZeroCounterFocus()
                ZeroCounterFocus2()
                ZeroCounterNS()
                ZeroCounterEW()
            End If
            RunFocusMotors.ButtonMotor1.Enabled = True
            RunFocusMotors.ButtonMotor2.Enabled = True

            ' The first command is sent only after the buffer flush and the optional delay.
            SendCmdResp(":V#")
            Exit Sub
        Else
            ' A running search is stopped through its toggling Start button, and StopAny follows.
            ' Both happen before Close, while stop commands can still go out.
            If Form_Search.SearchRunning Then
                Form_Search.ButtonStart.PerformClick()
            End If
            StopAny()
            PrevSerialPort = SerialPort1.PortName
            SerialPort1.Close()
            ConnectToolStripMenuItem.Text = "Connect"
            TextBox1.SelectedText = "Disconnected " & SerialPort1.PortName & vbCrLf
            GroupBox1.Enabled = False
            GroupBox5.Enabled = False
            Form_Search.ButtonStart.Enabled = False
            RunFocusMotors.ButtonMotor1.Enabled = False
            RunFocusMotors.ButtonMotor2.Enabled = False
            Exit Sub
        End If

ErrHandle:
        TextBox1.SelectedText = Err.Description & vbCrLf
        Exit Sub

    End Sub

    ''' <summary>
    ''' Yes saves settings and No skips saving; Cancel returns and leaves the app running. Both exit
    ''' paths set ExitButtonPressed so that Form1_FormClosing does not save again.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim answer As DialogResult
        answer = MessageBox.Show("Save settings?", "AGF AutoGuider Focuser Control", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        Select Case answer
            Case DialogResult.Yes
                SaveSettings()
                ' Moves are stopped while the port is still open to send the stop commands.
                StopAny()
                If SerialPort1.IsOpen Then SerialPort1.Close()
                ExitButtonPressed = True
                Application.Exit()
            Case DialogResult.No
                ' SaveSettings closes the Search window for Yes. Closing it ends a running search
                ' while the port is open, and before Application.Exit disposes this form.
                If Form_Search.Visible Then Form_Search.Close()
                StopAny()
                If SerialPort1.IsOpen Then SerialPort1.Close()
                ExitButtonPressed = True
                Application.Exit()
            Case DialogResult.Cancel
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Runs on every close, including the one caused by Application.Exit. Moves are stopped first,
    ''' and settings are saved only when the Exit menu did not already handle it.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        StopAny()


        'Shrink Width back for saving
        If Shrink_Width Then
            ' Clicking Shrink restores the full width. Shrink_Width is then set back to True so
            ' that SaveSettings stores the pre-shrink size and records the shrunk state for the
            ' next load.
            Shrink.PerformClick()
            Shrink_Width = True
        End If
        If ExitButtonPressed = False Then
            SaveSettings()
        End If

    End Sub

    Private Sub SaveSettings()

        ' While shrunk, the size that Restore puts back is saved.
        My.Settings.SizeHeight = If(Shrink_Width, Form_Height_Save, Me.Height)
        My.Settings.SizeWidth = If(Shrink_Width, Form_Width_Save, Me.Width)
        ' The full entry text is stored, including the description, which Form1_Load then compares
        ' against the new list.
        My.Settings.ComPort = ToolStripComboBoxCom.Items(ToolStripComboBoxCom.SelectedIndex)
        My.Settings.SlewMs = NumericUpDownSlew.Value
        My.Settings.FocusMs = NumericUpDownFocus.Value
        My.Settings.TimedGuide = CheckBoxSlewTime.Checked
        My.Settings.TimedFocus = CheckBoxFocusTime.Checked
        My.Settings.TopAlways = AlwaysOnTopToolStripMenuItem.Checked
        My.Settings.NSbuttons = CheckBoxFlipNS.Checked
        My.Settings.EWbuttons = CheckBoxFlipEW.Checked
        My.Settings.GuideColor = ButtonGuideColor
        My.Settings.DelayFirstCmd = ComboBoxDelay.SelectedIndex
        My.Settings.ShrinkSave = ShrinkSaveOnExit.Checked
        ' ShrinkForm is True only when the save-shrink option is checked and the form is currently
        ' shrunk.
        If ShrinkSaveOnExit.Checked Then My.Settings.ShrinkForm = Shrink_Width Else My.Settings.ShrinkForm = False
        My.Settings.MotorRun = RunFocusMotors.NumericUpDownRun.Value
        My.Settings.MotorDelay = RunFocusMotors.NumericUpDownDelay.Value
        If Form_Search.Visible Then Form_Search.Close()
        My.Settings.SearchMs = SearchMs
        My.Settings.SearchDelay = SearchDelay
        ' Cleared so that the next start does not call Upgrade again.
        My.Settings.NeedUpgrade = False
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Clicks each stop button only when something in its group is active, so nothing is sent while
    ''' idle. Timers cover the two guide axes and both focusers; the Run Focus Motors flags are
    ''' stopped through their own toggle buttons, and playback through ButtonPlayStop.
    ''' </summary>
    Private Sub StopAny()
        If TimerN.Enabled Or TimerS.Enabled Or TimerE.Enabled Or TimerW.Enabled Or
            TimerHomeN.Enabled Or TimerHomeS.Enabled Or TimerHomeE.Enabled Or TimerHomeW.Enabled Then
            ButtonSlewStop.PerformClick()
        End If
        If TimerI.Enabled Or TimerO.Enabled Or TimerHomeI.Enabled Or TimerHomeO.Enabled Or RunFocusMotors.Motor1Run Then
            ButtonFocusStop.PerformClick()
            If RunFocusMotors.Motor1Run Then RunFocusMotors.ButtonMotor1.PerformClick()
        End If
        If TimerI2.Enabled Or TimerO2.Enabled Or TimerHomeI2.Enabled Or TimerHomeO2.Enabled Or RunFocusMotors.Motor2Run Then
            ButtonFocusStop2.PerformClick()
            If RunFocusMotors.Motor2Run Then RunFocusMotors.ButtonMotor2.PerformClick()
        End If
        If Playback Then ButtonPlayStop.PerformClick()
    End Sub

    ''' <summary>
    ''' Disables every move, home and progress timer on both guide axes, then sends a single "Stop"
    ''' for all of them.
    ''' </summary>
    Private Sub ButtonSlewStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSlewStop.Click
        TimerN.Enabled = False
        TimerS.Enabled = False
        TimerE.Enabled = False
        TimerW.Enabled = False
        TimerHomeN.Enabled = False
        TimerHomeS.Enabled = False
        TimerHomeE.Enabled = False
        TimerHomeW.Enabled = False

        TimerProgN.Enabled = False
        TimerProgS.Enabled = False
        TimerProgE.Enabled = False
        TimerProgW.Enabled = False
        AP_Command("Stop")
    End Sub

    ''' <summary>
    ''' In timed mode, starts a north move lasting NumericUpDownSlew milliseconds. An active south
    ''' move is stopped first. Without the flip, count 1000 and time 500 give NSrealCount 1500, and
    ''' with the flip 500. ProgN counts progress ticks minus one, e.g. 500 / 100 - 1 = 4. Held mode
    ''' is handled by MouseDown and MouseUp, and this Click does nothing then.
    ''' </summary>
    Private Sub ButtonN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonN.Click

        If CheckBoxSlewTime.Checked Then
            If TimerS.Enabled Then
                AP_Command("StopS")
            End If
            SlewTime = NumericUpDownSlew.Value
            If Not CheckBoxFlipNS.Checked Then
                NSrealCount = NorthSouthCount + SlewTime
            Else
                NSrealCount = NorthSouthCount - SlewTime
            End If
            AP_Command("North")
            TimerN.Interval = SlewTime
            TimerN.Enabled = True
            TimerS.Enabled = False
            TimerProgS.Enabled = False
            ProgN = ((SlewTime / TimerProgN.Interval) - 1)
            TimerProgN.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The south counterpart of ButtonN_Click. Without the flip, NSrealCount decreases: count 1000
    ''' and time 500 give 500. Any running north timers are stopped.
    ''' </summary>
    Private Sub ButtonS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS.Click
        If CheckBoxSlewTime.Checked Then
            If TimerN.Enabled Then
                AP_Command("StopN")
            End If
            SlewTime = NumericUpDownSlew.Value
            If Not CheckBoxFlipNS.Checked Then
                NSrealCount = NorthSouthCount - SlewTime
            Else
                NSrealCount = NorthSouthCount + SlewTime
            End If
            AP_Command("South")
            TimerS.Interval = SlewTime
            TimerS.Enabled = True
            TimerN.Enabled = False
            TimerProgN.Enabled = False
            ProgS = ((SlewTime / TimerProgS.Interval) - 1)
            TimerProgS.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A timed west move. Without the flip, EWrealCount decreases by the slew time; an active east
    ''' move is stopped first.
    ''' </summary>
    Private Sub ButtonW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonW.Click
        If CheckBoxSlewTime.Checked Then
            If TimerE.Enabled Then
                AP_Command("StopE")
            End If
            SlewTime = NumericUpDownSlew.Value
            If Not CheckBoxFlipEW.Checked Then
                EWrealCount = EastWestCount - SlewTime
            Else
                EWrealCount = EastWestCount + SlewTime
            End If
            AP_Command("West")
            TimerW.Interval = SlewTime
            TimerW.Enabled = True
            TimerE.Enabled = False
            TimerProgE.Enabled = False
            ProgW = ((SlewTime / TimerProgW.Interval) - 1)
            TimerProgW.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A timed east move. Without the flip, EWrealCount increases, e.g. 200 + 300 = 500; an active
    ''' west move is stopped first.
    ''' </summary>
    Private Sub ButtonE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonE.Click
        If CheckBoxSlewTime.Checked Then
            If TimerW.Enabled Then
                AP_Command("StopW")
            End If
            SlewTime = NumericUpDownSlew.Value
            If Not CheckBoxFlipEW.Checked Then
                EWrealCount = EastWestCount + SlewTime
            Else
                EWrealCount = EastWestCount - SlewTime
            End If
            AP_Command("East")
            TimerE.Interval = SlewTime
            TimerE.Enabled = True
            TimerW.Enabled = False
            TimerProgW.Enabled = False
            ProgE = ((SlewTime / TimerProgE.Interval) - 1)
            TimerProgE.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Held moves start on MouseDown and end on MouseUp only when timed mode is off. Click still
    ''' fires after MouseUp but returns at once in that mode.
    ''' </summary>
    Private Sub ButtonE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonE.MouseDown
        If Not CheckBoxSlewTime.Checked Then
            ProgEstart()
        End If
    End Sub

    Private Sub ButtonE_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonE.MouseUp
        If Not CheckBoxSlewTime.Checked Then
            progEend()
        End If
    End Sub

    Private Sub ButtonN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonN.MouseDown
        If Not CheckBoxSlewTime.Checked Then
            ProgNstart()
        End If
    End Sub

    Private Sub ButtonN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonN.MouseUp
        If Not CheckBoxSlewTime.Checked Then
            ProgNend()
        End If
    End Sub

    Private Sub ButtonS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonS.MouseDown
        If Not CheckBoxSlewTime.Checked Then
            ProgSstart()
        End If
    End Sub

    Private Sub ButtonS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonS.MouseUp
        If Not CheckBoxSlewTime.Checked Then
            progSend()
        End If
    End Sub

    Private Sub ButtonW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonW.MouseDown
        If Not CheckBoxSlewTime.Checked Then
            ProgWstart()
        End If
    End Sub

    Private Sub ButtonW_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonW.MouseUp
        If Not CheckBoxSlewTime.Checked Then
            progWend()
        End If
    End Sub

    ''' <summary>
    ''' The guide colour shows that KeyControl has focus and is capturing keys; LostFocus restores
    ''' the default colour.
    ''' </summary>
    Private Sub KeyControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyControl.Click
        KeyControl.BackColor = ButtonGuideColor
    End Sub

    Private Sub KeyControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyControl.LostFocus
        KeyControl.BackColor = ButtonDefColor
    End Sub

    ''' <summary>
    ''' Starts held moves from the keyboard. KeyHeld blocks auto-repeated KeyDown events, so only
    ''' the first press starts a move. Any key other than Alt sets KeyHeld, even a key with no
    ''' mapping. While IgnoreKey is True, every KeyDown is ignored.
    ''' </summary>
    Private Sub KeyControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyControl.KeyDown
        If Not IgnoreKey Then
            If Not KeyHeld Then
                ' Keys.Menu is the Alt key; it sets IgnoreKey instead of starting a move.
                If e.KeyCode = Keys.Menu Then
                    IgnoreKey = True
                Else
                    IgnoreKey = False
                    ' Guide keys act only when timed guiding is off, and focus keys only when
                    ' timed focus is off. The two checks are independent, so one setting does not
                    ' block the other.
                    If Not CheckBoxSlewTime.Checked Then
                        Select Case e.KeyCode
                            Case Keys.Down, Keys.NumPad2
                                ProgSstart()
                            Case Keys.Up, Keys.NumPad5
                                ProgNstart()
                            Case Keys.Right, Keys.NumPad3
                                ProgEstart()
                            Case Keys.Left, Keys.NumPad1
                                ProgWstart()
                        End Select
                    End If


                    If Not CheckBoxFocusTime.Checked Then
                        Select Case e.KeyCode
                            Case Keys.PageUp, Keys.NumPad4
                                ProgIstart()
                            Case Keys.PageDown, Keys.NumPad6
                                ProgOstart()
                            Case Keys.F1, Keys.NumPad7
                                ProgIstart2()
                            Case Keys.F2, Keys.NumPad9
                                ProgOstart2()
                        End Select
                    End If
                    KeyHeld = True
                End If
            End If
        End If

    End Sub

End Class
