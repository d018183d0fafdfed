<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Me.NumericUpDownJoulesPerStep = New System.Windows.Forms.NumericUpDown()
        Me.PictureBoxGraph = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelUpdatesPerSecond = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericUpDownPIDSampleInterval = New System.Windows.Forms.NumericUpDown()
        Me.LabelSampleInterval = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelOutput = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabelD = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LabelP = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelI = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDownSetPoint = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownD = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownI = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownP = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBoxOn = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDownSimulationSpeedFactor = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDownHeatLoss = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TimerUpdateGraph = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabelSendEmail = New System.Windows.Forms.LinkLabel()
        CType(Me.NumericUpDownJoulesPerStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDownPIDSampleInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDownSetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownSimulationSpeedFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownHeatLoss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDownJoulesPerStep
        '
        Me.NumericUpDownJoulesPerStep.Location = New System.Drawing.Point(129, 3)
        Me.NumericUpDownJoulesPerStep.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownJoulesPerStep.Name = "NumericUpDownJoulesPerStep"
        Me.NumericUpDownJoulesPerStep.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDownJoulesPerStep.TabIndex = 1
        Me.NumericUpDownJoulesPerStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownJoulesPerStep.ThousandsSeparator = True
        '
        'PictureBoxGraph
        '
        Me.PictureBoxGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxGraph.Location = New System.Drawing.Point(12, 12)
        Me.PictureBoxGraph.Name = "PictureBoxGraph"
        Me.PictureBoxGraph.Size = New System.Drawing.Size(494, 413)
        Me.PictureBoxGraph.TabIndex = 2
        Me.PictureBoxGraph.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.LinkLabelSendEmail)
        Me.Panel1.Controls.Add(Me.LabelUpdatesPerSecond)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.NumericUpDownPIDSampleInterval)
        Me.Panel1.Controls.Add(Me.LabelSampleInterval)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.NumericUpDownSimulationSpeedFactor)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.NumericUpDownHeatLoss)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.NumericUpDownJoulesPerStep)
        Me.Panel1.Location = New System.Drawing.Point(512, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 413)
        Me.Panel1.TabIndex = 3
        '
        'LabelUpdatesPerSecond
        '
        Me.LabelUpdatesPerSecond.AutoSize = True
        Me.LabelUpdatesPerSecond.Location = New System.Drawing.Point(86, 83)
        Me.LabelUpdatesPerSecond.Name = "LabelUpdatesPerSecond"
        Me.LabelUpdatesPerSecond.Size = New System.Drawing.Size(13, 13)
        Me.LabelUpdatesPerSecond.TabIndex = 13
        Me.LabelUpdatesPerSecond.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(186, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(12, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "s"
        '
        'NumericUpDownPIDSampleInterval
        '
        Me.NumericUpDownPIDSampleInterval.Location = New System.Drawing.Point(129, 55)
        Me.NumericUpDownPIDSampleInterval.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDownPIDSampleInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownPIDSampleInterval.Name = "NumericUpDownPIDSampleInterval"
        Me.NumericUpDownPIDSampleInterval.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDownPIDSampleInterval.TabIndex = 11
        Me.NumericUpDownPIDSampleInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownPIDSampleInterval.ThousandsSeparator = True
        Me.NumericUpDownPIDSampleInterval.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'LabelSampleInterval
        '
        Me.LabelSampleInterval.AutoSize = True
        Me.LabelSampleInterval.Location = New System.Drawing.Point(3, 57)
        Me.LabelSampleInterval.Name = "LabelSampleInterval"
        Me.LabelSampleInterval.Size = New System.Drawing.Size(98, 13)
        Me.LabelSampleInterval.TabIndex = 10
        Me.LabelSampleInterval.Text = "PID sample interval"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(187, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "x"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelOutput)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.LabelD)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.LabelP)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.LabelI)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownSetPoint)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownD)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownI)
        Me.GroupBox1.Controls.Add(Me.NumericUpDownP)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CheckBoxOn)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 142)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(195, 164)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PID"
        '
        'LabelOutput
        '
        Me.LabelOutput.AutoSize = True
        Me.LabelOutput.Location = New System.Drawing.Point(48, 112)
        Me.LabelOutput.Name = "LabelOutput"
        Me.LabelOutput.Size = New System.Drawing.Size(10, 13)
        Me.LabelOutput.TabIndex = 20
        Me.LabelOutput.Text = "-"
        Me.LabelOutput.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "O"
        '
        'LabelD
        '
        Me.LabelD.AutoSize = True
        Me.LabelD.Location = New System.Drawing.Point(48, 99)
        Me.LabelD.Name = "LabelD"
        Me.LabelD.Size = New System.Drawing.Size(10, 13)
        Me.LabelD.TabIndex = 18
        Me.LabelD.Text = "-"
        Me.LabelD.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 99)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "D"
        '
        'LabelP
        '
        Me.LabelP.AutoSize = True
        Me.LabelP.Location = New System.Drawing.Point(48, 72)
        Me.LabelP.Name = "LabelP"
        Me.LabelP.Size = New System.Drawing.Size(10, 13)
        Me.LabelP.TabIndex = 16
        Me.LabelP.Text = "-"
        Me.LabelP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "P"
        '
        'LabelI
        '
        Me.LabelI.AutoSize = True
        Me.LabelI.Location = New System.Drawing.Point(48, 86)
        Me.LabelI.Name = "LabelI"
        Me.LabelI.Size = New System.Drawing.Size(10, 13)
        Me.LabelI.TabIndex = 14
        Me.LabelI.Text = "-"
        Me.LabelI.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(10, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "I"
        '
        'NumericUpDownSetPoint
        '
        Me.NumericUpDownSetPoint.Location = New System.Drawing.Point(51, 44)
        Me.NumericUpDownSetPoint.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDownSetPoint.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSetPoint.Name = "NumericUpDownSetPoint"
        Me.NumericUpDownSetPoint.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDownSetPoint.TabIndex = 11
        Me.NumericUpDownSetPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownSetPoint.ThousandsSeparator = True
        Me.NumericUpDownSetPoint.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDownD
        '
        Me.NumericUpDownD.DecimalPlaces = 4
        Me.NumericUpDownD.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDownD.Location = New System.Drawing.Point(133, 70)
        Me.NumericUpDownD.Name = "NumericUpDownD"
        Me.NumericUpDownD.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDownD.TabIndex = 3
        Me.NumericUpDownD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownI
        '
        Me.NumericUpDownI.DecimalPlaces = 3
        Me.NumericUpDownI.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDownI.Location = New System.Drawing.Point(133, 44)
        Me.NumericUpDownI.Name = "NumericUpDownI"
        Me.NumericUpDownI.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDownI.TabIndex = 2
        Me.NumericUpDownI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownP
        '
        Me.NumericUpDownP.DecimalPlaces = 3
        Me.NumericUpDownP.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDownP.Location = New System.Drawing.Point(133, 18)
        Me.NumericUpDownP.Name = "NumericUpDownP"
        Me.NumericUpDownP.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDownP.TabIndex = 1
        Me.NumericUpDownP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Setpoint"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(116, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Kd"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(116, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Ki"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(116, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Kp"
        '
        'CheckBoxOn
        '
        Me.CheckBoxOn.AutoSize = True
        Me.CheckBoxOn.Location = New System.Drawing.Point(6, 19)
        Me.CheckBoxOn.Name = "CheckBoxOn"
        Me.CheckBoxOn.Size = New System.Drawing.Size(42, 17)
        Me.CheckBoxOn.TabIndex = 0
        Me.CheckBoxOn.Text = "ON"
        Me.CheckBoxOn.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Simulation speed"
        '
        'NumericUpDownSimulationSpeedFactor
        '
        Me.NumericUpDownSimulationSpeedFactor.Location = New System.Drawing.Point(129, 81)
        Me.NumericUpDownSimulationSpeedFactor.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDownSimulationSpeedFactor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSimulationSpeedFactor.Name = "NumericUpDownSimulationSpeedFactor"
        Me.NumericUpDownSimulationSpeedFactor.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDownSimulationSpeedFactor.TabIndex = 6
        Me.NumericUpDownSimulationSpeedFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownSimulationSpeedFactor.ThousandsSeparator = True
        Me.NumericUpDownSimulationSpeedFactor.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(185, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "%"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Heat loss per second"
        '
        'NumericUpDownHeatLoss
        '
        Me.NumericUpDownHeatLoss.DecimalPlaces = 2
        Me.NumericUpDownHeatLoss.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDownHeatLoss.Location = New System.Drawing.Point(129, 29)
        Me.NumericUpDownHeatLoss.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDownHeatLoss.Name = "NumericUpDownHeatLoss"
        Me.NumericUpDownHeatLoss.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDownHeatLoss.TabIndex = 3
        Me.NumericUpDownHeatLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownHeatLoss.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Joules added per second"
        '
        'TimerUpdateGraph
        '
        Me.TimerUpdateGraph.Enabled = True
        Me.TimerUpdateGraph.Interval = 40
        '
        'LinkLabelSendEmail
        '
        Me.LinkLabelSendEmail.AutoSize = True
        Me.LinkLabelSendEmail.Location = New System.Drawing.Point(54, 395)
        Me.LinkLabelSendEmail.Name = "LinkLabelSendEmail"
        Me.LinkLabelSendEmail.Size = New System.Drawing.Size(145, 13)
        Me.LinkLabelSendEmail.TabIndex = 14
        Me.LinkLabelSendEmail.TabStop = True
        Me.LinkLabelSendEmail.Text = "author@maker.example"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 437)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBoxGraph)
        Me.Name = "FormMain"
        Me.Text = "PID Simulator 2 For Temperature Control by John Doe, algorithm based on" & _
            " Arduino PID"
        CType(Me.NumericUpDownJoulesPerStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDownPIDSampleInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDownSetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownSimulationSpeedFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownHeatLoss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NumericUpDownJoulesPerStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBoxGraph As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TimerUpdateGraph As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownHeatLoss As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSimulationSpeedFactor As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownD As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownI As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownP As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxOn As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDownSetPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelI As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabelD As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LabelP As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelOutput As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownPIDSampleInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelSampleInterval As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LabelUpdatesPerSecond As System.Windows.Forms.Label
    Friend WithEvents LinkLabelSendEmail As System.Windows.Forms.LinkLabel

End Class
