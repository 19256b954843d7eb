Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.IO.Ports
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripComboBoxCom As ToolStripComboBox
    Friend WithEvents ConnectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ProgramToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents AlwaysOnTopToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents TimerN As Timer
    Friend WithEvents TimerE As Timer
    Friend WithEvents TimerS As Timer
    Friend WithEvents TimerW As Timer
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ButtonClearSlew As Button
    Friend WithEvents ButtonW As Button
    Friend WithEvents ButtonSlewStop As Button
    Friend WithEvents ButtonE As Button
    Friend WithEvents ButtonS As Button
    Friend WithEvents ButtonN As Button
    Friend WithEvents ButtonHome As Button
    Friend WithEvents TimerHomeN As Timer
    Friend WithEvents TimerHomeS As Timer
    Friend WithEvents TimerHomeE As Timer
    Friend WithEvents TimerHomeW As Timer
    Friend WithEvents TimerProgN As Timer
    Friend WithEvents TimerProgS As Timer
    Friend WithEvents TimerProgE As Timer
    Friend WithEvents TimerProgW As Timer
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents NumericUpDownSlew As NumericUpDown
    Friend WithEvents CheckBoxSlewTime As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TextBoxEWcount As TextBox
    Friend WithEvents TextBoxNScount As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents ButtonIn As Button
    Friend WithEvents ButtonOut As Button
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents TextBoxIOcount As TextBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBoxFocusTime As CheckBox
    Friend WithEvents ButtonClearFocus As Button
    Friend WithEvents ButtonHomeF As Button
    Friend WithEvents TimerProgI As Timer
    Friend WithEvents TimerProgO As Timer
    Friend WithEvents TimerHomeI As Timer
    Friend WithEvents TimerHomeO As Timer
    Friend WithEvents TimerI As Timer
    Friend WithEvents TimerO As Timer
    Friend WithEvents ButtonFocusStop As Button
    Friend WithEvents ClearLoggingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ServoControllerVersionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TimedGudingBeepToolStripMenuItem As ToolStripMenuItem

    Public Version As String = "5.0 "
    Public Version_Date As String = " 3-Mar-2023"

    Dim Cmd As String = ""      'Command to send to the serial port

    Dim Rsp As String = "No responses received"  'The text response that comes back from the serial port in hex

    Dim Slew_Cmd As String = ""   'Safty Delay when changing slew direction.  This is an idealized stop direction.

    Private WithEvents KeyControl As New KeyButton 'Protection agains multiple key strokes

    Dim KeyHeld As Boolean = False      'A key is held down
    Dim IgnoreKey As Boolean = False    'Key up inhibited until a further key down

    Dim NorthSouthCount As Integer = 0  'North South slew clock count

    Dim EastWestCount As Integer = 0    'East West slew clock count

    Dim InOutCount As Integer = 0       'Focus In Out clock count

    Dim InOutCount2 As Integer = 0      'Focus2 In Out clock count

    Dim NSrealCount As Integer          'Actual North South clock count based on time

    Dim EWrealCount As Integer          'Actual East West clock count based on time

    Dim IOrealCount As Integer          'Actual InOut clock count based on time

    Dim IOrealCount2 As Integer         'Actual InOut clock count2 based on time

    Dim SlewTime As Integer             'How long to slew N-S-E-W

    Dim FocusTime As Integer            'How long to focus in/out

    Dim FocusTime2 As Integer           'How long to focus in/out2

    ''' <summary>
    ''' Field initializers run before the constructor body, so the saved setting is read before
    ''' InitializeComponent has created any buttons.
    ''' </summary>
    Dim ButtonDefColor As Color = My.Settings.DefColor     'Default color for the background of the button

    Dim ButtonGuideColor As Color                           'Changes an active button to this color.

    Dim SaveHoverColor As Color                             'Saves the hover color

    Dim Ding As Boolean                                     'Timed Guide button status

    ''' <summary>
    ''' Single keeps only about seven significant digits, so large start and end values lose
    ''' precision when subtracted.
    ''' </summary>
    Dim TimeStart As Single                                 'Timer start value for guide movements
    Dim TimeEnd As Single                                   'Timer end value for guide movements
    Dim TimeStartF As Single                                '...for focus movements
    Dim TimeEndF As Single
    Dim TimeStartF2 As Single                               '...for focus2 movements
    Dim TimeEndF2 As Single

    ''' <summary>
    ''' In VB.NET the trailing As Single applies to every name in the list, so all eight of these
    ''' are Single, not only ProgO2.
    ''' </summary>
    Dim ProgN, ProgS, ProgE, ProgW, ProgI, ProgO, ProgI2, ProgO2 As Single

    Dim ReadDelay As Integer                           'Not used anymore but small delay for looking for a response from a command.

    ''' <summary>
    ''' This runs once, when the form instance is built, so ports attached later are not in this
    ''' array until it is filled again. It is empty when the system reports no serial ports.
    ''' </summary>
    Dim Ports() As String = System.IO.Ports.SerialPort.GetPortNames() 'serial ports found in the system
    Dim Port As String                                  'Which COM port is selected

    Dim Power As Boolean = False                        'Power status

    Dim PrevSerialPort As String = ""                   'Previous Saved Serial Port

    ''' <summary>
    ''' Int16 holds only -32,768 to 32,767, a narrower range than the Integer counters above.
    ''' </summary>
    Dim NSPos As Int16
    Dim EWPos As Int16

    Dim ExitButtonPressed As Boolean = False

    Dim Recording As Boolean = False

    Dim Playback As Boolean = False

    Dim RecordBegin As Long

    Dim RecordEnd As Long

    ''' <summary>
    ''' VB array bounds are upper indexes, so each of these two arrays has 1001 slots, 0 through
    ''' 1000. Command and time at the same index belong to one recorded step, so both arrays must
    ''' keep the same bound.
    ''' </summary>
    Dim RecordedCmd(1000) As String         ' Arrays for storing commands and time
    Dim RecordedTime(1000) As Long

    Dim RecordedIndex As Integer = 0

    Dim RecordedLast As Integer

    Dim PlayLoop As Integer = 0

    Dim FirstDelay As Integer           ' Used to set the initial delay length

    Dim Shrink_Width As Boolean = False            ' used for screen sizing routines
    ''' <summary>
    ''' As with the Prog values, the single As Integer types all five saved sizes.
    ''' </summary>
    Dim Group_Box_Width_Save, Form_Width_Save, Form_Height_Save, TBox_Height_Save, KeyButton_Top_Save As Integer        ' used for screen resizing routines

    Public SearchMs As Integer
    Public SearchDelay As Integer

    ''' <summary>
    ''' All field initializers above, including the settings read and the port list, have already
    ''' run when InitializeComponent starts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer. The
        ' field stays Nothing when the designer added no components, so the check avoids a null
        ' call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form must release its own handle and controls whether or not the components
        ' were disposed.
        MyBase.Dispose(disposing)
    End Sub

End Class
