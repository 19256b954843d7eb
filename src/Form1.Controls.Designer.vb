Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ShowAllCOMPortsFoundToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents TextBoxIOcount2 As TextBox
    Friend WithEvents ButtonFocusStop2 As Button
    Friend WithEvents ButtonIn2 As Button
    Friend WithEvents ButtonOut2 As Button
    Friend WithEvents ButtonClearFocus2 As Button
    Friend WithEvents ButtonHomeF2 As Button
    Friend WithEvents TimerI2 As Timer
    Friend WithEvents TimerO2 As Timer
    Friend WithEvents TimerProgI2 As Timer
    Friend WithEvents TimerProgO2 As Timer
    Friend WithEvents TimerHomeI2 As Timer
    Friend WithEvents TimerHomeO2 As Timer
    Friend WithEvents InitializeResetControllerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents WebSiteInstructionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Private WithEvents NumericUpDownFocus As NumericUpDown
    Friend WithEvents SetActivehoverColorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents SaveSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckBoxFlipEW As CheckBox
    Friend WithEvents CheckBoxFlipNS As CheckBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents ButtonKeyboardDummy As Button
    Friend WithEvents ButtonRecStart As Button
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents ButtonPlayStop As Button
    Friend WithEvents ButtonPlayStart As Button
    Friend WithEvents ButtonRecStop As Button
    Friend WithEvents TimerPlayback As Timer
    Friend WithEvents CheckBoxPlayLoop As CheckBox
    Friend WithEvents ShowCommandsSentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnableControllerDebugToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents Shrink As ToolStripMenuItem
    Friend WithEvents LabelVer As Label
    Friend WithEvents ShrinkSaveOnExit As ToolStripMenuItem
    Friend WithEvents RunFocusMotorsMenuButton As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ComboBoxDelay As ToolStripComboBox
    Friend WithEvents SeachButton As ToolStripMenuItem

End Class
