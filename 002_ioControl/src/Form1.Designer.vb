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
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.picbox_logo = New System.Windows.Forms.PictureBox
        Me.lblModel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboPort = New System.Windows.Forms.ComboBox
        Me.cmdConnect = New System.Windows.Forms.Button
        Me.gbPin = New System.Windows.Forms.GroupBox
        Me.cbaB2 = New System.Windows.Forms.CheckBox
        Me.cbaA5 = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmdRedLED = New System.Windows.Forms.Button
        Me.cmdGrnLED = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmdTypeC7 = New System.Windows.Forms.Button
        Me.cmdStatusC7 = New System.Windows.Forms.Button
        Me.cmdTypeC6 = New System.Windows.Forms.Button
        Me.cmdStatusC6 = New System.Windows.Forms.Button
        Me.cmdTypeC2 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmdStatusC2 = New System.Windows.Forms.Button
        Me.cmdStatusC1 = New System.Windows.Forms.Button
        Me.cmdTypeC1 = New System.Windows.Forms.Button
        Me.cmdStatusC0 = New System.Windows.Forms.Button
        Me.cmdTypeC0 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmdTypeB2 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdStatusB2 = New System.Windows.Forms.Button
        Me.cmdStatusB1 = New System.Windows.Forms.Button
        Me.cmdTypeB1 = New System.Windows.Forms.Button
        Me.cmdStatusB0 = New System.Windows.Forms.Button
        Me.cmdTypeB0 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdTypeA5 = New System.Windows.Forms.Button
        Me.cmdStatusA5 = New System.Windows.Forms.Button
        Me.cbaA3 = New System.Windows.Forms.CheckBox
        Me.cbaA2 = New System.Windows.Forms.CheckBox
        Me.cbaA1 = New System.Windows.Forms.CheckBox
        Me.cbaA0 = New System.Windows.Forms.CheckBox
        Me.cmdTypeA0 = New System.Windows.Forms.Button
        Me.cmdTypeA1 = New System.Windows.Forms.Button
        Me.lblA3 = New System.Windows.Forms.Label
        Me.cmdTypeA3 = New System.Windows.Forms.Button
        Me.cmdStatusA3 = New System.Windows.Forms.Button
        Me.cmdTypeA2 = New System.Windows.Forms.Button
        Me.lblA2 = New System.Windows.Forms.Label
        Me.lblA1 = New System.Windows.Forms.Label
        Me.cmdStatusA2 = New System.Windows.Forms.Button
        Me.cmdStatusA1 = New System.Windows.Forms.Button
        Me.cmdStatusA0 = New System.Windows.Forms.Button
        Me.lblA0 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.gbPort = New System.Windows.Forms.GroupBox
        Me.cmdAll_Analog = New System.Windows.Forms.Button
        Me.cmdPullUp = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdAll_High = New System.Windows.Forms.Button
        Me.cmdAll_Low = New System.Windows.Forms.Button
        Me.cmdAll_Output = New System.Windows.Forms.Button
        Me.cmdAll_Input = New System.Windows.Forms.Button
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbSerialSetting.SuspendLayout()
        CType(Me.picbox_logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPin.SuspendLayout()
        Me.gbPort.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 115200
        '
        'gbSerialSetting
        '
        Me.gbSerialSetting.Controls.Add(Me.TextBox1)
        Me.gbSerialSetting.Controls.Add(Me.picbox_logo)
        Me.gbSerialSetting.Controls.Add(Me.lblModel)
        Me.gbSerialSetting.Controls.Add(Me.Label1)
        Me.gbSerialSetting.Controls.Add(Me.cboPort)
        Me.gbSerialSetting.Controls.Add(Me.cmdConnect)
        Me.gbSerialSetting.Location = New System.Drawing.Point(263, 3)
        Me.gbSerialSetting.Name = "gbSerialSetting"
        Me.gbSerialSetting.Size = New System.Drawing.Size(137, 180)
        Me.gbSerialSetting.TabIndex = 4
        Me.gbSerialSetting.TabStop = False
        Me.gbSerialSetting.Text = "Comm. Setting"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(3, 113)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(79, 20)
        Me.TextBox1.TabIndex = 19
        Me.TextBox1.Visible = False
        '
        'picbox_logo
        '
        Me.picbox_logo.Image = CType(resources.GetObject("picbox_logo.Image"), System.Drawing.Image)
        Me.picbox_logo.Location = New System.Drawing.Point(88, 111)
        Me.picbox_logo.Name = "picbox_logo"
        Me.picbox_logo.Size = New System.Drawing.Size(43, 63)
        Me.picbox_logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picbox_logo.TabIndex = 18
        Me.picbox_logo.TabStop = False
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.Location = New System.Drawing.Point(4, 162)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(42, 13)
        Me.lblModel.TabIndex = 7
        Me.lblModel.Text = "Model: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Port:"
        '
        'cboPort
        '
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(54, 20)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(66, 21)
        Me.cboPort.TabIndex = 5
        '
        'cmdConnect
        '
        Me.cmdConnect.Location = New System.Drawing.Point(22, 49)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(98, 24)
        Me.cmdConnect.TabIndex = 3
        Me.cmdConnect.Text = "Connect"
        Me.cmdConnect.UseVisualStyleBackColor = True
        '
        'gbPin
        '
        Me.gbPin.Controls.Add(Me.cbaB2)
        Me.gbPin.Controls.Add(Me.cbaA5)
        Me.gbPin.Controls.Add(Me.Label27)
        Me.gbPin.Controls.Add(Me.cmdRedLED)
        Me.gbPin.Controls.Add(Me.cmdGrnLED)
        Me.gbPin.Controls.Add(Me.Label18)
        Me.gbPin.Controls.Add(Me.Label19)
        Me.gbPin.Controls.Add(Me.cmdTypeC7)
        Me.gbPin.Controls.Add(Me.cmdStatusC7)
        Me.gbPin.Controls.Add(Me.cmdTypeC6)
        Me.gbPin.Controls.Add(Me.cmdStatusC6)
        Me.gbPin.Controls.Add(Me.cmdTypeC2)
        Me.gbPin.Controls.Add(Me.Label20)
        Me.gbPin.Controls.Add(Me.Label21)
        Me.gbPin.Controls.Add(Me.cmdStatusC2)
        Me.gbPin.Controls.Add(Me.cmdStatusC1)
        Me.gbPin.Controls.Add(Me.cmdTypeC1)
        Me.gbPin.Controls.Add(Me.cmdStatusC0)
        Me.gbPin.Controls.Add(Me.cmdTypeC0)
        Me.gbPin.Controls.Add(Me.Label22)
        Me.gbPin.Controls.Add(Me.cmdTypeB2)
        Me.gbPin.Controls.Add(Me.Label12)
        Me.gbPin.Controls.Add(Me.Label13)
        Me.gbPin.Controls.Add(Me.cmdStatusB2)
        Me.gbPin.Controls.Add(Me.cmdStatusB1)
        Me.gbPin.Controls.Add(Me.cmdTypeB1)
        Me.gbPin.Controls.Add(Me.cmdStatusB0)
        Me.gbPin.Controls.Add(Me.cmdTypeB0)
        Me.gbPin.Controls.Add(Me.Label14)
        Me.gbPin.Controls.Add(Me.Label3)
        Me.gbPin.Controls.Add(Me.cmdTypeA5)
        Me.gbPin.Controls.Add(Me.cmdStatusA5)
        Me.gbPin.Controls.Add(Me.cbaA3)
        Me.gbPin.Controls.Add(Me.cbaA2)
        Me.gbPin.Controls.Add(Me.cbaA1)
        Me.gbPin.Controls.Add(Me.cbaA0)
        Me.gbPin.Controls.Add(Me.cmdTypeA0)
        Me.gbPin.Controls.Add(Me.cmdTypeA1)
        Me.gbPin.Controls.Add(Me.lblA3)
        Me.gbPin.Controls.Add(Me.cmdTypeA3)
        Me.gbPin.Controls.Add(Me.cmdStatusA3)
        Me.gbPin.Controls.Add(Me.cmdTypeA2)
        Me.gbPin.Controls.Add(Me.lblA2)
        Me.gbPin.Controls.Add(Me.lblA1)
        Me.gbPin.Controls.Add(Me.cmdStatusA2)
        Me.gbPin.Controls.Add(Me.cmdStatusA1)
        Me.gbPin.Controls.Add(Me.cmdStatusA0)
        Me.gbPin.Controls.Add(Me.lblA0)
        Me.gbPin.Controls.Add(Me.Label9)
        Me.gbPin.Controls.Add(Me.Label4)
        Me.gbPin.Controls.Add(Me.Label10)
        Me.gbPin.Controls.Add(Me.Label11)
        Me.gbPin.Controls.Add(Me.ShapeContainer1)
        Me.gbPin.Enabled = False
        Me.gbPin.Location = New System.Drawing.Point(6, 3)
        Me.gbPin.Name = "gbPin"
        Me.gbPin.Size = New System.Drawing.Size(251, 464)
        Me.gbPin.TabIndex = 11
        Me.gbPin.TabStop = False
        Me.gbPin.Text = "Pin Setting"
        '
        'cbaB2
        '
        Me.cbaB2.AutoSize = True
        Me.cbaB2.Location = New System.Drawing.Point(205, 258)
        Me.cbaB2.Name = "cbaB2"
        Me.cbaB2.Size = New System.Drawing.Size(15, 14)
        Me.cbaB2.TabIndex = 118
        Me.cbaB2.UseVisualStyleBackColor = True
        '
        'cbaA5
        '
        Me.cbaA5.AutoSize = True
        Me.cbaA5.Location = New System.Drawing.Point(205, 171)
        Me.cbaA5.Name = "cbaA5"
        Me.cbaA5.Size = New System.Drawing.Size(15, 14)
        Me.cbaA5.TabIndex = 117
        Me.cbaA5.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(20, 429)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(28, 13)
        Me.Label27.TabIndex = 116
        Me.Label27.Text = "LED"
        '
        'cmdRedLED
        '
        Me.cmdRedLED.BackColor = System.Drawing.Color.Red
        Me.cmdRedLED.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRedLED.Location = New System.Drawing.Point(117, 426)
        Me.cmdRedLED.Name = "cmdRedLED"
        Me.cmdRedLED.Size = New System.Drawing.Size(49, 23)
        Me.cmdRedLED.TabIndex = 115
        Me.cmdRedLED.Text = "Off"
        Me.cmdRedLED.UseVisualStyleBackColor = False
        '
        'cmdGrnLED
        '
        Me.cmdGrnLED.BackColor = System.Drawing.Color.Lime
        Me.cmdGrnLED.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGrnLED.Location = New System.Drawing.Point(54, 426)
        Me.cmdGrnLED.Name = "cmdGrnLED"
        Me.cmdGrnLED.Size = New System.Drawing.Size(49, 23)
        Me.cmdGrnLED.TabIndex = 114
        Me.cmdGrnLED.Text = "Off"
        Me.cmdGrnLED.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(24, 403)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 13)
        Me.Label18.TabIndex = 113
        Me.Label18.Text = "C7"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 374)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 13)
        Me.Label19.TabIndex = 112
        Me.Label19.Text = "C6"
        '
        'cmdTypeC7
        '
        Me.cmdTypeC7.Location = New System.Drawing.Point(50, 398)
        Me.cmdTypeC7.Name = "cmdTypeC7"
        Me.cmdTypeC7.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeC7.TabIndex = 111
        Me.cmdTypeC7.Text = "Input"
        Me.cmdTypeC7.UseVisualStyleBackColor = True
        '
        'cmdStatusC7
        '
        Me.cmdStatusC7.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC7.Enabled = False
        Me.cmdStatusC7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC7.Location = New System.Drawing.Point(114, 398)
        Me.cmdStatusC7.Name = "cmdStatusC7"
        Me.cmdStatusC7.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusC7.TabIndex = 110
        Me.cmdStatusC7.Text = "Low"
        Me.cmdStatusC7.UseVisualStyleBackColor = False
        '
        'cmdTypeC6
        '
        Me.cmdTypeC6.Location = New System.Drawing.Point(50, 369)
        Me.cmdTypeC6.Name = "cmdTypeC6"
        Me.cmdTypeC6.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeC6.TabIndex = 109
        Me.cmdTypeC6.Text = "Input"
        Me.cmdTypeC6.UseVisualStyleBackColor = True
        '
        'cmdStatusC6
        '
        Me.cmdStatusC6.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC6.Enabled = False
        Me.cmdStatusC6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC6.Location = New System.Drawing.Point(114, 369)
        Me.cmdStatusC6.Name = "cmdStatusC6"
        Me.cmdStatusC6.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusC6.TabIndex = 108
        Me.cmdStatusC6.Text = "Low"
        Me.cmdStatusC6.UseVisualStyleBackColor = False
        '
        'cmdTypeC2
        '
        Me.cmdTypeC2.Location = New System.Drawing.Point(50, 340)
        Me.cmdTypeC2.Name = "cmdTypeC2"
        Me.cmdTypeC2.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeC2.TabIndex = 107
        Me.cmdTypeC2.Text = "Input"
        Me.cmdTypeC2.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(24, 345)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 106
        Me.Label20.Text = "C2"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(24, 316)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 13)
        Me.Label21.TabIndex = 105
        Me.Label21.Text = "C1"
        '
        'cmdStatusC2
        '
        Me.cmdStatusC2.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC2.Enabled = False
        Me.cmdStatusC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC2.Location = New System.Drawing.Point(114, 340)
        Me.cmdStatusC2.Name = "cmdStatusC2"
        Me.cmdStatusC2.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusC2.TabIndex = 104
        Me.cmdStatusC2.Text = "Low"
        Me.cmdStatusC2.UseVisualStyleBackColor = False
        '
        'cmdStatusC1
        '
        Me.cmdStatusC1.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC1.Enabled = False
        Me.cmdStatusC1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC1.Location = New System.Drawing.Point(114, 311)
        Me.cmdStatusC1.Name = "cmdStatusC1"
        Me.cmdStatusC1.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusC1.TabIndex = 103
        Me.cmdStatusC1.Text = "Low"
        Me.cmdStatusC1.UseVisualStyleBackColor = False
        '
        'cmdTypeC1
        '
        Me.cmdTypeC1.Location = New System.Drawing.Point(50, 311)
        Me.cmdTypeC1.Name = "cmdTypeC1"
        Me.cmdTypeC1.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeC1.TabIndex = 102
        Me.cmdTypeC1.Text = "Input"
        Me.cmdTypeC1.UseVisualStyleBackColor = True
        '
        'cmdStatusC0
        '
        Me.cmdStatusC0.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC0.Enabled = False
        Me.cmdStatusC0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC0.Location = New System.Drawing.Point(114, 282)
        Me.cmdStatusC0.Name = "cmdStatusC0"
        Me.cmdStatusC0.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusC0.TabIndex = 101
        Me.cmdStatusC0.Text = "Low"
        Me.cmdStatusC0.UseVisualStyleBackColor = False
        '
        'cmdTypeC0
        '
        Me.cmdTypeC0.Location = New System.Drawing.Point(50, 282)
        Me.cmdTypeC0.Name = "cmdTypeC0"
        Me.cmdTypeC0.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeC0.TabIndex = 100
        Me.cmdTypeC0.Text = "Input"
        Me.cmdTypeC0.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(24, 287)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 13)
        Me.Label22.TabIndex = 99
        Me.Label22.Text = "C0"
        '
        'cmdTypeB2
        '
        Me.cmdTypeB2.Location = New System.Drawing.Point(50, 253)
        Me.cmdTypeB2.Name = "cmdTypeB2"
        Me.cmdTypeB2.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeB2.TabIndex = 98
        Me.cmdTypeB2.Text = "Input"
        Me.cmdTypeB2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 258)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 97
        Me.Label12.Text = "B2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 229)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 13)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "B1"
        '
        'cmdStatusB2
        '
        Me.cmdStatusB2.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusB2.Enabled = False
        Me.cmdStatusB2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusB2.Location = New System.Drawing.Point(114, 253)
        Me.cmdStatusB2.Name = "cmdStatusB2"
        Me.cmdStatusB2.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusB2.TabIndex = 95
        Me.cmdStatusB2.Text = "Low"
        Me.cmdStatusB2.UseVisualStyleBackColor = False
        '
        'cmdStatusB1
        '
        Me.cmdStatusB1.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusB1.Enabled = False
        Me.cmdStatusB1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusB1.Location = New System.Drawing.Point(114, 224)
        Me.cmdStatusB1.Name = "cmdStatusB1"
        Me.cmdStatusB1.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusB1.TabIndex = 94
        Me.cmdStatusB1.Text = "Low"
        Me.cmdStatusB1.UseVisualStyleBackColor = False
        '
        'cmdTypeB1
        '
        Me.cmdTypeB1.Location = New System.Drawing.Point(50, 224)
        Me.cmdTypeB1.Name = "cmdTypeB1"
        Me.cmdTypeB1.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeB1.TabIndex = 93
        Me.cmdTypeB1.Text = "Input"
        Me.cmdTypeB1.UseVisualStyleBackColor = True
        '
        'cmdStatusB0
        '
        Me.cmdStatusB0.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusB0.Enabled = False
        Me.cmdStatusB0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusB0.Location = New System.Drawing.Point(114, 195)
        Me.cmdStatusB0.Name = "cmdStatusB0"
        Me.cmdStatusB0.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusB0.TabIndex = 92
        Me.cmdStatusB0.Text = "Low"
        Me.cmdStatusB0.UseVisualStyleBackColor = False
        '
        'cmdTypeB0
        '
        Me.cmdTypeB0.Location = New System.Drawing.Point(50, 195)
        Me.cmdTypeB0.Name = "cmdTypeB0"
        Me.cmdTypeB0.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeB0.TabIndex = 91
        Me.cmdTypeB0.Text = "Input"
        Me.cmdTypeB0.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 200)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 13)
        Me.Label14.TabIndex = 90
        Me.Label14.Text = "B0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "A5"
        '
        'cmdTypeA5
        '
        Me.cmdTypeA5.Location = New System.Drawing.Point(50, 166)
        Me.cmdTypeA5.Name = "cmdTypeA5"
        Me.cmdTypeA5.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeA5.TabIndex = 88
        Me.cmdTypeA5.Text = "Input"
        Me.cmdTypeA5.UseVisualStyleBackColor = True
        '
        'cmdStatusA5
        '
        Me.cmdStatusA5.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA5.Enabled = False
        Me.cmdStatusA5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA5.Location = New System.Drawing.Point(114, 166)
        Me.cmdStatusA5.Name = "cmdStatusA5"
        Me.cmdStatusA5.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusA5.TabIndex = 87
        Me.cmdStatusA5.Text = "Low"
        Me.cmdStatusA5.UseVisualStyleBackColor = False
        '
        'cbaA3
        '
        Me.cbaA3.AutoSize = True
        Me.cbaA3.Location = New System.Drawing.Point(205, 141)
        Me.cbaA3.Name = "cbaA3"
        Me.cbaA3.Size = New System.Drawing.Size(15, 14)
        Me.cbaA3.TabIndex = 86
        Me.cbaA3.UseVisualStyleBackColor = True
        '
        'cbaA2
        '
        Me.cbaA2.AutoSize = True
        Me.cbaA2.Location = New System.Drawing.Point(205, 111)
        Me.cbaA2.Name = "cbaA2"
        Me.cbaA2.Size = New System.Drawing.Size(15, 14)
        Me.cbaA2.TabIndex = 85
        Me.cbaA2.UseVisualStyleBackColor = True
        '
        'cbaA1
        '
        Me.cbaA1.AutoSize = True
        Me.cbaA1.Location = New System.Drawing.Point(205, 83)
        Me.cbaA1.Name = "cbaA1"
        Me.cbaA1.Size = New System.Drawing.Size(15, 14)
        Me.cbaA1.TabIndex = 84
        Me.cbaA1.UseVisualStyleBackColor = True
        '
        'cbaA0
        '
        Me.cbaA0.AutoSize = True
        Me.cbaA0.Location = New System.Drawing.Point(205, 54)
        Me.cbaA0.Name = "cbaA0"
        Me.cbaA0.Size = New System.Drawing.Size(15, 14)
        Me.cbaA0.TabIndex = 83
        Me.cbaA0.UseVisualStyleBackColor = True
        '
        'cmdTypeA0
        '
        Me.cmdTypeA0.ForeColor = System.Drawing.Color.Black
        Me.cmdTypeA0.Location = New System.Drawing.Point(50, 50)
        Me.cmdTypeA0.Name = "cmdTypeA0"
        Me.cmdTypeA0.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeA0.TabIndex = 81
        Me.cmdTypeA0.Text = "Input"
        Me.cmdTypeA0.UseVisualStyleBackColor = True
        '
        'cmdTypeA1
        '
        Me.cmdTypeA1.Location = New System.Drawing.Point(50, 79)
        Me.cmdTypeA1.Name = "cmdTypeA1"
        Me.cmdTypeA1.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeA1.TabIndex = 80
        Me.cmdTypeA1.Text = "Input"
        Me.cmdTypeA1.UseVisualStyleBackColor = True
        '
        'lblA3
        '
        Me.lblA3.AutoSize = True
        Me.lblA3.Location = New System.Drawing.Point(24, 142)
        Me.lblA3.Name = "lblA3"
        Me.lblA3.Size = New System.Drawing.Size(20, 13)
        Me.lblA3.TabIndex = 79
        Me.lblA3.Text = "A3"
        '
        'cmdTypeA3
        '
        Me.cmdTypeA3.Location = New System.Drawing.Point(50, 137)
        Me.cmdTypeA3.Name = "cmdTypeA3"
        Me.cmdTypeA3.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeA3.TabIndex = 78
        Me.cmdTypeA3.Text = "Input"
        Me.cmdTypeA3.UseVisualStyleBackColor = True
        '
        'cmdStatusA3
        '
        Me.cmdStatusA3.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA3.Enabled = False
        Me.cmdStatusA3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA3.Location = New System.Drawing.Point(114, 137)
        Me.cmdStatusA3.Name = "cmdStatusA3"
        Me.cmdStatusA3.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusA3.TabIndex = 77
        Me.cmdStatusA3.Text = "Low"
        Me.cmdStatusA3.UseVisualStyleBackColor = False
        '
        'cmdTypeA2
        '
        Me.cmdTypeA2.Location = New System.Drawing.Point(50, 108)
        Me.cmdTypeA2.Name = "cmdTypeA2"
        Me.cmdTypeA2.Size = New System.Drawing.Size(58, 23)
        Me.cmdTypeA2.TabIndex = 76
        Me.cmdTypeA2.Text = "Input"
        Me.cmdTypeA2.UseVisualStyleBackColor = True
        '
        'lblA2
        '
        Me.lblA2.AutoSize = True
        Me.lblA2.Location = New System.Drawing.Point(24, 113)
        Me.lblA2.Name = "lblA2"
        Me.lblA2.Size = New System.Drawing.Size(20, 13)
        Me.lblA2.TabIndex = 75
        Me.lblA2.Text = "A2"
        '
        'lblA1
        '
        Me.lblA1.AutoSize = True
        Me.lblA1.Location = New System.Drawing.Point(24, 84)
        Me.lblA1.Name = "lblA1"
        Me.lblA1.Size = New System.Drawing.Size(20, 13)
        Me.lblA1.TabIndex = 74
        Me.lblA1.Text = "A1"
        '
        'cmdStatusA2
        '
        Me.cmdStatusA2.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA2.Enabled = False
        Me.cmdStatusA2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA2.Location = New System.Drawing.Point(114, 108)
        Me.cmdStatusA2.Name = "cmdStatusA2"
        Me.cmdStatusA2.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusA2.TabIndex = 73
        Me.cmdStatusA2.Text = "Low"
        Me.cmdStatusA2.UseVisualStyleBackColor = False
        '
        'cmdStatusA1
        '
        Me.cmdStatusA1.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA1.Enabled = False
        Me.cmdStatusA1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA1.Location = New System.Drawing.Point(114, 79)
        Me.cmdStatusA1.Name = "cmdStatusA1"
        Me.cmdStatusA1.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusA1.TabIndex = 72
        Me.cmdStatusA1.Text = "Low"
        Me.cmdStatusA1.UseVisualStyleBackColor = False
        '
        'cmdStatusA0
        '
        Me.cmdStatusA0.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA0.Enabled = False
        Me.cmdStatusA0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA0.Location = New System.Drawing.Point(114, 50)
        Me.cmdStatusA0.Name = "cmdStatusA0"
        Me.cmdStatusA0.Size = New System.Drawing.Size(59, 23)
        Me.cmdStatusA0.TabIndex = 71
        Me.cmdStatusA0.Text = "Low"
        Me.cmdStatusA0.UseVisualStyleBackColor = False
        '
        'lblA0
        '
        Me.lblA0.AutoSize = True
        Me.lblA0.Location = New System.Drawing.Point(24, 55)
        Me.lblA0.Name = "lblA0"
        Me.lblA0.Size = New System.Drawing.Size(20, 13)
        Me.lblA0.TabIndex = 70
        Me.lblA0.Text = "A0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(192, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Analog"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(125, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Status"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(66, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Type"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Name"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(245, 445)
        Me.ShapeContainer1.TabIndex = 50
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 7
        Me.LineShape1.X2 = 238
        Me.LineShape1.Y1 = 27
        Me.LineShape1.Y2 = 27
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 500
        '
        'gbPort
        '
        Me.gbPort.Controls.Add(Me.cmdAll_Analog)
        Me.gbPort.Controls.Add(Me.cmdPullUp)
        Me.gbPort.Controls.Add(Me.Label6)
        Me.gbPort.Controls.Add(Me.Label2)
        Me.gbPort.Controls.Add(Me.cmdAll_High)
        Me.gbPort.Controls.Add(Me.cmdAll_Low)
        Me.gbPort.Controls.Add(Me.cmdAll_Output)
        Me.gbPort.Controls.Add(Me.cmdAll_Input)
        Me.gbPort.Controls.Add(Me.ShapeContainer2)
        Me.gbPort.Enabled = False
        Me.gbPort.Location = New System.Drawing.Point(264, 189)
        Me.gbPort.Name = "gbPort"
        Me.gbPort.Size = New System.Drawing.Size(130, 278)
        Me.gbPort.TabIndex = 12
        Me.gbPort.TabStop = False
        Me.gbPort.Text = "Port Setting"
        '
        'cmdAll_Analog
        '
        Me.cmdAll_Analog.ForeColor = System.Drawing.Color.Black
        Me.cmdAll_Analog.Location = New System.Drawing.Point(34, 149)
        Me.cmdAll_Analog.Name = "cmdAll_Analog"
        Me.cmdAll_Analog.Size = New System.Drawing.Size(65, 23)
        Me.cmdAll_Analog.TabIndex = 104
        Me.cmdAll_Analog.Text = "All Analog"
        Me.cmdAll_Analog.UseVisualStyleBackColor = True
        '
        'cmdPullUp
        '
        Me.cmdPullUp.Location = New System.Drawing.Point(61, 233)
        Me.cmdPullUp.Name = "cmdPullUp"
        Me.cmdPullUp.Size = New System.Drawing.Size(58, 23)
        Me.cmdPullUp.TabIndex = 103
        Me.cmdPullUp.Text = "Enable"
        Me.cmdPullUp.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "[Port B]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 229)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Pull Up:"
        '
        'cmdAll_High
        '
        Me.cmdAll_High.Enabled = False
        Me.cmdAll_High.ForeColor = System.Drawing.Color.Black
        Me.cmdAll_High.Location = New System.Drawing.Point(34, 120)
        Me.cmdAll_High.Name = "cmdAll_High"
        Me.cmdAll_High.Size = New System.Drawing.Size(65, 23)
        Me.cmdAll_High.TabIndex = 85
        Me.cmdAll_High.Text = "All High"
        Me.cmdAll_High.UseVisualStyleBackColor = True
        '
        'cmdAll_Low
        '
        Me.cmdAll_Low.Enabled = False
        Me.cmdAll_Low.ForeColor = System.Drawing.Color.Black
        Me.cmdAll_Low.Location = New System.Drawing.Point(34, 91)
        Me.cmdAll_Low.Name = "cmdAll_Low"
        Me.cmdAll_Low.Size = New System.Drawing.Size(65, 23)
        Me.cmdAll_Low.TabIndex = 84
        Me.cmdAll_Low.Text = "All Low"
        Me.cmdAll_Low.UseVisualStyleBackColor = True
        '
        'cmdAll_Output
        '
        Me.cmdAll_Output.ForeColor = System.Drawing.Color.Black
        Me.cmdAll_Output.Location = New System.Drawing.Point(34, 62)
        Me.cmdAll_Output.Name = "cmdAll_Output"
        Me.cmdAll_Output.Size = New System.Drawing.Size(65, 23)
        Me.cmdAll_Output.TabIndex = 83
        Me.cmdAll_Output.Text = "All Output"
        Me.cmdAll_Output.UseVisualStyleBackColor = True
        '
        'cmdAll_Input
        '
        Me.cmdAll_Input.ForeColor = System.Drawing.Color.Black
        Me.cmdAll_Input.Location = New System.Drawing.Point(34, 33)
        Me.cmdAll_Input.Name = "cmdAll_Input"
        Me.cmdAll_Input.Size = New System.Drawing.Size(65, 23)
        Me.cmdAll_Input.TabIndex = 82
        Me.cmdAll_Input.Text = "All Input"
        Me.cmdAll_Input.UseVisualStyleBackColor = True
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 6
        Me.LineShape2.X2 = 117
        Me.LineShape2.Y1 = 201
        Me.LineShape2.Y2 = 201
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
        Me.ShapeContainer2.Size = New System.Drawing.Size(124, 259)
        Me.ShapeContainer2.TabIndex = 105
        Me.ShapeContainer2.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 458)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(248, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = " Sample Devices Co. © 2013 [www.sample-devices.example]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 479)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gbPort)
        Me.Controls.Add(Me.gbPin)
        Me.Controls.Add(Me.gbSerialSetting)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iCP12 Digital & Analog Control v1.1"
        Me.gbSerialSetting.ResumeLayout(False)
        Me.gbSerialSetting.PerformLayout()
        CType(Me.picbox_logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPin.ResumeLayout(False)
        Me.gbPin.PerformLayout()
        Me.gbPort.ResumeLayout(False)
        Me.gbPort.PerformLayout()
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
    Friend WithEvents gbPin As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbaB2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbaA5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmdRedLED As System.Windows.Forms.Button
    Friend WithEvents cmdGrnLED As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmdTypeC7 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusC7 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeC6 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusC6 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeC2 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmdStatusC2 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusC1 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeC1 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusC0 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeC0 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmdTypeB2 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdStatusB2 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusB1 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeB1 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusB0 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeB0 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdTypeA5 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusA5 As System.Windows.Forms.Button
    Friend WithEvents cbaA3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbaA2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbaA1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbaA0 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTypeA0 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeA1 As System.Windows.Forms.Button
    Friend WithEvents lblA3 As System.Windows.Forms.Label
    Friend WithEvents cmdTypeA3 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusA3 As System.Windows.Forms.Button
    Friend WithEvents cmdTypeA2 As System.Windows.Forms.Button
    Friend WithEvents lblA2 As System.Windows.Forms.Label
    Friend WithEvents lblA1 As System.Windows.Forms.Label
    Friend WithEvents cmdStatusA2 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusA1 As System.Windows.Forms.Button
    Friend WithEvents cmdStatusA0 As System.Windows.Forms.Button
    Friend WithEvents lblA0 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents gbPort As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAll_High As System.Windows.Forms.Button
    Friend WithEvents cmdAll_Low As System.Windows.Forms.Button
    Friend WithEvents cmdAll_Output As System.Windows.Forms.Button
    Friend WithEvents cmdAll_Input As System.Windows.Forms.Button
    Friend WithEvents cmdPullUp As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdAll_Analog As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
