Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one thread, as the program runs on its one UI thread: My.Forms keeps
''' one default instance of each form per thread, and the forms' timers tick only while that
''' thread pumps its messages.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()
    Private LastLine As String

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each job In Work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(120000) Then Throw New TimeoutException("The UI thread did not finish the test")
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The program's own main window, as My.Forms creates it, shown and so loaded.</summary>
    Public ReadOnly Property MainForm As AutoGuider_Port.Form1
        Get
            AutoGuider_Port.My.MyProject.Forms.Form1.Show()
            Return AutoGuider_Port.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' The main window shown and connected to the controller stand-in on COM3, which the test command
    ''' serves in the tests' folder.
    ''' </summary>
    Public Function Connected() As AutoGuider_Port.Form1
        Dim f = MainForm
        If Not f.SerialPort1.IsOpen Then
            ' After a disconnect the stand-in serves a fresh line under a new link, which a Connect
            ' at once would otherwise miss.
            Dim line As String = Nothing
            Assert.True(PumpUntil(Function()
                                      line = LinkMade()
                                      Return line IsNot Nothing AndAlso line <> LastLine AndAlso IO.File.Exists("COM3")
                                  End Function), "no fresh line on COM3")
            LastLine = line
            SelectPort("COM3")
            f.ConnectToolStripMenuItem.PerformClick()
            Assert.True(f.SerialPort1.IsOpen, f.TextBox1.Text)
        End If
        Return f
    End Function

    Public Sub Disconnect()
        If MainForm.SerialPort1.IsOpen Then MainForm.ConnectToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Connected, with the status text cleared, timed moves, R. NS and R. EW off, and every counter
    ''' at zero.
    ''' </summary>
    Public Function Fresh() As AutoGuider_Port.Form1
        Dim f = Connected()
        f.CheckBoxSlewTime.Checked = False
        f.CheckBoxFocusTime.Checked = False
        f.CheckBoxFlipNS.Checked = False
        f.CheckBoxFlipEW.Checked = False
        f.ButtonClearSlew.PerformClick()
        f.ButtonClearFocus.PerformClick()
        f.ButtonClearFocus2.PerformClick()
        f.TextBox1.Text = ""
        Return f
    End Function

    ''' <summary>
    ''' Answers the next modal window (message box or dialog) as a user would, once it is up: first
    ''' the given step, then the given result.
    ''' </summary>
    Public Sub Answer(result As DialogResult, Optional first As Action = Nothing)
        Dim watch As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   Dim modal = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(form) form.Modal)
                                   If modal Is Nothing Then Return
                                   watch.Dispose()
                                   If first IsNot Nothing Then first()
                                   modal.DialogResult = result
                               End Sub
        watch.Start()
    End Sub

    ''' <summary>The Timed Focus ms box, which the form keeps Private.</summary>
    Public WriteOnly Property FocusMs As Integer
        Set(value As Integer)
            CType(MainForm.Controls.Find("NumericUpDownFocus", True)(0), NumericUpDown).Value = value
        End Set
    End Property

    ''' <summary>The number a counter box shows, without its direction.</summary>
    Public Function Count(box As TextBox) As Integer
        Return CInt(box.Text.Split(" "c)(0))
    End Function

    ''' <summary>Pumps until the status text holds the given line.</summary>
    Public Sub AwaitText(line As String, Optional timeoutMs As Integer = 5000)
        Assert.True(PumpUntil(Function() MainForm.TextBox1.Text.Contains(line), timeoutMs), "no """ & line & """ in: " & MainForm.TextBox1.Text)
    End Sub

    Public Sub SelectPort(name As String)
        MainForm.ToolStripComboBoxCom.SelectedIndex = MainForm.ToolStripComboBoxCom.Items.IndexOf(name)
    End Sub

    <Runtime.InteropServices.DllImport("libc")>
    Private Function lstat(path As String, buffer As Byte()) As Integer
    End Function

    ''' <summary>
    ''' The link COM3 itself, told apart by its inode and the time it was made (st_ino, st_mtim on
    ''' x86-64), as a freed inode can come back at once; Nothing when there is no link.
    ''' </summary>
    Private Function LinkMade() As String
        Dim buffer(255) As Byte
        If lstat("COM3", buffer) <> 0 Then Return Nothing
        Return BitConverter.ToInt64(buffer, 8) & "@" & BitConverter.ToInt64(buffer, 88) & "." & BitConverter.ToInt64(buffer, 96)
    End Function

    ''' <summary>Pumps messages until the condition holds or the time runs out.</summary>
    Public Function PumpUntil(condition As Func(Of Boolean), Optional timeoutMs As Integer = 5000) As Boolean
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(5)
        Loop While watch.ElapsedMilliseconds < timeoutMs
        Return condition()
    End Function

    ''' <summary>Presses the mouse on a button, as a user holding it down; Release lets it go.</summary>
    Public Sub Press(button As Control)
        Raise(button, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Public Sub Release(button As Control)
        Raise(button, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>
    ''' Holds a button down for about the given time and returns how long it was held in ms. The move
    ''' runs from the press, whose command is answered before the button is let go.
    ''' </summary>
    Public Function Hold(button As Control, ms As Integer) As Long
        Dim held = Diagnostics.Stopwatch.StartNew()
        Press(button)
        Pump(ms)
        Dim heldMs = held.ElapsedMilliseconds
        Release(button)
        Return heldMs
    End Function

    ''' <summary>Presses and lets go a key on KeyControl, the button that takes the keys.</summary>
    Public Sub Key(code As Keys, Optional heldMs As Integer = 0)
        KeyDown(code)
        Pump(heldMs)
        KeyUp(code)
    End Sub

    Public Sub KeyDown(code As Keys)
        Raise(KeyControl, "OnKeyDown", New KeyEventArgs(code))
    End Sub

    Public Sub KeyUp(code As Keys)
        Raise(KeyControl, "OnKeyUp", New KeyEventArgs(code))
    End Sub

    Private Function KeyControl() As Object
        Return GetType(AutoGuider_Port.Form1).GetProperty("KeyControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(MainForm)
    End Function

    Private Sub Raise(target As Object, handler As String, e As EventArgs)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Public Sub Pump(ms As Integer)
        PumpUntil(Function() False, ms)
    End Sub
End Module
