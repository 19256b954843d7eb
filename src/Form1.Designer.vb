Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Shrink = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeachButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllCOMPortsFoundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboBoxDelay = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearLoggingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimedGudingBeepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunFocusMotorsMenuButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetActivehoverColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ServoControllerVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitializeResetControllerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowCommandsSentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnableControllerDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShrinkSaveOnExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WebSiteInstructionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBoxCom = New System.Windows.Forms.ToolStripComboBox()
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonClearSlew = New System.Windows.Forms.Button()
        Me.ButtonHome = New System.Windows.Forms.Button()
        Me.ButtonHomeF = New System.Windows.Forms.Button()
        Me.ButtonClearFocus = New System.Windows.Forms.Button()
        Me.ButtonHomeF2 = New System.Windows.Forms.Button()
        Me.ButtonClearFocus2 = New System.Windows.Forms.Button()
        Me.CheckBoxFlipNS = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFlipEW = New System.Windows.Forms.CheckBox()
        Me.ButtonKeyboardDummy = New System.Windows.Forms.Button()
        Me.ButtonRecStart = New System.Windows.Forms.Button()
        Me.ButtonRecStop = New System.Windows.Forms.Button()
        Me.ButtonPlayStop = New System.Windows.Forms.Button()
        Me.ButtonPlayStart = New System.Windows.Forms.Button()
        Me.CheckBoxPlayLoop = New System.Windows.Forms.CheckBox()
        Me.TimerN = New System.Windows.Forms.Timer(Me.components)
        Me.TimerE = New System.Windows.Forms.Timer(Me.components)
        Me.TimerS = New System.Windows.Forms.Timer(Me.components)
        Me.TimerW = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxEWcount = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBoxNScount = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDownSlew = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxSlewTime = New System.Windows.Forms.CheckBox()
        Me.ButtonW = New System.Windows.Forms.Button()
        Me.ButtonSlewStop = New System.Windows.Forms.Button()
        Me.ButtonE = New System.Windows.Forms.Button()
        Me.ButtonS = New System.Windows.Forms.Button()
        Me.ButtonN = New System.Windows.Forms.Button()
        Me.TimerHomeN = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeS = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeE = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeW = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgN = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgS = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgE = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgW = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonFocusStop2 = New System.Windows.Forms.Button()
        Me.ButtonIn2 = New System.Windows.Forms.Button()
        Me.ButtonOut2 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextBoxIOcount2 = New System.Windows.Forms.TextBox()
        Me.ButtonFocusStop = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TextBoxIOcount = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDownFocus = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxFocusTime = New System.Windows.Forms.CheckBox()
        Me.ButtonIn = New System.Windows.Forms.Button()
        Me.ButtonOut = New System.Windows.Forms.Button()
        Me.TimerProgI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerI = New System.Windows.Forms.Timer(Me.components)
        Me.TimerO = New System.Windows.Forms.Timer(Me.components)
        Me.TimerI2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerO2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgI2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgO2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeI2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHomeO2 = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TimerPlayback = New System.Windows.Forms.Timer(Me.components)
        Me.LabelVer = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDownSlew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NumericUpDownFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.ToolStripComboBoxCom, Me.ConnectToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 1, 0, 4)
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(322, 30)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Shrink, Me.SeachButton, Me.ToolStripSeparator6, Me.AlwaysOnTopToolStripMenuItem, Me.ShowAllCOMPortsFoundToolStripMenuItem, Me.ComboBoxDelay, Me.ToolStripSeparator2, Me.ClearLoggingToolStripMenuItem, Me.TimedGudingBeepToolStripMenuItem, Me.RunFocusMotorsMenuButton, Me.SetActivehoverColorToolStripMenuItem, Me.ToolStripSeparator1, Me.ServoControllerVersionToolStripMenuItem, Me.InitializeResetControllerToolStripMenuItem, Me.ShowCommandsSentToolStripMenuItem, Me.ToolStripSeparator5, Me.EnableControllerDebugToolStripMenuItem, Me.ShrinkSaveOnExit, Me.ToolStripSeparator3, Me.WebSiteInstructionsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ToolStripSeparator4, Me.SaveSettingsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(53, 25)
        Me.ProgramToolStripMenuItem.Text = "Menu"
        '
        'Shrink
        '
        Me.Shrink.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shrink.Name = "Shrink"
        Me.Shrink.Size = New System.Drawing.Size(241, 22)
        Me.Shrink.Text = "Shrink"
        '
        'SeachButton
        '
        Me.SeachButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeachButton.Name = "SeachButton"
        Me.SeachButton.Size = New System.Drawing.Size(241, 22)
        Me.SeachButton.Text = "Search..."
        Me.SeachButton.ToolTipText = "Expanding square search using autogider"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(238, 6)
        '
        'AlwaysOnTopToolStripMenuItem
        '
        Me.AlwaysOnTopToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlwaysOnTopToolStripMenuItem.Name = "AlwaysOnTopToolStripMenuItem"
        Me.AlwaysOnTopToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.AlwaysOnTopToolStripMenuItem.Text = "Always on Top"
        '
        'ShowAllCOMPortsFoundToolStripMenuItem
        '
        Me.ShowAllCOMPortsFoundToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowAllCOMPortsFoundToolStripMenuItem.Name = "ShowAllCOMPortsFoundToolStripMenuItem"
        Me.ShowAllCOMPortsFoundToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ShowAllCOMPortsFoundToolStripMenuItem.Text = "Show all COM ports found"
        '
        'ComboBoxDelay
        '
        Me.ComboBoxDelay.AutoCompleteCustomSource.AddRange(New String() {"0", "250", "500", "750", "1000", "1500", "2000", "2500", "3000"})
        Me.ComboBoxDelay.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxDelay.Items.AddRange(New Object() {"0", "250", "500", "750", "1000", "1500", "2000", "2500", "3000"})
        Me.ComboBoxDelay.Name = "ComboBoxDelay"
        Me.ComboBoxDelay.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxDelay.ToolTipText = "Delay 1st read after connect milliseconds"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(238, 6)
        '
        'ClearLoggingToolStripMenuItem
        '
        Me.ClearLoggingToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearLoggingToolStripMenuItem.Name = "ClearLoggingToolStripMenuItem"
        Me.ClearLoggingToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ClearLoggingToolStripMenuItem.Text = "Clear status text"
        '
        'TimedGudingBeepToolStripMenuItem
        '
        Me.TimedGudingBeepToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimedGudingBeepToolStripMenuItem.Name = "TimedGudingBeepToolStripMenuItem"
        Me.TimedGudingBeepToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.TimedGudingBeepToolStripMenuItem.Text = "Timed beep"
        '
        'RunFocusMotorsMenuButton
        '
        Me.RunFocusMotorsMenuButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunFocusMotorsMenuButton.Name = "RunFocusMotorsMenuButton"
        Me.RunFocusMotorsMenuButton.Size = New System.Drawing.Size(241, 22)
        Me.RunFocusMotorsMenuButton.Text = "Run focus motors..."
        '
        'SetActivehoverColorToolStripMenuItem
        '
        Me.SetActivehoverColorToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetActivehoverColorToolStripMenuItem.Name = "SetActivehoverColorToolStripMenuItem"
        Me.SetActivehoverColorToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.SetActivehoverColorToolStripMenuItem.Text = "Set active/hover color"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'ServoControllerVersionToolStripMenuItem
        '
        Me.ServoControllerVersionToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServoControllerVersionToolStripMenuItem.Name = "ServoControllerVersionToolStripMenuItem"
        Me.ServoControllerVersionToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ServoControllerVersionToolStripMenuItem.Text = "Get controller version"
        Me.ServoControllerVersionToolStripMenuItem.ToolTipText = "Get version of Microprocessor Controller"
        '
        'InitializeResetControllerToolStripMenuItem
        '
        Me.InitializeResetControllerToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitializeResetControllerToolStripMenuItem.Name = "InitializeResetControllerToolStripMenuItem"
        Me.InitializeResetControllerToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.InitializeResetControllerToolStripMenuItem.Text = "Initialize controller"
        Me.InitializeResetControllerToolStripMenuItem.ToolTipText = "Set pins 1-31 to LOW"
        '
        'ShowCommandsSentToolStripMenuItem
        '
        Me.ShowCommandsSentToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowCommandsSentToolStripMenuItem.Name = "ShowCommandsSentToolStripMenuItem"
        Me.ShowCommandsSentToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ShowCommandsSentToolStripMenuItem.Text = "Show commands sent to AGF"
        Me.ShowCommandsSentToolStripMenuItem.ToolTipText = "Also shows acsii data sent to AGF controller"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(238, 6)
        '
        'EnableControllerDebugToolStripMenuItem
        '
        Me.EnableControllerDebugToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableControllerDebugToolStripMenuItem.Name = "EnableControllerDebugToolStripMenuItem"
        Me.EnableControllerDebugToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.EnableControllerDebugToolStripMenuItem.Text = "Enable controller debug"
        Me.EnableControllerDebugToolStripMenuItem.ToolTipText = "AGF controller will output commands received to Debug Terminal"
        '
        'ShrinkSaveOnExit
        '
        Me.ShrinkSaveOnExit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShrinkSaveOnExit.Name = "ShrinkSaveOnExit"
        Me.ShrinkSaveOnExit.Size = New System.Drawing.Size(241, 22)
        Me.ShrinkSaveOnExit.Text = "Shrink state save on exit"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(238, 6)
        '
        'WebSiteInstructionsToolStripMenuItem
        '
        Me.WebSiteInstructionsToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebSiteInstructionsToolStripMenuItem.Name = "WebSiteInstructionsToolStripMenuItem"
        Me.WebSiteInstructionsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.WebSiteInstructionsToolStripMenuItem.Text = "Web page document"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.AboutToolStripMenuItem.Text = "About / Help"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(238, 6)
        '
        'SaveSettingsToolStripMenuItem
        '
        Me.SaveSettingsToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveSettingsToolStripMenuItem.Name = "SaveSettingsToolStripMenuItem"
        Me.SaveSettingsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.SaveSettingsToolStripMenuItem.Text = "Save settings"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolStripComboBoxCom
        '
        Me.ToolStripComboBoxCom.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripComboBoxCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxCom.DropDownWidth = 70
        Me.ToolStripComboBoxCom.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripComboBoxCom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripComboBoxCom.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.ToolStripComboBoxCom.MaxDropDownItems = 12
        Me.ToolStripComboBoxCom.Name = "ToolStripComboBoxCom"
        Me.ToolStripComboBoxCom.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripComboBoxCom.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ToolStripComboBoxCom.Size = New System.Drawing.Size(75, 25)
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.AutoSize = False
        Me.ConnectToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(104, 25)
        Me.ConnectToolStripMenuItem.Text = "Connect"
        '
        'ButtonClearSlew
        '
        Me.ButtonClearSlew.FlatAppearance.BorderSize = 0
        Me.ButtonClearSlew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClearSlew.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClearSlew.Location = New System.Drawing.Point(249, 99)
        Me.ButtonClearSlew.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtonClearSlew.Name = "ButtonClearSlew"
        Me.ButtonClearSlew.Size = New System.Drawing.Size(53, 22)
        Me.ButtonClearSlew.TabIndex = 19
        Me.ButtonClearSlew.Text = "Zero"
        Me.ToolTip1.SetToolTip(Me.ButtonClearSlew, "Zero guide counters")
        Me.ButtonClearSlew.UseVisualStyleBackColor = True
        '
        'ButtonHome
        '
        Me.ButtonHome.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHome.Location = New System.Drawing.Point(191, 99)
        Me.ButtonHome.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHome.Name = "ButtonHome"
        Me.ButtonHome.Size = New System.Drawing.Size(53, 21)
        Me.ButtonHome.TabIndex = 22
        Me.ButtonHome.Text = "Home"
        Me.ToolTip1.SetToolTip(Me.ButtonHome, "Guide back to 0NS & 0EW positions")
        Me.ButtonHome.UseVisualStyleBackColor = True
        '
        'ButtonHomeF
        '
        Me.ButtonHomeF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHomeF.Location = New System.Drawing.Point(183, 98)
        Me.ButtonHomeF.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHomeF.Name = "ButtonHomeF"
        Me.ButtonHomeF.Size = New System.Drawing.Size(60, 21)
        Me.ButtonHomeF.TabIndex = 26
        Me.ButtonHomeF.Text = "1 Home"
        Me.ToolTip1.SetToolTip(Me.ButtonHomeF, "Focus back to  0 position")
        Me.ButtonHomeF.UseVisualStyleBackColor = True
        '
        'ButtonClearFocus
        '
        Me.ButtonClearFocus.FlatAppearance.BorderSize = 0
        Me.ButtonClearFocus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClearFocus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClearFocus.Location = New System.Drawing.Point(246, 98)
        Me.ButtonClearFocus.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtonClearFocus.Name = "ButtonClearFocus"
        Me.ButtonClearFocus.Size = New System.Drawing.Size(60, 22)
        Me.ButtonClearFocus.TabIndex = 27
        Me.ButtonClearFocus.Text = "1 Zero"
        Me.ToolTip1.SetToolTip(Me.ButtonClearFocus, "Zero focus counter 1")
        Me.ButtonClearFocus.UseVisualStyleBackColor = True
        '
        'ButtonHomeF2
        '
        Me.ButtonHomeF2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHomeF2.Location = New System.Drawing.Point(183, 124)
        Me.ButtonHomeF2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHomeF2.Name = "ButtonHomeF2"
        Me.ButtonHomeF2.Size = New System.Drawing.Size(60, 21)
        Me.ButtonHomeF2.TabIndex = 30
        Me.ButtonHomeF2.Text = "2 Home"
        Me.ToolTip1.SetToolTip(Me.ButtonHomeF2, "Focus back to  0 position")
        Me.ButtonHomeF2.UseVisualStyleBackColor = True
        '
        'ButtonClearFocus2
        '
        Me.ButtonClearFocus2.FlatAppearance.BorderSize = 0
        Me.ButtonClearFocus2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonClearFocus2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClearFocus2.Location = New System.Drawing.Point(246, 124)
        Me.ButtonClearFocus2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ButtonClearFocus2.Name = "ButtonClearFocus2"
        Me.ButtonClearFocus2.Size = New System.Drawing.Size(60, 22)
        Me.ButtonClearFocus2.TabIndex = 31
        Me.ButtonClearFocus2.Text = "2 Zero"
        Me.ToolTip1.SetToolTip(Me.ButtonClearFocus2, "Zero focus counter 2")
        Me.ButtonClearFocus2.UseVisualStyleBackColor = True
        '
        'CheckBoxFlipNS
        '
        Me.CheckBoxFlipNS.AutoSize = True
        Me.CheckBoxFlipNS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxFlipNS.Location = New System.Drawing.Point(122, 22)
        Me.CheckBoxFlipNS.Name = "CheckBoxFlipNS"
        Me.CheckBoxFlipNS.Size = New System.Drawing.Size(58, 17)
        Me.CheckBoxFlipNS.TabIndex = 39
        Me.CheckBoxFlipNS.Text = "R. NS"
        Me.ToolTip1.SetToolTip(Me.CheckBoxFlipNS, "Reverse N-S button function")
        Me.CheckBoxFlipNS.UseVisualStyleBackColor = True
        '
        'CheckBoxFlipEW
        '
        Me.CheckBoxFlipEW.AutoSize = True
        Me.CheckBoxFlipEW.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxFlipEW.Location = New System.Drawing.Point(122, 69)
        Me.CheckBoxFlipEW.Name = "CheckBoxFlipEW"
        Me.CheckBoxFlipEW.Size = New System.Drawing.Size(60, 17)
        Me.CheckBoxFlipEW.TabIndex = 40
        Me.CheckBoxFlipEW.Text = "R. EW"
        Me.ToolTip1.SetToolTip(Me.CheckBoxFlipEW, "Reverse E-W button function")
        Me.CheckBoxFlipEW.UseVisualStyleBackColor = True
        '
        'ButtonKeyboardDummy
        '
        Me.ButtonKeyboardDummy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyboardDummy.Location = New System.Drawing.Point(9, 376)
        Me.ButtonKeyboardDummy.Name = "ButtonKeyboardDummy"
        Me.ButtonKeyboardDummy.Size = New System.Drawing.Size(43, 21)
        Me.ButtonKeyboardDummy.TabIndex = 33
        Me.ButtonKeyboardDummy.Text = "Key"
        Me.ToolTip1.SetToolTip(Me.ButtonKeyboardDummy, "Activate Arrow Keys for guiding")
        Me.ButtonKeyboardDummy.UseVisualStyleBackColor = True
        Me.ButtonKeyboardDummy.Visible = False
        '
        'ButtonRecStart
        '
        Me.ButtonRecStart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecStart.Location = New System.Drawing.Point(12, 17)
        Me.ButtonRecStart.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonRecStart.Name = "ButtonRecStart"
        Me.ButtonRecStart.Size = New System.Drawing.Size(53, 21)
        Me.ButtonRecStart.TabIndex = 23
        Me.ButtonRecStart.Text = "Start"
        Me.ToolTip1.SetToolTip(Me.ButtonRecStart, "Start recording")
        Me.ButtonRecStart.UseVisualStyleBackColor = True
        '
        'ButtonRecStop
        '
        Me.ButtonRecStop.Enabled = False
        Me.ButtonRecStop.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecStop.Location = New System.Drawing.Point(80, 17)
        Me.ButtonRecStop.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonRecStop.Name = "ButtonRecStop"
        Me.ButtonRecStop.Size = New System.Drawing.Size(53, 21)
        Me.ButtonRecStop.TabIndex = 24
        Me.ButtonRecStop.Text = "Stop"
        Me.ToolTip1.SetToolTip(Me.ButtonRecStop, "Stop recording")
        Me.ButtonRecStop.UseVisualStyleBackColor = True
        '
        'ButtonPlayStop
        '
        Me.ButtonPlayStop.Enabled = False
        Me.ButtonPlayStop.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPlayStop.Location = New System.Drawing.Point(84, 32)
        Me.ButtonPlayStop.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPlayStop.Name = "ButtonPlayStop"
        Me.ButtonPlayStop.Size = New System.Drawing.Size(53, 21)
        Me.ButtonPlayStop.TabIndex = 24
        Me.ButtonPlayStop.Text = "Stop"
        Me.ToolTip1.SetToolTip(Me.ButtonPlayStop, "Stop playback")
        Me.ButtonPlayStop.UseVisualStyleBackColor = True
        '
        'ButtonPlayStart
        '
        Me.ButtonPlayStart.Enabled = False
        Me.ButtonPlayStart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPlayStart.Location = New System.Drawing.Point(16, 32)
        Me.ButtonPlayStart.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPlayStart.Name = "ButtonPlayStart"
        Me.ButtonPlayStart.Size = New System.Drawing.Size(53, 21)
        Me.ButtonPlayStart.TabIndex = 23
        Me.ButtonPlayStart.Text = "Start"
        Me.ToolTip1.SetToolTip(Me.ButtonPlayStart, "Start playback")
        Me.ButtonPlayStart.UseVisualStyleBackColor = True
        '
        'CheckBoxPlayLoop
        '
        Me.CheckBoxPlayLoop.AutoSize = True
        Me.CheckBoxPlayLoop.Location = New System.Drawing.Point(29, 15)
        Me.CheckBoxPlayLoop.Name = "CheckBoxPlayLoop"
        Me.CheckBoxPlayLoop.Size = New System.Drawing.Size(53, 17)
        Me.CheckBoxPlayLoop.TabIndex = 25
        Me.CheckBoxPlayLoop.Text = "Loop"
        Me.ToolTip1.SetToolTip(Me.CheckBoxPlayLoop, "Loop the playback")
        Me.CheckBoxPlayLoop.UseVisualStyleBackColor = True
        '
        'TimerN
        '
        '
        'TimerE
        '
        '
        'TimerS
        '
        '
        'TimerW
        '
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(3, 399)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(315, 84)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox10)
        Me.GroupBox1.Controls.Add(Me.GroupBox9)
        Me.GroupBox1.Controls.Add(Me.CheckBoxFlipEW)
        Me.GroupBox1.Controls.Add(Me.CheckBoxFlipNS)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ButtonHome)
        Me.GroupBox1.Controls.Add(Me.ButtonClearSlew)
        Me.GroupBox1.Controls.Add(Me.ButtonW)
        Me.GroupBox1.Controls.Add(Me.ButtonSlewStop)
        Me.GroupBox1.Controls.Add(Me.ButtonE)
        Me.GroupBox1.Controls.Add(Me.ButtonS)
        Me.GroupBox1.Controls.Add(Me.ButtonN)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBox1.Location = New System.Drawing.Point(3, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(316, 192)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "AutoGuider Port"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.CheckBoxPlayLoop)
        Me.GroupBox10.Controls.Add(Me.ButtonPlayStop)
        Me.GroupBox10.Controls.Add(Me.ButtonPlayStart)
        Me.GroupBox10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Teal
        Me.GroupBox10.Location = New System.Drawing.Point(163, 124)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(145, 61)
        Me.GroupBox10.TabIndex = 42
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Playback"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ButtonRecStop)
        Me.GroupBox9.Controls.Add(Me.ButtonRecStart)
        Me.GroupBox9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox9.Location = New System.Drawing.Point(12, 139)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(145, 46)
        Me.GroupBox9.TabIndex = 41
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Record"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxEWcount)
        Me.GroupBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBox4.Location = New System.Drawing.Point(186, 58)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(120, 36)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "East-West"
        '
        'TextBoxEWcount
        '
        Me.TextBoxEWcount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxEWcount.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBoxEWcount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxEWcount.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEWcount.Location = New System.Drawing.Point(6, 13)
        Me.TextBoxEWcount.Name = "TextBoxEWcount"
        Me.TextBoxEWcount.Size = New System.Drawing.Size(108, 17)
        Me.TextBoxEWcount.TabIndex = 19
        Me.TextBoxEWcount.Text = "0"
        Me.TextBoxEWcount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBoxNScount)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBox3.Location = New System.Drawing.Point(186, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(120, 36)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "North-South"
        '
        'TextBoxNScount
        '
        Me.TextBoxNScount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxNScount.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxNScount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxNScount.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNScount.Location = New System.Drawing.Point(6, 13)
        Me.TextBoxNScount.Name = "TextBoxNScount"
        Me.TextBoxNScount.Size = New System.Drawing.Size(108, 17)
        Me.TextBoxNScount.TabIndex = 18
        Me.TextBoxNScount.Text = "0"
        Me.TextBoxNScount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.NumericUpDownSlew)
        Me.GroupBox2.Controls.Add(Me.CheckBoxSlewTime)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.DarkGreen
        Me.GroupBox2.Location = New System.Drawing.Point(12, 89)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(145, 44)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Timed Guide"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(116, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "ms"
        '
        'NumericUpDownSlew
        '
        Me.NumericUpDownSlew.BackColor = System.Drawing.SystemColors.Control
        Me.NumericUpDownSlew.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownSlew.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownSlew.Location = New System.Drawing.Point(36, 17)
        Me.NumericUpDownSlew.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDownSlew.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownSlew.Name = "NumericUpDownSlew"
        Me.NumericUpDownSlew.Size = New System.Drawing.Size(76, 21)
        Me.NumericUpDownSlew.TabIndex = 10
        Me.NumericUpDownSlew.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownSlew.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'CheckBoxSlewTime
        '
        Me.CheckBoxSlewTime.AutoSize = True
        Me.CheckBoxSlewTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSlewTime.Location = New System.Drawing.Point(12, 21)
        Me.CheckBoxSlewTime.Name = "CheckBoxSlewTime"
        Me.CheckBoxSlewTime.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxSlewTime.TabIndex = 9
        Me.CheckBoxSlewTime.UseVisualStyleBackColor = True
        '
        'ButtonW
        '
        Me.ButtonW.Location = New System.Drawing.Point(8, 42)
        Me.ButtonW.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonW.Name = "ButtonW"
        Me.ButtonW.Size = New System.Drawing.Size(53, 21)
        Me.ButtonW.TabIndex = 6
        Me.ButtonW.Text = "West"
        Me.ButtonW.UseVisualStyleBackColor = True
        '
        'ButtonSlewStop
        '
        Me.ButtonSlewStop.Location = New System.Drawing.Point(63, 42)
        Me.ButtonSlewStop.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSlewStop.Name = "ButtonSlewStop"
        Me.ButtonSlewStop.Size = New System.Drawing.Size(53, 21)
        Me.ButtonSlewStop.TabIndex = 3
        Me.ButtonSlewStop.Text = "Stop"
        Me.ButtonSlewStop.UseVisualStyleBackColor = True
        '
        'ButtonE
        '
        Me.ButtonE.Location = New System.Drawing.Point(117, 42)
        Me.ButtonE.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonE.Name = "ButtonE"
        Me.ButtonE.Size = New System.Drawing.Size(53, 21)
        Me.ButtonE.TabIndex = 7
        Me.ButtonE.Text = "East"
        Me.ButtonE.UseVisualStyleBackColor = True
        '
        'ButtonS
        '
        Me.ButtonS.Location = New System.Drawing.Point(64, 64)
        Me.ButtonS.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonS.Name = "ButtonS"
        Me.ButtonS.Size = New System.Drawing.Size(53, 21)
        Me.ButtonS.TabIndex = 5
        Me.ButtonS.Text = "South"
        Me.ButtonS.UseVisualStyleBackColor = True
        '
        'ButtonN
        '
        Me.ButtonN.Location = New System.Drawing.Point(64, 20)
        Me.ButtonN.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonN.Name = "ButtonN"
        Me.ButtonN.Size = New System.Drawing.Size(53, 21)
        Me.ButtonN.TabIndex = 4
        Me.ButtonN.Text = "North"
        Me.ButtonN.UseVisualStyleBackColor = True
        '
        'TimerHomeN
        '
        '
        'TimerHomeS
        '
        '
        'TimerHomeE
        '
        '
        'TimerHomeW
        '
        '
        'TimerProgN
        '
        Me.TimerProgN.Interval = 500
        '
        'TimerProgS
        '
        Me.TimerProgS.Interval = 500
        '
        'TimerProgE
        '
        Me.TimerProgE.Interval = 500
        '
        'TimerProgW
        '
        Me.TimerProgW.Interval = 500
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.ButtonFocusStop2)
        Me.GroupBox5.Controls.Add(Me.ButtonIn2)
        Me.GroupBox5.Controls.Add(Me.ButtonOut2)
        Me.GroupBox5.Controls.Add(Me.ButtonClearFocus2)
        Me.GroupBox5.Controls.Add(Me.ButtonHomeF2)
        Me.GroupBox5.Controls.Add(Me.GroupBox8)
        Me.GroupBox5.Controls.Add(Me.ButtonFocusStop)
        Me.GroupBox5.Controls.Add(Me.ButtonClearFocus)
        Me.GroupBox5.Controls.Add(Me.ButtonHomeF)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.ButtonIn)
        Me.GroupBox5.Controls.Add(Me.ButtonOut)
        Me.GroupBox5.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox5.Location = New System.Drawing.Point(3, 231)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(316, 154)
        Me.GroupBox5.TabIndex = 28
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Focus Motors"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 14)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 14)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "1"
        '
        'ButtonFocusStop2
        '
        Me.ButtonFocusStop2.Location = New System.Drawing.Point(70, 67)
        Me.ButtonFocusStop2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonFocusStop2.Name = "ButtonFocusStop2"
        Me.ButtonFocusStop2.Size = New System.Drawing.Size(50, 21)
        Me.ButtonFocusStop2.TabIndex = 34
        Me.ButtonFocusStop2.Text = "Stop"
        Me.ButtonFocusStop2.UseVisualStyleBackColor = True
        '
        'ButtonIn2
        '
        Me.ButtonIn2.Location = New System.Drawing.Point(29, 67)
        Me.ButtonIn2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonIn2.Name = "ButtonIn2"
        Me.ButtonIn2.Size = New System.Drawing.Size(40, 21)
        Me.ButtonIn2.TabIndex = 33
        Me.ButtonIn2.Text = "In"
        Me.ButtonIn2.UseVisualStyleBackColor = True
        '
        'ButtonOut2
        '
        Me.ButtonOut2.Location = New System.Drawing.Point(121, 67)
        Me.ButtonOut2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonOut2.Name = "ButtonOut2"
        Me.ButtonOut2.Size = New System.Drawing.Size(40, 21)
        Me.ButtonOut2.TabIndex = 32
        Me.ButtonOut2.Text = "Out"
        Me.ButtonOut2.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TextBoxIOcount2)
        Me.GroupBox8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(184, 58)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(123, 36)
        Me.GroupBox8.TabIndex = 29
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "2 In-Out"
        '
        'TextBoxIOcount2
        '
        Me.TextBoxIOcount2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxIOcount2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxIOcount2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxIOcount2.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIOcount2.Location = New System.Drawing.Point(6, 13)
        Me.TextBoxIOcount2.Name = "TextBoxIOcount2"
        Me.TextBoxIOcount2.Size = New System.Drawing.Size(111, 17)
        Me.TextBoxIOcount2.TabIndex = 18
        Me.TextBoxIOcount2.Text = "0"
        Me.TextBoxIOcount2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonFocusStop
        '
        Me.ButtonFocusStop.Location = New System.Drawing.Point(70, 25)
        Me.ButtonFocusStop.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonFocusStop.Name = "ButtonFocusStop"
        Me.ButtonFocusStop.Size = New System.Drawing.Size(50, 21)
        Me.ButtonFocusStop.TabIndex = 28
        Me.ButtonFocusStop.Text = "Stop"
        Me.ButtonFocusStop.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TextBoxIOcount)
        Me.GroupBox7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(184, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(123, 36)
        Me.GroupBox7.TabIndex = 25
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "1 In-Out"
        '
        'TextBoxIOcount
        '
        Me.TextBoxIOcount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxIOcount.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxIOcount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxIOcount.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIOcount.Location = New System.Drawing.Point(6, 13)
        Me.TextBoxIOcount.Name = "TextBoxIOcount"
        Me.TextBoxIOcount.Size = New System.Drawing.Size(111, 17)
        Me.TextBoxIOcount.TabIndex = 18
        Me.TextBoxIOcount.Text = "0"
        Me.TextBoxIOcount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.NumericUpDownFocus)
        Me.GroupBox6.Controls.Add(Me.CheckBoxFocusTime)
        Me.GroupBox6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(12, 97)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(145, 44)
        Me.GroupBox6.TabIndex = 24
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Timed Focus"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(116, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "ms"
        '
        'NumericUpDownFocus
        '
        Me.NumericUpDownFocus.BackColor = System.Drawing.SystemColors.Control
        Me.NumericUpDownFocus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownFocus.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownFocus.Location = New System.Drawing.Point(36, 17)
        Me.NumericUpDownFocus.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDownFocus.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownFocus.Name = "NumericUpDownFocus"
        Me.NumericUpDownFocus.Size = New System.Drawing.Size(76, 21)
        Me.NumericUpDownFocus.TabIndex = 10
        Me.NumericUpDownFocus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownFocus.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'CheckBoxFocusTime
        '
        Me.CheckBoxFocusTime.AutoSize = True
        Me.CheckBoxFocusTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxFocusTime.Location = New System.Drawing.Point(12, 21)
        Me.CheckBoxFocusTime.Name = "CheckBoxFocusTime"
        Me.CheckBoxFocusTime.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxFocusTime.TabIndex = 9
        Me.CheckBoxFocusTime.UseVisualStyleBackColor = True
        '
        'ButtonIn
        '
        Me.ButtonIn.Location = New System.Drawing.Point(29, 25)
        Me.ButtonIn.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonIn.Name = "ButtonIn"
        Me.ButtonIn.Size = New System.Drawing.Size(40, 21)
        Me.ButtonIn.TabIndex = 8
        Me.ButtonIn.Text = "In"
        Me.ButtonIn.UseVisualStyleBackColor = True
        '
        'ButtonOut
        '
        Me.ButtonOut.Location = New System.Drawing.Point(120, 25)
        Me.ButtonOut.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonOut.Name = "ButtonOut"
        Me.ButtonOut.Size = New System.Drawing.Size(40, 21)
        Me.ButtonOut.TabIndex = 7
        Me.ButtonOut.Text = "Out"
        Me.ButtonOut.UseVisualStyleBackColor = True
        '
        'TimerProgI
        '
        Me.TimerProgI.Interval = 500
        '
        'TimerProgO
        '
        Me.TimerProgO.Interval = 500
        '
        'TimerHomeI
        '
        '
        'TimerHomeO
        '
        '
        'TimerI
        '
        '
        'TimerO
        '
        '
        'TimerI2
        '
        '
        'TimerO2
        '
        '
        'TimerProgI2
        '
        Me.TimerProgI2.Interval = 500
        '
        'TimerProgO2
        '
        Me.TimerProgO2.Interval = 500
        '
        'TimerHomeI2
        '
        '
        'TimerHomeO2
        '
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'TimerPlayback
        '
        '
        'LabelVer
        '
        Me.LabelVer.AutoSize = True
        Me.LabelVer.Location = New System.Drawing.Point(255, 8)
        Me.LabelVer.Name = "LabelVer"
        Me.LabelVer.Size = New System.Drawing.Size(35, 13)
        Me.LabelVer.TabIndex = 34
        Me.LabelVer.Text = "v0.0"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 489)
        Me.Controls.Add(Me.LabelVer)
        Me.Controls.Add(Me.ButtonKeyboardDummy)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "MainPosition", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.MainPosition
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "AutoGuider and Focuser Control"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDownSlew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.NumericUpDownFocus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
