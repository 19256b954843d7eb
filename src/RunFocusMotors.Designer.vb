<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RunFocusMotors
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RunFocusMotors))
        Me.TimerMotor1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NumericUpDownDelay = New System.Windows.Forms.NumericUpDown()
        Me.LabelRunTime = New System.Windows.Forms.Label()
        Me.LabelOut1 = New System.Windows.Forms.Label()
        Me.LabelOut2 = New System.Windows.Forms.Label()
        Me.LabelIn2 = New System.Windows.Forms.Label()
        Me.LabelIn1 = New System.Windows.Forms.Label()
        Me.NumericUpDownRun = New System.Windows.Forms.NumericUpDown()
        Me.LabelDelay = New System.Windows.Forms.Label()
        Me.ButtonMotor1 = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonMotor2 = New System.Windows.Forms.Button()
        Me.TimerMotor2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMotor1Delay = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMotor2Delay = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.NumericUpDownDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerMotor1
        '
        '
        'NumericUpDownDelay
        '
        Me.NumericUpDownDelay.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownDelay.Location = New System.Drawing.Point(35, 72)
        Me.NumericUpDownDelay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownDelay.Name = "NumericUpDownDelay"
        Me.NumericUpDownDelay.Size = New System.Drawing.Size(68, 21)
        Me.NumericUpDownDelay.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.NumericUpDownDelay, "Time to wait after sending stop before sending next move")
        Me.NumericUpDownDelay.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'LabelRunTime
        '
        Me.LabelRunTime.AutoSize = True
        Me.LabelRunTime.Location = New System.Drawing.Point(109, 46)
        Me.LabelRunTime.Name = "LabelRunTime"
        Me.LabelRunTime.Size = New System.Drawing.Size(126, 13)
        Me.LabelRunTime.TabIndex = 30
        Me.LabelRunTime.Text = "Motor run time in ms"
        Me.ToolTip1.SetToolTip(Me.LabelRunTime, "1000ms = 1 second")
        '
        'LabelOut1
        '
        Me.LabelOut1.AutoSize = True
        Me.LabelOut1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOut1.Location = New System.Drawing.Point(71, 17)
        Me.LabelOut1.Name = "LabelOut1"
        Me.LabelOut1.Padding = New System.Windows.Forms.Padding(2)
        Me.LabelOut1.Size = New System.Drawing.Size(37, 17)
        Me.LabelOut1.TabIndex = 39
        Me.LabelOut1.Text = "OUT"
        '
        'LabelOut2
        '
        Me.LabelOut2.AutoSize = True
        Me.LabelOut2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOut2.Location = New System.Drawing.Point(71, 17)
        Me.LabelOut2.Name = "LabelOut2"
        Me.LabelOut2.Padding = New System.Windows.Forms.Padding(2)
        Me.LabelOut2.Size = New System.Drawing.Size(37, 17)
        Me.LabelOut2.TabIndex = 38
        Me.LabelOut2.Text = "OUT"
        '
        'LabelIn2
        '
        Me.LabelIn2.AutoSize = True
        Me.LabelIn2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIn2.Location = New System.Drawing.Point(19, 17)
        Me.LabelIn2.Name = "LabelIn2"
        Me.LabelIn2.Padding = New System.Windows.Forms.Padding(2)
        Me.LabelIn2.Size = New System.Drawing.Size(26, 17)
        Me.LabelIn2.TabIndex = 37
        Me.LabelIn2.Text = "IN"
        '
        'LabelIn1
        '
        Me.LabelIn1.AutoSize = True
        Me.LabelIn1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIn1.Location = New System.Drawing.Point(19, 17)
        Me.LabelIn1.Name = "LabelIn1"
        Me.LabelIn1.Padding = New System.Windows.Forms.Padding(2)
        Me.LabelIn1.Size = New System.Drawing.Size(26, 17)
        Me.LabelIn1.TabIndex = 36
        Me.LabelIn1.Text = "IN"
        '
        'NumericUpDownRun
        '
        Me.NumericUpDownRun.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownRun.Location = New System.Drawing.Point(35, 44)
        Me.NumericUpDownRun.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDownRun.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDownRun.Name = "NumericUpDownRun"
        Me.NumericUpDownRun.Size = New System.Drawing.Size(68, 21)
        Me.NumericUpDownRun.TabIndex = 35
        Me.NumericUpDownRun.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'LabelDelay
        '
        Me.LabelDelay.AutoSize = True
        Me.LabelDelay.Location = New System.Drawing.Point(109, 74)
        Me.LabelDelay.Name = "LabelDelay"
        Me.LabelDelay.Size = New System.Drawing.Size(131, 13)
        Me.LabelDelay.TabIndex = 34
        Me.LabelDelay.Text = "Motor stop time in ms"
        '
        'ButtonMotor1
        '
        Me.ButtonMotor1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonMotor1.Enabled = False
        Me.ButtonMotor1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMotor1.Location = New System.Drawing.Point(8, 8)
        Me.ButtonMotor1.Name = "ButtonMotor1"
        Me.ButtonMotor1.Size = New System.Drawing.Size(109, 26)
        Me.ButtonMotor1.TabIndex = 31
        Me.ButtonMotor1.Text = "Start Motor 1"
        Me.ButtonMotor1.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(253, 5)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(54, 21)
        Me.ButtonClose.TabIndex = 29
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonMotor2
        '
        Me.ButtonMotor2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonMotor2.Enabled = False
        Me.ButtonMotor2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMotor2.Location = New System.Drawing.Point(124, 8)
        Me.ButtonMotor2.Name = "ButtonMotor2"
        Me.ButtonMotor2.Size = New System.Drawing.Size(109, 26)
        Me.ButtonMotor2.TabIndex = 32
        Me.ButtonMotor2.Text = "Start Motor 2"
        Me.ButtonMotor2.UseVisualStyleBackColor = True
        '
        'TimerMotor2
        '
        '
        'TimerMotor1Delay
        '
        '
        'TimerMotor2Delay
        '
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelIn1)
        Me.GroupBox1.Controls.Add(Me.LabelOut1)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(22, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(124, 41)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Motor 1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelIn2)
        Me.GroupBox2.Controls.Add(Me.LabelOut2)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(169, 99)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(124, 41)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Motor 2"
        '
        'RunFocusMotors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 148)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.NumericUpDownRun)
        Me.Controls.Add(Me.LabelDelay)
        Me.Controls.Add(Me.NumericUpDownDelay)
        Me.Controls.Add(Me.ButtonMotor2)
        Me.Controls.Add(Me.ButtonMotor1)
        Me.Controls.Add(Me.LabelRunTime)
        Me.Controls.Add(Me.ButtonClose)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "RunMotorsPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.RunMotorsPos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RunFocusMotors"
        Me.ShowInTaskbar = False
        Me.Text = "AGF - RunFocusMotors"
        CType(Me.NumericUpDownDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents TimerMotor1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelOut1 As System.Windows.Forms.Label
    Friend WithEvents LabelOut2 As System.Windows.Forms.Label
    Friend WithEvents LabelIn2 As System.Windows.Forms.Label
    Friend WithEvents LabelIn1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownRun As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelDelay As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonMotor1 As System.Windows.Forms.Button
    Friend WithEvents LabelRunTime As System.Windows.Forms.Label
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonMotor2 As System.Windows.Forms.Button
    Friend WithEvents TimerMotor2 As System.Windows.Forms.Timer
    Friend WithEvents TimerMotor1Delay As System.Windows.Forms.Timer
    Friend WithEvents TimerMotor2Delay As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
