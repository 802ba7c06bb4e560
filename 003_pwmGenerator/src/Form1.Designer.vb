<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.gbSerialSetting = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtActualVdd = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.picbox_logo = New System.Windows.Forms.PictureBox
        Me.lblModel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboPort = New System.Windows.Forms.ComboBox
        Me.cmdConnect = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gbPWM_Control = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPWM2_Volt = New System.Windows.Forms.TextBox
        Me.txtPWM1_Volt = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdPWM2_On = New System.Windows.Forms.Button
        Me.cmdPWM1_On = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPWM2_Percentage = New System.Windows.Forms.TextBox
        Me.txtPWM1_Percentage = New System.Windows.Forms.TextBox
        Me.txtPWM2_Ratio = New System.Windows.Forms.TextBox
        Me.txtPWM1_Ratio = New System.Windows.Forms.TextBox
        Me.HScrollBar_PWM2 = New System.Windows.Forms.HScrollBar
        Me.HScrollBar_PWM1 = New System.Windows.Forms.HScrollBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.gbFreq_Setting = New System.Windows.Forms.GroupBox
        Me.cboPWM2 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboPWM1 = New System.Windows.Forms.CheckBox
        Me.HScrollBar_Freq = New System.Windows.Forms.HScrollBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPWM_Frequency = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.gbCommandLine = New System.Windows.Forms.GroupBox
        Me.txtLine3 = New System.Windows.Forms.TextBox
        Me.btnSend3 = New System.Windows.Forms.Button
        Me.txtLine2 = New System.Windows.Forms.TextBox
        Me.btnSend2 = New System.Windows.Forms.Button
        Me.txtLine1 = New System.Windows.Forms.TextBox
        Me.btnSend1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.gbSerialSetting.SuspendLayout()
        CType(Me.picbox_logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPWM_Control.SuspendLayout()
        Me.gbFreq_Setting.SuspendLayout()
        Me.gbCommandLine.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 115200
        '
        'gbSerialSetting
        '
        Me.gbSerialSetting.Controls.Add(Me.Label12)
        Me.gbSerialSetting.Controls.Add(Me.txtActualVdd)
        Me.gbSerialSetting.Controls.Add(Me.Label10)
        Me.gbSerialSetting.Controls.Add(Me.picbox_logo)
        Me.gbSerialSetting.Controls.Add(Me.lblModel)
        Me.gbSerialSetting.Controls.Add(Me.Label1)
        Me.gbSerialSetting.Controls.Add(Me.cboPort)
        Me.gbSerialSetting.Controls.Add(Me.cmdConnect)
        Me.gbSerialSetting.Location = New System.Drawing.Point(6, 228)
        Me.gbSerialSetting.Name = "gbSerialSetting"
        Me.gbSerialSetting.Size = New System.Drawing.Size(238, 132)
        Me.gbSerialSetting.TabIndex = 4
        Me.gbSerialSetting.TabStop = False
        Me.gbSerialSetting.Text = "Comm. Setting"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(116, 13)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = "[Measure from +/- pins]"
        '
        'txtActualVdd
        '
        Me.txtActualVdd.Location = New System.Drawing.Point(105, 79)
        Me.txtActualVdd.MaxLength = 5
        Me.txtActualVdd.Name = "txtActualVdd"
        Me.txtActualVdd.Size = New System.Drawing.Size(43, 20)
        Me.txtActualVdd.TabIndex = 83
        Me.txtActualVdd.Text = "5.000"
        Me.txtActualVdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Actual VDD [V]:"
        '
        'picbox_logo
        '
        Me.picbox_logo.Image = CType(resources.GetObject("picbox_logo.Image"), System.Drawing.Image)
        Me.picbox_logo.Location = New System.Drawing.Point(185, 63)
        Me.picbox_logo.Name = "picbox_logo"
        Me.picbox_logo.Size = New System.Drawing.Size(43, 63)
        Me.picbox_logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picbox_logo.TabIndex = 18
        Me.picbox_logo.TabStop = False
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.Location = New System.Drawing.Point(16, 53)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(42, 13)
        Me.lblModel.TabIndex = 7
        Me.lblModel.Text = "Model: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Port:"
        '
        'cboPort
        '
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(54, 22)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(66, 21)
        Me.cboPort.TabIndex = 5
        '
        'cmdConnect
        '
        Me.cmdConnect.Location = New System.Drawing.Point(137, 20)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(74, 24)
        Me.cmdConnect.TabIndex = 3
        Me.cmdConnect.Text = "Connect"
        Me.cmdConnect.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'gbPWM_Control
        '
        Me.gbPWM_Control.Controls.Add(Me.Label14)
        Me.gbPWM_Control.Controls.Add(Me.Label11)
        Me.gbPWM_Control.Controls.Add(Me.txtPWM2_Volt)
        Me.gbPWM_Control.Controls.Add(Me.txtPWM1_Volt)
        Me.gbPWM_Control.Controls.Add(Me.Label9)
        Me.gbPWM_Control.Controls.Add(Me.cmdPWM2_On)
        Me.gbPWM_Control.Controls.Add(Me.cmdPWM1_On)
        Me.gbPWM_Control.Controls.Add(Me.Label17)
        Me.gbPWM_Control.Controls.Add(Me.Label7)
        Me.gbPWM_Control.Controls.Add(Me.Label8)
        Me.gbPWM_Control.Controls.Add(Me.Label15)
        Me.gbPWM_Control.Controls.Add(Me.Label16)
        Me.gbPWM_Control.Controls.Add(Me.txtPWM2_Percentage)
        Me.gbPWM_Control.Controls.Add(Me.txtPWM1_Percentage)
        Me.gbPWM_Control.Controls.Add(Me.txtPWM2_Ratio)
        Me.gbPWM_Control.Controls.Add(Me.txtPWM1_Ratio)
        Me.gbPWM_Control.Controls.Add(Me.HScrollBar_PWM2)
        Me.gbPWM_Control.Controls.Add(Me.HScrollBar_PWM1)
        Me.gbPWM_Control.Controls.Add(Me.Label5)
        Me.gbPWM_Control.Controls.Add(Me.Label6)
        Me.gbPWM_Control.Controls.Add(Me.ShapeContainer2)
        Me.gbPWM_Control.Enabled = False
        Me.gbPWM_Control.Location = New System.Drawing.Point(6, 3)
        Me.gbPWM_Control.Name = "gbPWM_Control"
        Me.gbPWM_Control.Size = New System.Drawing.Size(562, 131)
        Me.gbPWM_Control.TabIndex = 12
        Me.gbPWM_Control.TabStop = False
        Me.gbPWM_Control.Text = "PWM Control"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(139, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(177, 13)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "[For 10bit PWM: Freq = 3k,12k,47k]"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(444, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "DAC [V]"
        '
        'txtPWM2_Volt
        '
        Me.txtPWM2_Volt.Location = New System.Drawing.Point(445, 86)
        Me.txtPWM2_Volt.Name = "txtPWM2_Volt"
        Me.txtPWM2_Volt.ReadOnly = True
        Me.txtPWM2_Volt.Size = New System.Drawing.Size(43, 20)
        Me.txtPWM2_Volt.TabIndex = 94
        Me.txtPWM2_Volt.Text = "0.000"
        Me.txtPWM2_Volt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPWM1_Volt
        '
        Me.txtPWM1_Volt.Location = New System.Drawing.Point(445, 58)
        Me.txtPWM1_Volt.Name = "txtPWM1_Volt"
        Me.txtPWM1_Volt.ReadOnly = True
        Me.txtPWM1_Volt.Size = New System.Drawing.Size(43, 20)
        Me.txtPWM1_Volt.TabIndex = 93
        Me.txtPWM1_Volt.Text = "0.000"
        Me.txtPWM1_Volt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(495, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 92
        Me.Label9.Text = "On/Off"
        '
        'cmdPWM2_On
        '
        Me.cmdPWM2_On.BackColor = System.Drawing.Color.Red
        Me.cmdPWM2_On.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPWM2_On.Location = New System.Drawing.Point(496, 85)
        Me.cmdPWM2_On.Name = "cmdPWM2_On"
        Me.cmdPWM2_On.Size = New System.Drawing.Size(49, 23)
        Me.cmdPWM2_On.TabIndex = 91
        Me.cmdPWM2_On.Text = "Off"
        Me.cmdPWM2_On.UseVisualStyleBackColor = False
        '
        'cmdPWM1_On
        '
        Me.cmdPWM1_On.BackColor = System.Drawing.Color.Red
        Me.cmdPWM1_On.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPWM1_On.Location = New System.Drawing.Point(496, 57)
        Me.cmdPWM1_On.Name = "cmdPWM1_On"
        Me.cmdPWM1_On.Size = New System.Drawing.Size(49, 23)
        Me.cmdPWM1_On.TabIndex = 90
        Me.cmdPWM1_On.Text = "Off"
        Me.cmdPWM1_On.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(311, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 89
        Me.Label17.Text = "100%"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(409, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 87
        Me.Label7.Text = "%"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(350, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Ratio"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(103, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 13)
        Me.Label15.TabIndex = 85
        Me.Label15.Text = "0%"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(44, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(26, 13)
        Me.Label16.TabIndex = 84
        Me.Label16.Text = "Port"
        '
        'txtPWM2_Percentage
        '
        Me.txtPWM2_Percentage.Location = New System.Drawing.Point(395, 86)
        Me.txtPWM2_Percentage.Name = "txtPWM2_Percentage"
        Me.txtPWM2_Percentage.ReadOnly = True
        Me.txtPWM2_Percentage.Size = New System.Drawing.Size(43, 20)
        Me.txtPWM2_Percentage.TabIndex = 83
        Me.txtPWM2_Percentage.Text = "0"
        Me.txtPWM2_Percentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPWM1_Percentage
        '
        Me.txtPWM1_Percentage.Location = New System.Drawing.Point(395, 58)
        Me.txtPWM1_Percentage.Name = "txtPWM1_Percentage"
        Me.txtPWM1_Percentage.ReadOnly = True
        Me.txtPWM1_Percentage.Size = New System.Drawing.Size(43, 20)
        Me.txtPWM1_Percentage.TabIndex = 82
        Me.txtPWM1_Percentage.Text = "0"
        Me.txtPWM1_Percentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPWM2_Ratio
        '
        Me.txtPWM2_Ratio.Location = New System.Drawing.Point(345, 86)
        Me.txtPWM2_Ratio.Name = "txtPWM2_Ratio"
        Me.txtPWM2_Ratio.ReadOnly = True
        Me.txtPWM2_Ratio.Size = New System.Drawing.Size(43, 20)
        Me.txtPWM2_Ratio.TabIndex = 81
        Me.txtPWM2_Ratio.Text = "0"
        Me.txtPWM2_Ratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPWM1_Ratio
        '
        Me.txtPWM1_Ratio.Location = New System.Drawing.Point(345, 58)
        Me.txtPWM1_Ratio.Name = "txtPWM1_Ratio"
        Me.txtPWM1_Ratio.ReadOnly = True
        Me.txtPWM1_Ratio.Size = New System.Drawing.Size(43, 20)
        Me.txtPWM1_Ratio.TabIndex = 80
        Me.txtPWM1_Ratio.Text = "0"
        Me.txtPWM1_Ratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HScrollBar_PWM2
        '
        Me.HScrollBar_PWM2.Location = New System.Drawing.Point(100, 86)
        Me.HScrollBar_PWM2.Maximum = 1032
        Me.HScrollBar_PWM2.Name = "HScrollBar_PWM2"
        Me.HScrollBar_PWM2.Size = New System.Drawing.Size(236, 20)
        Me.HScrollBar_PWM2.TabIndex = 79
        '
        'HScrollBar_PWM1
        '
        Me.HScrollBar_PWM1.Location = New System.Drawing.Point(100, 58)
        Me.HScrollBar_PWM1.Maximum = 1032
        Me.HScrollBar_PWM1.Name = "HScrollBar_PWM1"
        Me.HScrollBar_PWM1.Size = New System.Drawing.Size(236, 20)
        Me.HScrollBar_PWM1.TabIndex = 78
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "PWM2 [RC1]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "PWM1 [RC2]"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
        Me.ShapeContainer2.Size = New System.Drawing.Size(556, 112)
        Me.ShapeContainer2.TabIndex = 88
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 14
        Me.LineShape2.X2 = 544
        Me.LineShape2.Y1 = 29
        Me.LineShape2.Y2 = 29
        '
        'gbFreq_Setting
        '
        Me.gbFreq_Setting.Controls.Add(Me.cboPWM2)
        Me.gbFreq_Setting.Controls.Add(Me.Label13)
        Me.gbFreq_Setting.Controls.Add(Me.cboPWM1)
        Me.gbFreq_Setting.Controls.Add(Me.HScrollBar_Freq)
        Me.gbFreq_Setting.Controls.Add(Me.Label3)
        Me.gbFreq_Setting.Controls.Add(Me.txtPWM_Frequency)
        Me.gbFreq_Setting.Controls.Add(Me.Label2)
        Me.gbFreq_Setting.Controls.Add(Me.ShapeContainer1)
        Me.gbFreq_Setting.Enabled = False
        Me.gbFreq_Setting.Location = New System.Drawing.Point(6, 140)
        Me.gbFreq_Setting.Name = "gbFreq_Setting"
        Me.gbFreq_Setting.Size = New System.Drawing.Size(562, 82)
        Me.gbFreq_Setting.TabIndex = 13
        Me.gbFreq_Setting.TabStop = False
        Me.gbFreq_Setting.Text = "Frequency Setting"
        '
        'cboPWM2
        '
        Me.cboPWM2.AutoSize = True
        Me.cboPWM2.Location = New System.Drawing.Point(486, 57)
        Me.cboPWM2.Name = "cboPWM2"
        Me.cboPWM2.Size = New System.Drawing.Size(59, 17)
        Me.cboPWM2.TabIndex = 89
        Me.cboPWM2.Text = "PWM2"
        Me.cboPWM2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(488, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "50% Ratio"
        '
        'cboPWM1
        '
        Me.cboPWM1.AutoSize = True
        Me.cboPWM1.Location = New System.Drawing.Point(486, 37)
        Me.cboPWM1.Name = "cboPWM1"
        Me.cboPWM1.Size = New System.Drawing.Size(59, 17)
        Me.cboPWM1.TabIndex = 86
        Me.cboPWM1.Text = "PWM1"
        Me.cboPWM1.UseVisualStyleBackColor = True
        '
        'HScrollBar_Freq
        '
        Me.HScrollBar_Freq.Location = New System.Drawing.Point(100, 33)
        Me.HScrollBar_Freq.Maximum = 209
        Me.HScrollBar_Freq.Minimum = 3
        Me.HScrollBar_Freq.Name = "HScrollBar_Freq"
        Me.HScrollBar_Freq.Size = New System.Drawing.Size(309, 20)
        Me.HScrollBar_Freq.TabIndex = 85
        Me.HScrollBar_Freq.Value = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "[Max: 200k, Min: 3k]"
        '
        'txtPWM_Frequency
        '
        Me.txtPWM_Frequency.Location = New System.Drawing.Point(417, 33)
        Me.txtPWM_Frequency.MaxLength = 3
        Me.txtPWM_Frequency.Name = "txtPWM_Frequency"
        Me.txtPWM_Frequency.ReadOnly = True
        Me.txtPWM_Frequency.Size = New System.Drawing.Size(43, 20)
        Me.txtPWM_Frequency.TabIndex = 82
        Me.txtPWM_Frequency.Text = "10"
        Me.txtPWM_Frequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Frequency [k]"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(556, 63)
        Me.ShapeContainer1.TabIndex = 88
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 475
        Me.LineShape1.X2 = 542
        Me.LineShape1.Y1 = 14
        Me.LineShape1.Y2 = 14
        '
        'gbCommandLine
        '
        Me.gbCommandLine.Controls.Add(Me.txtLine3)
        Me.gbCommandLine.Controls.Add(Me.btnSend3)
        Me.gbCommandLine.Controls.Add(Me.txtLine2)
        Me.gbCommandLine.Controls.Add(Me.btnSend2)
        Me.gbCommandLine.Controls.Add(Me.txtLine1)
        Me.gbCommandLine.Controls.Add(Me.btnSend1)
        Me.gbCommandLine.Enabled = False
        Me.gbCommandLine.Location = New System.Drawing.Point(250, 228)
        Me.gbCommandLine.Name = "gbCommandLine"
        Me.gbCommandLine.Size = New System.Drawing.Size(315, 132)
        Me.gbCommandLine.TabIndex = 23
        Me.gbCommandLine.TabStop = False
        Me.gbCommandLine.Text = "Command Line"
        '
        'txtLine3
        '
        Me.txtLine3.Location = New System.Drawing.Point(15, 92)
        Me.txtLine3.Name = "txtLine3"
        Me.txtLine3.Size = New System.Drawing.Size(229, 20)
        Me.txtLine3.TabIndex = 13
        '
        'btnSend3
        '
        Me.btnSend3.Location = New System.Drawing.Point(250, 90)
        Me.btnSend3.Name = "btnSend3"
        Me.btnSend3.Size = New System.Drawing.Size(51, 24)
        Me.btnSend3.TabIndex = 12
        Me.btnSend3.Text = "Send"
        Me.btnSend3.UseVisualStyleBackColor = True
        '
        'txtLine2
        '
        Me.txtLine2.Location = New System.Drawing.Point(16, 60)
        Me.txtLine2.Name = "txtLine2"
        Me.txtLine2.Size = New System.Drawing.Size(229, 20)
        Me.txtLine2.TabIndex = 11
        '
        'btnSend2
        '
        Me.btnSend2.Location = New System.Drawing.Point(251, 58)
        Me.btnSend2.Name = "btnSend2"
        Me.btnSend2.Size = New System.Drawing.Size(51, 24)
        Me.btnSend2.TabIndex = 10
        Me.btnSend2.Text = "Send"
        Me.btnSend2.UseVisualStyleBackColor = True
        '
        'txtLine1
        '
        Me.txtLine1.Location = New System.Drawing.Point(16, 28)
        Me.txtLine1.Name = "txtLine1"
        Me.txtLine1.Size = New System.Drawing.Size(229, 20)
        Me.txtLine1.TabIndex = 9
        '
        'btnSend1
        '
        Me.btnSend1.Location = New System.Drawing.Point(251, 26)
        Me.btnSend1.Name = "btnSend1"
        Me.btnSend1.Size = New System.Drawing.Size(51, 24)
        Me.btnSend1.TabIndex = 8
        Me.btnSend1.Text = "Send"
        Me.btnSend1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(258, 349)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = " taldeTor Technologies © 2013 [www.belnetor.com]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 366)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.gbCommandLine)
        Me.Controls.Add(Me.gbFreq_Setting)
        Me.Controls.Add(Me.gbPWM_Control)
        Me.Controls.Add(Me.gbSerialSetting)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iCP12 PWM & Frequency Generator v1.0"
        Me.gbSerialSetting.ResumeLayout(False)
        Me.gbSerialSetting.PerformLayout()
        CType(Me.picbox_logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPWM_Control.ResumeLayout(False)
        Me.gbPWM_Control.PerformLayout()
        Me.gbFreq_Setting.ResumeLayout(False)
        Me.gbFreq_Setting.PerformLayout()
        Me.gbCommandLine.ResumeLayout(False)
        Me.gbCommandLine.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents gbSerialSetting As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents cmdConnect As System.Windows.Forms.Button
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents picbox_logo As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents gbPWM_Control As System.Windows.Forms.GroupBox
    Friend WithEvents txtPWM2_Ratio As System.Windows.Forms.TextBox
    Friend WithEvents txtPWM1_Ratio As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_PWM2 As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBar_PWM1 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdPWM1_On As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPWM2_Percentage As System.Windows.Forms.TextBox
    Friend WithEvents txtPWM1_Percentage As System.Windows.Forms.TextBox
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents cmdPWM2_On As System.Windows.Forms.Button
    Friend WithEvents gbFreq_Setting As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPWM_Frequency As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gbCommandLine As System.Windows.Forms.GroupBox
    Friend WithEvents txtLine2 As System.Windows.Forms.TextBox
    Friend WithEvents btnSend2 As System.Windows.Forms.Button
    Friend WithEvents txtLine1 As System.Windows.Forms.TextBox
    Friend WithEvents btnSend1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPWM2_Volt As System.Windows.Forms.TextBox
    Friend WithEvents txtPWM1_Volt As System.Windows.Forms.TextBox
    Friend WithEvents txtActualVdd As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboPWM1 As System.Windows.Forms.CheckBox
    Friend WithEvents HScrollBar_Freq As System.Windows.Forms.HScrollBar
    Friend WithEvents cboPWM2 As System.Windows.Forms.CheckBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents txtLine3 As System.Windows.Forms.TextBox
    Friend WithEvents btnSend3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

End Class
