<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Search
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Search))
        Me.LabelS = New System.Windows.Forms.Label()
        Me.LabelW = New System.Windows.Forms.Label()
        Me.LabelE = New System.Windows.Forms.Label()
        Me.LabelN = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DelayMS = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SlewMs = New System.Windows.Forms.NumericUpDown()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.DelayMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SlewMs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelS
        '
        Me.LabelS.AutoSize = True
        Me.LabelS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelS.Location = New System.Drawing.Point(131, 77)
        Me.LabelS.Name = "LabelS"
        Me.LabelS.Size = New System.Drawing.Size(15, 13)
        Me.LabelS.TabIndex = 46
        Me.LabelS.Text = "S"
        '
        'LabelW
        '
        Me.LabelW.AutoSize = True
        Me.LabelW.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelW.Location = New System.Drawing.Point(113, 65)
        Me.LabelW.Name = "LabelW"
        Me.LabelW.Size = New System.Drawing.Size(19, 13)
        Me.LabelW.TabIndex = 45
        Me.LabelW.Text = "W"
        '
        'LabelE
        '
        Me.LabelE.AutoSize = True
        Me.LabelE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelE.Location = New System.Drawing.Point(146, 65)
        Me.LabelE.Name = "LabelE"
        Me.LabelE.Size = New System.Drawing.Size(15, 13)
        Me.LabelE.TabIndex = 44
        Me.LabelE.Text = "E"
        '
        'LabelN
        '
        Me.LabelN.AutoSize = True
        Me.LabelN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelN.Location = New System.Drawing.Point(130, 51)
        Me.LabelN.Name = "LabelN"
        Me.LabelN.Size = New System.Drawing.Size(16, 13)
        Me.LabelN.TabIndex = 43
        Me.LabelN.Text = "N"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(98, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 19)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "MS delay"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DelayMS
        '
        Me.DelayMS.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.DelayMS.Location = New System.Drawing.Point(103, 25)
        Me.DelayMS.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.DelayMS.Minimum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.DelayMS.Name = "DelayMS"
        Me.DelayMS.Size = New System.Drawing.Size(82, 22)
        Me.DelayMS.TabIndex = 41
        Me.DelayMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DelayMS.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 19)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "MS to move"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SlewMs
        '
        Me.SlewMs.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.SlewMs.Location = New System.Drawing.Point(15, 26)
        Me.SlewMs.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.SlewMs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SlewMs.Name = "SlewMs"
        Me.SlewMs.Size = New System.Drawing.Size(82, 22)
        Me.SlewMs.TabIndex = 39
        Me.SlewMs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SlewMs.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'ButtonStart
        '
        Me.ButtonStart.Enabled = False
        Me.ButtonStart.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStart.Location = New System.Drawing.Point(15, 57)
        Me.ButtonStart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(82, 31)
        Me.ButtonStart.TabIndex = 38
        Me.ButtonStart.Text = "Begin"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 97)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(201, 22)
        Me.StatusStrip1.TabIndex = 47
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(182, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form_Search
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 119)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LabelS)
        Me.Controls.Add(Me.LabelW)
        Me.Controls.Add(Me.LabelE)
        Me.Controls.Add(Me.LabelN)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DelayMS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SlewMs)
        Me.Controls.Add(Me.ButtonStart)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", Global.AutoGuider_Port.My.MySettings.Default, "SearchPosition", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = Global.AutoGuider_Port.My.MySettings.Default.SearchPosition
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Search"
        Me.Text = "AGF - AG Search"
        CType(Me.DelayMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SlewMs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelS As System.Windows.Forms.Label
    Friend WithEvents LabelW As System.Windows.Forms.Label
    Friend WithEvents LabelE As System.Windows.Forms.Label
    Friend WithEvents LabelN As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DelayMS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SlewMs As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

End Class
