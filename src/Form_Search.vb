''' <summary>
''' Runs an expanding square search by sending direction commands through Form1.AP_Command. Four
''' timers act as one-shot leg timers and hand off to each other in a fixed North, East, South, West
''' cycle. Each tick stops its leg, pauses, then starts the next leg and arms the next timer.
''' SearchRunning, MoveDir and SlewDur are shared across the handlers, and the Begin/End button
''' starts or ends the cycle. The slew and delay settings are loaded from Form1 when the form opens
''' and written back when it closes.
''' </summary>
Public Class Form_Search
    ''' <summary>
    ''' True while a search is running; the Begin/End button toggles it, and every timer handler
    ''' checks it before starting the next leg.
    ''' </summary>
    Public SearchRunning As Boolean = False
    ''' <summary>
    ''' Holds the current leg's direction, which is sent as the command and shown in the status
    ''' text. Each tick reads it for its delay message before replacing it with the next direction.
    ''' </summary>
    Dim MoveDir As String
    ''' <summary>
    ''' Holds the current leg length in ms, which is used as the next timer's Interval. It is reset
    ''' to SlewMs on Begin and grows by SlewMs after each East leg and each West leg.
    ''' </summary>
    Dim SlewDur As Integer
    ''' <summary>
    ''' The Run colours highlight the label of the direction now moving, and the NoRun colours
    ''' restore it.
    ''' </summary>
    Dim RunColor As Color = Color.White
    Dim RunBackColor As Color = Color.Red
    Dim NoRunColor As Color = Color.Black
    Dim NoRunBackColor As Color = SystemColors.Control

    Private Sub Form_Search_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SlewMs.Value = Form1.SearchMs
        DelayMS.Value = Form1.SearchDelay
        ' Begin is usable only if the serial port was already open when the form loaded.
        ButtonStart.Enabled = Form1.SerialPort1.IsOpen
    End Sub

    Private Sub Form_Search_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clicking End here disables the timers and sends "Stop" before the settings are saved, so
        ' no leg keeps running after the form closes.
        If SearchRunning Then
            ButtonStart.PerformClick()
        End If
        Form1.SearchMs = SlewMs.Value
        Form1.SearchDelay = DelayMS.Value
    End Sub

    Private Sub ButtonStart_Click(sender As Object, e As EventArgs) Handles ButtonStart.Click
        If SearchRunning Then
            ' Any of the four timers may be armed and any one label lit, so all four are cleared.
            Timer1.Enabled = False
            Timer2.Enabled = False
            Timer3.Enabled = False
            Timer4.Enabled = False
            Form1.AP_Command("Stop")
            LabelN.ForeColor = NoRunColor
            LabelN.BackColor = NoRunBackColor
            LabelS.ForeColor = NoRunColor
            LabelS.BackColor = NoRunBackColor
            LabelE.ForeColor = NoRunColor
            LabelE.BackColor = NoRunBackColor
            LabelW.ForeColor = NoRunColor
            LabelW.BackColor = NoRunBackColor
            SearchRunning = False
            ButtonStart.Text = "Begin"
            ToolStripStatusLabel1.Text = "Search stopped"
        Else
            SearchRunning = True
            ButtonStart.Text = "End"
            ' The first leg runs North for exactly one SlewMs.
            SlewDur = SlewMs.Value
            MoveDir = "North"
            Form1.AP_Command(MoveDir)
            LabelN.ForeColor = RunColor
            LabelN.BackColor = RunBackColor
            ToolStripStatusLabel1.Text = "Search started"
            Timer1.Interval = SlewDur
            Timer1.Enabled = True
            ' Replaces "Search started" at once with the direction and duration of the leg.
            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur
        End If
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes it fire only once per leg.
        Timer1.Enabled = False
        ToolStripStatusLabel1.Text = MoveDir & " Delay " & DelayMS.Value
        Form1.AP_Command("StopN")
        LabelN.ForeColor = NoRunColor
        LabelN.BackColor = NoRunBackColor
        ' Lets the label change paint and a pending End click run before the blocking Sleep. That
        ' click clears SearchRunning, so no further leg starts.
        Application.DoEvents()
        If SearchRunning Then
            Me.Cursor = Cursors.WaitCursor
            ' This blocks the UI thread for DelayMS between legs.
            Threading.Thread.Sleep(DelayMS.Value)
            Me.Cursor = Cursors.Default
            ' The East leg reuses the North leg's duration.
            MoveDir = "East"
            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur
            Form1.AP_Command(MoveDir)
            LabelE.ForeColor = RunColor
            LabelE.BackColor = RunBackColor
            Timer2.Interval = SlewDur
            Timer2.Enabled = True
        End If
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        ToolStripStatusLabel1.Text = MoveDir & " Delay " & DelayMS.Value
        Form1.AP_Command("StopE")
        LabelE.ForeColor = NoRunColor
        LabelE.BackColor = NoRunBackColor
        Application.DoEvents()
        If SearchRunning Then
            Me.Cursor = Cursors.WaitCursor
            Threading.Thread.Sleep(DelayMS.Value)
            Me.Cursor = Cursors.Default
            MoveDir = "South"
            ' With SlewMs 1000, the legs run N 1000, E 1000, S 2000, W 2000, N 3000, and so on.
            SlewDur += SlewMs.Value
            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur
            Form1.AP_Command(MoveDir)
            LabelS.ForeColor = RunColor
            LabelS.BackColor = RunBackColor
            Timer3.Interval = SlewDur
            Timer3.Enabled = True
        End If
    End Sub
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        ToolStripStatusLabel1.Text = MoveDir & " Delay " & DelayMS.Value
        Form1.AP_Command("StopS")
        LabelS.ForeColor = NoRunColor
        LabelS.BackColor = NoRunBackColor
        Application.DoEvents()
        If SearchRunning Then
            Me.Cursor = Cursors.WaitCursor
            Threading.Thread.Sleep(DelayMS.Value)
            Me.Cursor = Cursors.Default
            ' The West leg reuses the South leg's duration.
            MoveDir = "West"
            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur
            Form1.AP_Command(MoveDir)
            LabelW.ForeColor = RunColor
            LabelW.BackColor = RunBackColor
            Timer4.Interval = SlewDur
            Timer4.Enabled = True
        End If
    End Sub
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        Timer4.Enabled = False
        ToolStripStatusLabel1.Text = MoveDir & " Delay " & DelayMS.Value
        Form1.AP_Command("StopW")
        LabelW.ForeColor = NoRunColor
        LabelW.BackColor = NoRunBackColor
        Application.DoEvents()
        If SearchRunning Then
            Me.Cursor = Cursors.WaitCursor
            Threading.Thread.Sleep(DelayMS.Value)
            Me.Cursor = Cursors.Default
            MoveDir = "North"
            ' The duration grows again, so the pattern keeps spiralling outward until End is
            ' clicked.
            SlewDur += SlewMs.Value
            ToolStripStatusLabel1.Text = MoveDir & " " & SlewDur
            Form1.AP_Command(MoveDir)
            LabelN.ForeColor = RunColor
            LabelN.BackColor = RunBackColor
            Timer1.Interval = SlewDur
            Timer1.Enabled = True
        End If
    End Sub

End Class
