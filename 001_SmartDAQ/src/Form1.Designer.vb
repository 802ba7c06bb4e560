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
        Me.gbSerialSetting = New System.Windows.Forms.GroupBox()
        Me.cmdSDcard = New System.Windows.Forms.Button()
        Me.cmdPullUp = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmdPWMcontrol = New System.Windows.Forms.Button()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.picbox_logo = New System.Windows.Forms.PictureBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdConnect = New System.Windows.Forms.Button()
        Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineSetting = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.gbDataRx = New System.Windows.Forms.GroupBox()
        Me.cmdRtbStop = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.rtbData = New System.Windows.Forms.RichTextBox()
        Me.cmdDbgUnlock = New System.Windows.Forms.Button()
        Me.cmdDbgPlotGraph = New System.Windows.Forms.Button()
        Me.gbDataTx = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmdDebugTx = New System.Windows.Forms.Button()
        Me.txtTxCommand = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtDbgChannel = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDbgDataSize = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.btnSend3 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.btnSend2 = New System.Windows.Forms.Button()
        Me.btnSend1 = New System.Windows.Forms.Button()
        Me.cmdDbgStimulate = New System.Windows.Forms.Button()
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.gbDisplay = New System.Windows.Forms.GroupBox()
        Me.cmdSamplingMode = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdGraphMode = New System.Windows.Forms.Button()
        Me.btZoomInc = New System.Windows.Forms.Button()
        Me.btZoomDec = New System.Windows.Forms.Button()
        Me.txtWidthScale = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtChannel = New System.Windows.Forms.TextBox()
        Me.lblSec10 = New System.Windows.Forms.Label()
        Me.lblSec9 = New System.Windows.Forms.Label()
        Me.lblSec8 = New System.Windows.Forms.Label()
        Me.lblSec7 = New System.Windows.Forms.Label()
        Me.lblSec6 = New System.Windows.Forms.Label()
        Me.lblSec5 = New System.Windows.Forms.Label()
        Me.lblSec4 = New System.Windows.Forms.Label()
        Me.lblSec3 = New System.Windows.Forms.Label()
        Me.lblSec2 = New System.Windows.Forms.Label()
        Me.lblSec1 = New System.Windows.Forms.Label()
        Me.lblSec0 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelVolt4 = New System.Windows.Forms.Label()
        Me.LabelVolt3 = New System.Windows.Forms.Label()
        Me.LabelVolt2 = New System.Windows.Forms.Label()
        Me.LabelVolt1 = New System.Windows.Forms.Label()
        Me.LabelVolt5 = New System.Windows.Forms.Label()
        Me.LabelVolt0 = New System.Windows.Forms.Label()
        Me.gbGraph = New System.Windows.Forms.GroupBox()
        Me.txtB2_BackColor = New System.Windows.Forms.TextBox()
        Me.txtA5_BackColor = New System.Windows.Forms.TextBox()
        Me.txtA3_BackColor = New System.Windows.Forms.TextBox()
        Me.txtA2_BackColor = New System.Windows.Forms.TextBox()
        Me.txtA1_BackColor = New System.Windows.Forms.TextBox()
        Me.txtA0_BackColor = New System.Windows.Forms.TextBox()
        Me.txtA0_Graph = New System.Windows.Forms.TextBox()
        Me.txtB2_Graph = New System.Windows.Forms.TextBox()
        Me.txtA5_Graph = New System.Windows.Forms.TextBox()
        Me.txtA3_Graph = New System.Windows.Forms.TextBox()
        Me.txtA2_Graph = New System.Windows.Forms.TextBox()
        Me.txtA1_Graph = New System.Windows.Forms.TextBox()
        Me.lbHidePanel = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.VSBGraph = New System.Windows.Forms.VScrollBar()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.gbPort = New System.Windows.Forms.GroupBox()
        Me.txtA3 = New System.Windows.Forms.TextBox()
        Me.txtA2 = New System.Windows.Forms.TextBox()
        Me.txtA1 = New System.Windows.Forms.TextBox()
        Me.txtA0 = New System.Windows.Forms.TextBox()
        Me.cbaA3 = New System.Windows.Forms.CheckBox()
        Me.cbaA2 = New System.Windows.Forms.CheckBox()
        Me.cbaA1 = New System.Windows.Forms.CheckBox()
        Me.cbaA0 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtC7 = New System.Windows.Forms.TextBox()
        Me.txtC6 = New System.Windows.Forms.TextBox()
        Me.txtC2 = New System.Windows.Forms.TextBox()
        Me.txtC1 = New System.Windows.Forms.TextBox()
        Me.txtC0 = New System.Windows.Forms.TextBox()
        Me.txtB2 = New System.Windows.Forms.TextBox()
        Me.txtB1 = New System.Windows.Forms.TextBox()
        Me.txtB0 = New System.Windows.Forms.TextBox()
        Me.txtA5 = New System.Windows.Forms.TextBox()
        Me.btnPortReset = New System.Windows.Forms.Button()
        Me.btnPortEdit = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmdRedLED = New System.Windows.Forms.Button()
        Me.cmdGrnLED = New System.Windows.Forms.Button()
        Me.cbaB2 = New System.Windows.Forms.CheckBox()
        Me.cbaA5 = New System.Windows.Forms.CheckBox()
        Me.cbC7 = New System.Windows.Forms.CheckBox()
        Me.cbC6 = New System.Windows.Forms.CheckBox()
        Me.cbC2 = New System.Windows.Forms.CheckBox()
        Me.cbC1 = New System.Windows.Forms.CheckBox()
        Me.cbC0 = New System.Windows.Forms.CheckBox()
        Me.cbB2 = New System.Windows.Forms.CheckBox()
        Me.cbB1 = New System.Windows.Forms.CheckBox()
        Me.cbB0 = New System.Windows.Forms.CheckBox()
        Me.cbA5 = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdTypeC7 = New System.Windows.Forms.Button()
        Me.cmdStatusC7 = New System.Windows.Forms.Button()
        Me.cmdTypeC6 = New System.Windows.Forms.Button()
        Me.cmdStatusC6 = New System.Windows.Forms.Button()
        Me.cmdTypeC2 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmdStatusC2 = New System.Windows.Forms.Button()
        Me.cmdStatusC1 = New System.Windows.Forms.Button()
        Me.cmdTypeC1 = New System.Windows.Forms.Button()
        Me.cmdStatusC0 = New System.Windows.Forms.Button()
        Me.cmdTypeC0 = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmdTypeB2 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdStatusB2 = New System.Windows.Forms.Button()
        Me.cmdStatusB1 = New System.Windows.Forms.Button()
        Me.cmdTypeB1 = New System.Windows.Forms.Button()
        Me.cmdStatusB0 = New System.Windows.Forms.Button()
        Me.cmdTypeB0 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdTypeA5 = New System.Windows.Forms.Button()
        Me.cmdStatusA5 = New System.Windows.Forms.Button()
        Me.cbA3 = New System.Windows.Forms.CheckBox()
        Me.cbA2 = New System.Windows.Forms.CheckBox()
        Me.cbA1 = New System.Windows.Forms.CheckBox()
        Me.cbA0 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmdTypeA0 = New System.Windows.Forms.Button()
        Me.cmdTypeA1 = New System.Windows.Forms.Button()
        Me.lblA3 = New System.Windows.Forms.Label()
        Me.cmdTypeA3 = New System.Windows.Forms.Button()
        Me.cmdStatusA3 = New System.Windows.Forms.Button()
        Me.cmdTypeA2 = New System.Windows.Forms.Button()
        Me.lblA2 = New System.Windows.Forms.Label()
        Me.lblA1 = New System.Windows.Forms.Label()
        Me.cmdStatusA2 = New System.Windows.Forms.Button()
        Me.cmdStatusA1 = New System.Windows.Forms.Button()
        Me.cmdStatusA0 = New System.Windows.Forms.Button()
        Me.lblA0 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LinePort = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.gbDebug = New System.Windows.Forms.GroupBox()
        Me.lblMissData = New System.Windows.Forms.Label()
        Me.cmdResetErr = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblLoop = New System.Windows.Forms.Label()
        Me.lblDbgLog = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblRxSize = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lblRxBuffer = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblDbgTime = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.gbSignal = New System.Windows.Forms.GroupBox()
        Me.cbVref = New System.Windows.Forms.CheckBox()
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtActualVdd = New System.Windows.Forms.TextBox()
        Me.txtVDDlabel = New System.Windows.Forms.Label()
        Me.cboSeconds = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineSignal = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.gbScale = New System.Windows.Forms.GroupBox()
        Me.cbAutoScale = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtMinVoltage = New System.Windows.Forms.TextBox()
        Me.txtMaxVoltage = New System.Windows.Forms.TextBox()
        Me.btMinInc = New System.Windows.Forms.Button()
        Me.btMinDec = New System.Windows.Forms.Button()
        Me.btMaxInc = New System.Windows.Forms.Button()
        Me.btMaxDec = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.gbTrigger = New System.Windows.Forms.GroupBox()
        Me.cboTrigger = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.btTriggerInc = New System.Windows.Forms.Button()
        Me.btTriggerDec = New System.Windows.Forms.Button()
        Me.cboTriggerChannel = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtTriggerVolt = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cbOnTrigger = New System.Windows.Forms.CheckBox()
        Me.gbGraphMenu = New System.Windows.Forms.GroupBox()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmdPause = New System.Windows.Forms.Button()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.gbLogging = New System.Windows.Forms.GroupBox()
        Me.logEndTime = New System.Windows.Forms.DateTimePicker()
        Me.logStartTime = New System.Windows.Forms.DateTimePicker()
        Me.cmdSaveGraph = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmdLogForm = New System.Windows.Forms.Button()
        Me.txtLogDataSize = New System.Windows.Forms.TextBox()
        Me.lbLogStatus = New System.Windows.Forms.Label()
        Me.cmdLogEndMode = New System.Windows.Forms.Button()
        Me.cmdLogStartMode = New System.Windows.Forms.Button()
        Me.lblEndLog = New System.Windows.Forms.Label()
        Me.lblStartLog = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btRecordData = New System.Windows.Forms.Button()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineLogging = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.PCcounter1 = New System.Diagnostics.PerformanceCounter()
        Me.gbStatus = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblStrength = New System.Windows.Forms.Label()
        Me.pbStrength = New System.Windows.Forms.ProgressBar()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.gbSerialSetting.SuspendLayout()
        CType(Me.picbox_logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDataRx.SuspendLayout()
        Me.gbDataTx.SuspendLayout()
        Me.gbDisplay.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbGraph.SuspendLayout()
        Me.gbPort.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbDebug.SuspendLayout()
        Me.gbSignal.SuspendLayout()
        Me.gbScale.SuspendLayout()
        Me.gbTrigger.SuspendLayout()
        Me.gbGraphMenu.SuspendLayout()
        Me.gbLogging.SuspendLayout()
        CType(Me.PCcounter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.ReadBufferSize = 81920
        Me.SerialPort1.WriteBufferSize = 4096
        '
        'gbSerialSetting
        '
        Me.gbSerialSetting.Controls.Add(Me.cmdSDcard)
        Me.gbSerialSetting.Controls.Add(Me.cmdPullUp)
        Me.gbSerialSetting.Controls.Add(Me.Label35)
        Me.gbSerialSetting.Controls.Add(Me.cmdPWMcontrol)
        Me.gbSerialSetting.Controls.Add(Me.lblModel)
        Me.gbSerialSetting.Controls.Add(Me.picbox_logo)
        Me.gbSerialSetting.Controls.Add(Me.Label38)
        Me.gbSerialSetting.Controls.Add(Me.Label1)
        Me.gbSerialSetting.Controls.Add(Me.cboPort)
        Me.gbSerialSetting.Controls.Add(Me.Label2)
        Me.gbSerialSetting.Controls.Add(Me.cmdConnect)
        Me.gbSerialSetting.Controls.Add(Me.ShapeContainer5)
        Me.gbSerialSetting.Location = New System.Drawing.Point(271, 318)
        Me.gbSerialSetting.Name = "gbSerialSetting"
        Me.gbSerialSetting.Size = New System.Drawing.Size(272, 144)
        Me.gbSerialSetting.TabIndex = 4
        Me.gbSerialSetting.TabStop = False
        Me.gbSerialSetting.Text = "SETTING"
        '
        'cmdSDcard
        '
        Me.cmdSDcard.Location = New System.Drawing.Point(125, 104)
        Me.cmdSDcard.Name = "cmdSDcard"
        Me.cmdSDcard.Size = New System.Drawing.Size(80, 24)
        Me.cmdSDcard.TabIndex = 107
        Me.cmdSDcard.Text = "SD Card"
        Me.cmdSDcard.UseVisualStyleBackColor = True
        Me.cmdSDcard.Visible = False
        '
        'cmdPullUp
        '
        Me.cmdPullUp.Location = New System.Drawing.Point(21, 81)
        Me.cmdPullUp.Name = "cmdPullUp"
        Me.cmdPullUp.Size = New System.Drawing.Size(80, 23)
        Me.cmdPullUp.TabIndex = 106
        Me.cmdPullUp.Text = "Enable"
        Me.cmdPullUp.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(22, 104)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(79, 13)
        Me.Label35.TabIndex = 105
        Me.Label35.Text = "[Port B Pull Up]"
        '
        'cmdPWMcontrol
        '
        Me.cmdPWMcontrol.Location = New System.Drawing.Point(125, 80)
        Me.cmdPWMcontrol.Name = "cmdPWMcontrol"
        Me.cmdPWMcontrol.Size = New System.Drawing.Size(80, 24)
        Me.cmdPWMcontrol.TabIndex = 17
        Me.cmdPWMcontrol.Text = "PWM Control"
        Me.cmdPWMcontrol.UseVisualStyleBackColor = True
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblModel.Location = New System.Drawing.Point(57, 53)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(35, 13)
        Me.lblModel.TabIndex = 10
        Me.lblModel.Text = "iCP12"
        Me.lblModel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picbox_logo
        '
        Me.picbox_logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picbox_logo.Image = CType(resources.GetObject("picbox_logo.Image"), System.Drawing.Image)
        Me.picbox_logo.Location = New System.Drawing.Point(223, 72)
        Me.picbox_logo.Name = "picbox_logo"
        Me.picbox_logo.Size = New System.Drawing.Size(43, 63)
        Me.picbox_logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picbox_logo.TabIndex = 13
        Me.picbox_logo.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(17, 53)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 13)
        Me.Label38.TabIndex = 7
        Me.Label38.Text = "Model:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 24)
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(73, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "taldeTor Technologies © 2017"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdConnect
        '
        Me.cmdConnect.Location = New System.Drawing.Point(139, 19)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(80, 24)
        Me.cmdConnect.TabIndex = 3
        Me.cmdConnect.Text = "Connect"
        Me.cmdConnect.UseVisualStyleBackColor = True
        '
        'ShapeContainer5
        '
        Me.ShapeContainer5.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer5.Name = "ShapeContainer5"
        Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineSetting})
        Me.ShapeContainer5.Size = New System.Drawing.Size(266, 125)
        Me.ShapeContainer5.TabIndex = 18
        Me.ShapeContainer5.TabStop = False
        '
        'LineSetting
        '
        Me.LineSetting.Name = "LineSetting"
        Me.LineSetting.X1 = 9
        Me.LineSetting.X2 = 208
        Me.LineSetting.Y1 = 57
        Me.LineSetting.Y2 = 57
        '
        'gbDataRx
        '
        Me.gbDataRx.Controls.Add(Me.cmdRtbStop)
        Me.gbDataRx.Controls.Add(Me.Button1)
        Me.gbDataRx.Controls.Add(Me.btnClear)
        Me.gbDataRx.Controls.Add(Me.rtbData)
        Me.gbDataRx.Controls.Add(Me.cmdDbgUnlock)
        Me.gbDataRx.Controls.Add(Me.cmdDbgPlotGraph)
        Me.gbDataRx.Location = New System.Drawing.Point(8, 504)
        Me.gbDataRx.Name = "gbDataRx"
        Me.gbDataRx.Size = New System.Drawing.Size(382, 163)
        Me.gbDataRx.TabIndex = 9
        Me.gbDataRx.TabStop = False
        Me.gbDataRx.Text = "Data Received"
        Me.gbDataRx.Visible = False
        '
        'cmdRtbStop
        '
        Me.cmdRtbStop.Location = New System.Drawing.Point(305, 134)
        Me.cmdRtbStop.Name = "cmdRtbStop"
        Me.cmdRtbStop.Size = New System.Drawing.Size(65, 24)
        Me.cmdRtbStop.TabIndex = 91
        Me.cmdRtbStop.Text = "Stop"
        Me.cmdRtbStop.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(305, 109)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 23)
        Me.Button1.TabIndex = 90
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(305, 19)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(65, 24)
        Me.btnClear.TabIndex = 12
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'rtbData
        '
        Me.rtbData.Location = New System.Drawing.Point(16, 19)
        Me.rtbData.Name = "rtbData"
        Me.rtbData.Size = New System.Drawing.Size(283, 134)
        Me.rtbData.TabIndex = 6
        Me.rtbData.Text = ""
        '
        'cmdDbgUnlock
        '
        Me.cmdDbgUnlock.Location = New System.Drawing.Point(305, 49)
        Me.cmdDbgUnlock.Name = "cmdDbgUnlock"
        Me.cmdDbgUnlock.Size = New System.Drawing.Size(65, 24)
        Me.cmdDbgUnlock.TabIndex = 89
        Me.cmdDbgUnlock.Text = "Unlock"
        Me.cmdDbgUnlock.UseVisualStyleBackColor = True
        '
        'cmdDbgPlotGraph
        '
        Me.cmdDbgPlotGraph.Location = New System.Drawing.Point(305, 79)
        Me.cmdDbgPlotGraph.Name = "cmdDbgPlotGraph"
        Me.cmdDbgPlotGraph.Size = New System.Drawing.Size(65, 24)
        Me.cmdDbgPlotGraph.TabIndex = 88
        Me.cmdDbgPlotGraph.Text = "Plot Graph"
        Me.cmdDbgPlotGraph.UseVisualStyleBackColor = True
        '
        'gbDataTx
        '
        Me.gbDataTx.Controls.Add(Me.TextBox1)
        Me.gbDataTx.Controls.Add(Me.cmdDebugTx)
        Me.gbDataTx.Controls.Add(Me.txtTxCommand)
        Me.gbDataTx.Controls.Add(Me.Label45)
        Me.gbDataTx.Controls.Add(Me.Label16)
        Me.gbDataTx.Controls.Add(Me.txtDbgChannel)
        Me.gbDataTx.Controls.Add(Me.Label15)
        Me.gbDataTx.Controls.Add(Me.Label4)
        Me.gbDataTx.Controls.Add(Me.txtDbgDataSize)
        Me.gbDataTx.Controls.Add(Me.TextBox3)
        Me.gbDataTx.Controls.Add(Me.btnSend3)
        Me.gbDataTx.Controls.Add(Me.TextBox2)
        Me.gbDataTx.Controls.Add(Me.btnSend2)
        Me.gbDataTx.Controls.Add(Me.btnSend1)
        Me.gbDataTx.Controls.Add(Me.cmdDbgStimulate)
        Me.gbDataTx.Controls.Add(Me.ShapeContainer4)
        Me.gbDataTx.Location = New System.Drawing.Point(396, 504)
        Me.gbDataTx.Name = "gbDataTx"
        Me.gbDataTx.Size = New System.Drawing.Size(312, 163)
        Me.gbDataTx.TabIndex = 10
        Me.gbDataTx.TabStop = False
        Me.gbDataTx.Text = "Data Send"
        Me.gbDataTx.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(15, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(221, 20)
        Me.TextBox1.TabIndex = 90
        '
        'cmdDebugTx
        '
        Me.cmdDebugTx.Location = New System.Drawing.Point(255, 131)
        Me.cmdDebugTx.Name = "cmdDebugTx"
        Me.cmdDebugTx.Size = New System.Drawing.Size(51, 24)
        Me.cmdDebugTx.TabIndex = 89
        Me.cmdDebugTx.Text = "Update"
        Me.cmdDebugTx.UseVisualStyleBackColor = True
        '
        'txtTxCommand
        '
        Me.txtTxCommand.Location = New System.Drawing.Point(85, 134)
        Me.txtTxCommand.Name = "txtTxCommand"
        Me.txtTxCommand.Size = New System.Drawing.Size(151, 20)
        Me.txtTxCommand.TabIndex = 88
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(15, 138)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(68, 13)
        Me.Label45.TabIndex = 87
        Me.Label45.Text = "DataUpdate:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(218, 119)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 12)
        Me.Label16.TabIndex = 81
        Me.Label16.Text = "Channel"
        '
        'txtDbgChannel
        '
        Me.txtDbgChannel.Location = New System.Drawing.Point(218, 99)
        Me.txtDbgChannel.Name = "txtDbgChannel"
        Me.txtDbgChannel.Size = New System.Drawing.Size(38, 20)
        Me.txtDbgChannel.TabIndex = 80
        Me.txtDbgChannel.Text = "1"
        Me.txtDbgChannel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(166, 119)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 12)
        Me.Label15.TabIndex = 79
        Me.Label15.Text = "Data Size"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "Signal Generator:"
        '
        'txtDbgDataSize
        '
        Me.txtDbgDataSize.Location = New System.Drawing.Point(169, 99)
        Me.txtDbgDataSize.Name = "txtDbgDataSize"
        Me.txtDbgDataSize.Size = New System.Drawing.Size(38, 20)
        Me.txtDbgDataSize.TabIndex = 77
        Me.txtDbgDataSize.Text = "1"
        Me.txtDbgDataSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(15, 63)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(221, 20)
        Me.TextBox3.TabIndex = 13
        '
        'btnSend3
        '
        Me.btnSend3.Location = New System.Drawing.Point(255, 65)
        Me.btnSend3.Name = "btnSend3"
        Me.btnSend3.Size = New System.Drawing.Size(51, 24)
        Me.btnSend3.TabIndex = 12
        Me.btnSend3.Text = "Send"
        Me.btnSend3.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(15, 41)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(221, 20)
        Me.TextBox2.TabIndex = 11
        '
        'btnSend2
        '
        Me.btnSend2.Location = New System.Drawing.Point(255, 41)
        Me.btnSend2.Name = "btnSend2"
        Me.btnSend2.Size = New System.Drawing.Size(51, 24)
        Me.btnSend2.TabIndex = 10
        Me.btnSend2.Text = "Send"
        Me.btnSend2.UseVisualStyleBackColor = True
        '
        'btnSend1
        '
        Me.btnSend1.Location = New System.Drawing.Point(255, 17)
        Me.btnSend1.Name = "btnSend1"
        Me.btnSend1.Size = New System.Drawing.Size(51, 24)
        Me.btnSend1.TabIndex = 8
        Me.btnSend1.Text = "Send"
        Me.btnSend1.UseVisualStyleBackColor = True
        '
        'cmdDbgStimulate
        '
        Me.cmdDbgStimulate.Location = New System.Drawing.Point(105, 97)
        Me.cmdDbgStimulate.Name = "cmdDbgStimulate"
        Me.cmdDbgStimulate.Size = New System.Drawing.Size(58, 24)
        Me.cmdDbgStimulate.TabIndex = 57
        Me.cmdDbgStimulate.Text = "Stimulate"
        Me.cmdDbgStimulate.UseVisualStyleBackColor = True
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4})
        Me.ShapeContainer4.Size = New System.Drawing.Size(306, 144)
        Me.ShapeContainer4.TabIndex = 82
        Me.ShapeContainer4.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 14
        Me.LineShape4.X2 = 299
        Me.LineShape4.Y1 = 76
        Me.LineShape4.Y2 = 76
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'gbDisplay
        '
        Me.gbDisplay.Controls.Add(Me.cmdSamplingMode)
        Me.gbDisplay.Controls.Add(Me.Label33)
        Me.gbDisplay.Controls.Add(Me.Label26)
        Me.gbDisplay.Controls.Add(Me.cmdGraphMode)
        Me.gbDisplay.Controls.Add(Me.btZoomInc)
        Me.gbDisplay.Controls.Add(Me.btZoomDec)
        Me.gbDisplay.Controls.Add(Me.txtWidthScale)
        Me.gbDisplay.Controls.Add(Me.Label6)
        Me.gbDisplay.Enabled = False
        Me.gbDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDisplay.Location = New System.Drawing.Point(848, 282)
        Me.gbDisplay.Name = "gbDisplay"
        Me.gbDisplay.Size = New System.Drawing.Size(189, 109)
        Me.gbDisplay.TabIndex = 12
        Me.gbDisplay.TabStop = False
        Me.gbDisplay.Text = "DISPLAY "
        '
        'cmdSamplingMode
        '
        Me.cmdSamplingMode.Location = New System.Drawing.Point(109, 45)
        Me.cmdSamplingMode.Name = "cmdSamplingMode"
        Me.cmdSamplingMode.Size = New System.Drawing.Size(70, 24)
        Me.cmdSamplingMode.TabIndex = 97
        Me.cmdSamplingMode.Text = "Continuous"
        Me.cmdSamplingMode.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(11, 51)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 13)
        Me.Label33.TabIndex = 96
        Me.Label33.Text = "Sampling Mode:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(74, 13)
        Me.Label26.TabIndex = 95
        Me.Label26.Text = "Display Mode:"
        '
        'cmdGraphMode
        '
        Me.cmdGraphMode.Location = New System.Drawing.Point(109, 17)
        Me.cmdGraphMode.Name = "cmdGraphMode"
        Me.cmdGraphMode.Size = New System.Drawing.Size(70, 24)
        Me.cmdGraphMode.TabIndex = 94
        Me.cmdGraphMode.Text = "<<<<<"
        Me.cmdGraphMode.UseVisualStyleBackColor = True
        '
        'btZoomInc
        '
        Me.btZoomInc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btZoomInc.Location = New System.Drawing.Point(134, 75)
        Me.btZoomInc.Name = "btZoomInc"
        Me.btZoomInc.Size = New System.Drawing.Size(23, 23)
        Me.btZoomInc.TabIndex = 80
        Me.btZoomInc.Text = "+"
        Me.btZoomInc.UseVisualStyleBackColor = True
        '
        'btZoomDec
        '
        Me.btZoomDec.Enabled = False
        Me.btZoomDec.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btZoomDec.Location = New System.Drawing.Point(156, 75)
        Me.btZoomDec.Name = "btZoomDec"
        Me.btZoomDec.Size = New System.Drawing.Size(23, 23)
        Me.btZoomDec.TabIndex = 79
        Me.btZoomDec.Text = "-"
        Me.btZoomDec.UseVisualStyleBackColor = True
        '
        'txtWidthScale
        '
        Me.txtWidthScale.BackColor = System.Drawing.Color.White
        Me.txtWidthScale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWidthScale.Location = New System.Drawing.Point(92, 80)
        Me.txtWidthScale.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.txtWidthScale.Name = "txtWidthScale"
        Me.txtWidthScale.ReadOnly = True
        Me.txtWidthScale.Size = New System.Drawing.Size(28, 13)
        Me.txtWidthScale.TabIndex = 73
        Me.txtWidthScale.TabStop = False
        Me.txtWidthScale.Text = "1"
        Me.txtWidthScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "Zoom [X-Axis]:"
        '
        'txtChannel
        '
        Me.txtChannel.Location = New System.Drawing.Point(162, 118)
        Me.txtChannel.Name = "txtChannel"
        Me.txtChannel.Size = New System.Drawing.Size(47, 20)
        Me.txtChannel.TabIndex = 71
        Me.txtChannel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtChannel.Visible = False
        '
        'lblSec10
        '
        Me.lblSec10.AutoSize = True
        Me.lblSec10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec10.Location = New System.Drawing.Point(532, 275)
        Me.lblSec10.Name = "lblSec10"
        Me.lblSec10.Size = New System.Drawing.Size(13, 13)
        Me.lblSec10.TabIndex = 44
        Me.lblSec10.Text = "0"
        Me.lblSec10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec9
        '
        Me.lblSec9.AutoSize = True
        Me.lblSec9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec9.Location = New System.Drawing.Point(489, 275)
        Me.lblSec9.Name = "lblSec9"
        Me.lblSec9.Size = New System.Drawing.Size(13, 13)
        Me.lblSec9.TabIndex = 43
        Me.lblSec9.Text = "0"
        Me.lblSec9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec8
        '
        Me.lblSec8.AutoSize = True
        Me.lblSec8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec8.Location = New System.Drawing.Point(439, 275)
        Me.lblSec8.Name = "lblSec8"
        Me.lblSec8.Size = New System.Drawing.Size(13, 13)
        Me.lblSec8.TabIndex = 42
        Me.lblSec8.Text = "0"
        Me.lblSec8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec7
        '
        Me.lblSec7.AutoSize = True
        Me.lblSec7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec7.Location = New System.Drawing.Point(389, 275)
        Me.lblSec7.Name = "lblSec7"
        Me.lblSec7.Size = New System.Drawing.Size(13, 13)
        Me.lblSec7.TabIndex = 41
        Me.lblSec7.Text = "0"
        Me.lblSec7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec6
        '
        Me.lblSec6.AutoSize = True
        Me.lblSec6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec6.Location = New System.Drawing.Point(339, 275)
        Me.lblSec6.Name = "lblSec6"
        Me.lblSec6.Size = New System.Drawing.Size(13, 13)
        Me.lblSec6.TabIndex = 40
        Me.lblSec6.Text = "0"
        Me.lblSec6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec5
        '
        Me.lblSec5.AutoSize = True
        Me.lblSec5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec5.Location = New System.Drawing.Point(289, 275)
        Me.lblSec5.Name = "lblSec5"
        Me.lblSec5.Size = New System.Drawing.Size(13, 13)
        Me.lblSec5.TabIndex = 39
        Me.lblSec5.Text = "0"
        Me.lblSec5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec4
        '
        Me.lblSec4.AutoSize = True
        Me.lblSec4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec4.Location = New System.Drawing.Point(239, 275)
        Me.lblSec4.Name = "lblSec4"
        Me.lblSec4.Size = New System.Drawing.Size(13, 13)
        Me.lblSec4.TabIndex = 38
        Me.lblSec4.Text = "0"
        Me.lblSec4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec3
        '
        Me.lblSec3.AutoSize = True
        Me.lblSec3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec3.Location = New System.Drawing.Point(189, 275)
        Me.lblSec3.Name = "lblSec3"
        Me.lblSec3.Size = New System.Drawing.Size(13, 13)
        Me.lblSec3.TabIndex = 37
        Me.lblSec3.Text = "0"
        Me.lblSec3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec2
        '
        Me.lblSec2.AutoSize = True
        Me.lblSec2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec2.Location = New System.Drawing.Point(139, 275)
        Me.lblSec2.Name = "lblSec2"
        Me.lblSec2.Size = New System.Drawing.Size(13, 13)
        Me.lblSec2.TabIndex = 36
        Me.lblSec2.Text = "0"
        Me.lblSec2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec1
        '
        Me.lblSec1.AutoSize = True
        Me.lblSec1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec1.Location = New System.Drawing.Point(89, 275)
        Me.lblSec1.Name = "lblSec1"
        Me.lblSec1.Size = New System.Drawing.Size(13, 13)
        Me.lblSec1.TabIndex = 35
        Me.lblSec1.Text = "0"
        Me.lblSec1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec0
        '
        Me.lblSec0.AutoSize = True
        Me.lblSec0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSec0.Location = New System.Drawing.Point(40, 275)
        Me.lblSec0.Name = "lblSec0"
        Me.lblSec0.Size = New System.Drawing.Size(13, 13)
        Me.lblSec0.TabIndex = 34
        Me.lblSec0.Text = "0"
        Me.lblSec0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(43, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(500, 253)
        Me.PictureBox1.TabIndex = 45
        Me.PictureBox1.TabStop = False
        '
        'LabelVolt4
        '
        Me.LabelVolt4.AutoSize = True
        Me.LabelVolt4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelVolt4.Location = New System.Drawing.Point(2, 67)
        Me.LabelVolt4.Name = "LabelVolt4"
        Me.LabelVolt4.Size = New System.Drawing.Size(41, 13)
        Me.LabelVolt4.TabIndex = 51
        Me.LabelVolt4.Text = "4.000V"
        '
        'LabelVolt3
        '
        Me.LabelVolt3.AutoSize = True
        Me.LabelVolt3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelVolt3.Location = New System.Drawing.Point(2, 117)
        Me.LabelVolt3.Name = "LabelVolt3"
        Me.LabelVolt3.Size = New System.Drawing.Size(41, 13)
        Me.LabelVolt3.TabIndex = 50
        Me.LabelVolt3.Text = "3.000V"
        '
        'LabelVolt2
        '
        Me.LabelVolt2.AutoSize = True
        Me.LabelVolt2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelVolt2.Location = New System.Drawing.Point(2, 167)
        Me.LabelVolt2.Name = "LabelVolt2"
        Me.LabelVolt2.Size = New System.Drawing.Size(41, 13)
        Me.LabelVolt2.TabIndex = 49
        Me.LabelVolt2.Text = "2.000V"
        '
        'LabelVolt1
        '
        Me.LabelVolt1.AutoSize = True
        Me.LabelVolt1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelVolt1.Location = New System.Drawing.Point(2, 217)
        Me.LabelVolt1.Name = "LabelVolt1"
        Me.LabelVolt1.Size = New System.Drawing.Size(41, 13)
        Me.LabelVolt1.TabIndex = 48
        Me.LabelVolt1.Text = "1.000V"
        '
        'LabelVolt5
        '
        Me.LabelVolt5.AutoSize = True
        Me.LabelVolt5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelVolt5.Location = New System.Drawing.Point(2, 17)
        Me.LabelVolt5.Name = "LabelVolt5"
        Me.LabelVolt5.Size = New System.Drawing.Size(41, 13)
        Me.LabelVolt5.TabIndex = 47
        Me.LabelVolt5.Text = "5.000V"
        '
        'LabelVolt0
        '
        Me.LabelVolt0.AutoSize = True
        Me.LabelVolt0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelVolt0.Location = New System.Drawing.Point(2, 267)
        Me.LabelVolt0.Name = "LabelVolt0"
        Me.LabelVolt0.Size = New System.Drawing.Size(41, 13)
        Me.LabelVolt0.TabIndex = 46
        Me.LabelVolt0.Text = "0.000V"
        '
        'gbGraph
        '
        Me.gbGraph.Controls.Add(Me.txtB2_BackColor)
        Me.gbGraph.Controls.Add(Me.txtA5_BackColor)
        Me.gbGraph.Controls.Add(Me.txtA3_BackColor)
        Me.gbGraph.Controls.Add(Me.txtA2_BackColor)
        Me.gbGraph.Controls.Add(Me.txtA1_BackColor)
        Me.gbGraph.Controls.Add(Me.txtA0_BackColor)
        Me.gbGraph.Controls.Add(Me.txtA0_Graph)
        Me.gbGraph.Controls.Add(Me.txtB2_Graph)
        Me.gbGraph.Controls.Add(Me.txtA5_Graph)
        Me.gbGraph.Controls.Add(Me.txtA3_Graph)
        Me.gbGraph.Controls.Add(Me.txtA2_Graph)
        Me.gbGraph.Controls.Add(Me.txtA1_Graph)
        Me.gbGraph.Controls.Add(Me.lbHidePanel)
        Me.gbGraph.Controls.Add(Me.Label34)
        Me.gbGraph.Controls.Add(Me.PictureBox1)
        Me.gbGraph.Controls.Add(Me.VSBGraph)
        Me.gbGraph.Controls.Add(Me.lblTime)
        Me.gbGraph.Controls.Add(Me.LabelVolt4)
        Me.gbGraph.Controls.Add(Me.LabelVolt3)
        Me.gbGraph.Controls.Add(Me.LabelVolt2)
        Me.gbGraph.Controls.Add(Me.LabelVolt1)
        Me.gbGraph.Controls.Add(Me.LabelVolt5)
        Me.gbGraph.Controls.Add(Me.LabelVolt0)
        Me.gbGraph.Controls.Add(Me.lblSec10)
        Me.gbGraph.Controls.Add(Me.lblSec9)
        Me.gbGraph.Controls.Add(Me.lblSec8)
        Me.gbGraph.Controls.Add(Me.lblSec7)
        Me.gbGraph.Controls.Add(Me.lblSec6)
        Me.gbGraph.Controls.Add(Me.lblSec5)
        Me.gbGraph.Controls.Add(Me.lblSec4)
        Me.gbGraph.Controls.Add(Me.lblSec3)
        Me.gbGraph.Controls.Add(Me.lblSec2)
        Me.gbGraph.Controls.Add(Me.lblSec1)
        Me.gbGraph.Controls.Add(Me.lblSec0)
        Me.gbGraph.Location = New System.Drawing.Point(271, 4)
        Me.gbGraph.Name = "gbGraph"
        Me.gbGraph.Size = New System.Drawing.Size(571, 311)
        Me.gbGraph.TabIndex = 52
        Me.gbGraph.TabStop = False
        Me.gbGraph.Text = "GRAPH"
        '
        'txtB2_BackColor
        '
        Me.txtB2_BackColor.BackColor = System.Drawing.Color.White
        Me.txtB2_BackColor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtB2_BackColor.Location = New System.Drawing.Point(397, 0)
        Me.txtB2_BackColor.MaxLength = 8
        Me.txtB2_BackColor.Name = "txtB2_BackColor"
        Me.txtB2_BackColor.ReadOnly = True
        Me.txtB2_BackColor.Size = New System.Drawing.Size(13, 13)
        Me.txtB2_BackColor.TabIndex = 103
        Me.txtB2_BackColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtB2_BackColor.Visible = False
        '
        'txtA5_BackColor
        '
        Me.txtA5_BackColor.BackColor = System.Drawing.Color.White
        Me.txtA5_BackColor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA5_BackColor.Location = New System.Drawing.Point(328, 0)
        Me.txtA5_BackColor.MaxLength = 8
        Me.txtA5_BackColor.Name = "txtA5_BackColor"
        Me.txtA5_BackColor.ReadOnly = True
        Me.txtA5_BackColor.Size = New System.Drawing.Size(13, 13)
        Me.txtA5_BackColor.TabIndex = 102
        Me.txtA5_BackColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA5_BackColor.Visible = False
        '
        'txtA3_BackColor
        '
        Me.txtA3_BackColor.BackColor = System.Drawing.Color.White
        Me.txtA3_BackColor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA3_BackColor.Location = New System.Drawing.Point(259, 0)
        Me.txtA3_BackColor.MaxLength = 8
        Me.txtA3_BackColor.Name = "txtA3_BackColor"
        Me.txtA3_BackColor.ReadOnly = True
        Me.txtA3_BackColor.Size = New System.Drawing.Size(13, 13)
        Me.txtA3_BackColor.TabIndex = 101
        Me.txtA3_BackColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA3_BackColor.Visible = False
        '
        'txtA2_BackColor
        '
        Me.txtA2_BackColor.BackColor = System.Drawing.Color.White
        Me.txtA2_BackColor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA2_BackColor.Location = New System.Drawing.Point(190, 0)
        Me.txtA2_BackColor.MaxLength = 8
        Me.txtA2_BackColor.Name = "txtA2_BackColor"
        Me.txtA2_BackColor.ReadOnly = True
        Me.txtA2_BackColor.Size = New System.Drawing.Size(13, 13)
        Me.txtA2_BackColor.TabIndex = 100
        Me.txtA2_BackColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA2_BackColor.Visible = False
        '
        'txtA1_BackColor
        '
        Me.txtA1_BackColor.BackColor = System.Drawing.Color.White
        Me.txtA1_BackColor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA1_BackColor.Location = New System.Drawing.Point(121, 0)
        Me.txtA1_BackColor.MaxLength = 8
        Me.txtA1_BackColor.Name = "txtA1_BackColor"
        Me.txtA1_BackColor.ReadOnly = True
        Me.txtA1_BackColor.Size = New System.Drawing.Size(13, 13)
        Me.txtA1_BackColor.TabIndex = 99
        Me.txtA1_BackColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA1_BackColor.Visible = False
        '
        'txtA0_BackColor
        '
        Me.txtA0_BackColor.BackColor = System.Drawing.Color.White
        Me.txtA0_BackColor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA0_BackColor.Location = New System.Drawing.Point(52, 0)
        Me.txtA0_BackColor.MaxLength = 8
        Me.txtA0_BackColor.Name = "txtA0_BackColor"
        Me.txtA0_BackColor.ReadOnly = True
        Me.txtA0_BackColor.Size = New System.Drawing.Size(13, 13)
        Me.txtA0_BackColor.TabIndex = 98
        Me.txtA0_BackColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA0_BackColor.Visible = False
        '
        'txtA0_Graph
        '
        Me.txtA0_Graph.BackColor = System.Drawing.Color.White
        Me.txtA0_Graph.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA0_Graph.Location = New System.Drawing.Point(65, 0)
        Me.txtA0_Graph.MaxLength = 8
        Me.txtA0_Graph.Name = "txtA0_Graph"
        Me.txtA0_Graph.ReadOnly = True
        Me.txtA0_Graph.Size = New System.Drawing.Size(50, 13)
        Me.txtA0_Graph.TabIndex = 92
        Me.txtA0_Graph.Text = "A0"
        Me.txtA0_Graph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA0_Graph.Visible = False
        '
        'txtB2_Graph
        '
        Me.txtB2_Graph.BackColor = System.Drawing.Color.White
        Me.txtB2_Graph.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtB2_Graph.Location = New System.Drawing.Point(410, 0)
        Me.txtB2_Graph.MaxLength = 8
        Me.txtB2_Graph.Name = "txtB2_Graph"
        Me.txtB2_Graph.ReadOnly = True
        Me.txtB2_Graph.Size = New System.Drawing.Size(50, 13)
        Me.txtB2_Graph.TabIndex = 97
        Me.txtB2_Graph.Text = "B2"
        Me.txtB2_Graph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtB2_Graph.Visible = False
        '
        'txtA5_Graph
        '
        Me.txtA5_Graph.BackColor = System.Drawing.Color.White
        Me.txtA5_Graph.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA5_Graph.Location = New System.Drawing.Point(341, 0)
        Me.txtA5_Graph.MaxLength = 8
        Me.txtA5_Graph.Name = "txtA5_Graph"
        Me.txtA5_Graph.ReadOnly = True
        Me.txtA5_Graph.Size = New System.Drawing.Size(50, 13)
        Me.txtA5_Graph.TabIndex = 96
        Me.txtA5_Graph.Text = "A5"
        Me.txtA5_Graph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA5_Graph.Visible = False
        '
        'txtA3_Graph
        '
        Me.txtA3_Graph.BackColor = System.Drawing.Color.White
        Me.txtA3_Graph.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA3_Graph.Location = New System.Drawing.Point(272, 0)
        Me.txtA3_Graph.MaxLength = 8
        Me.txtA3_Graph.Name = "txtA3_Graph"
        Me.txtA3_Graph.ReadOnly = True
        Me.txtA3_Graph.Size = New System.Drawing.Size(50, 13)
        Me.txtA3_Graph.TabIndex = 95
        Me.txtA3_Graph.Text = "A3"
        Me.txtA3_Graph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA3_Graph.Visible = False
        '
        'txtA2_Graph
        '
        Me.txtA2_Graph.BackColor = System.Drawing.Color.White
        Me.txtA2_Graph.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA2_Graph.Location = New System.Drawing.Point(203, 0)
        Me.txtA2_Graph.MaxLength = 8
        Me.txtA2_Graph.Name = "txtA2_Graph"
        Me.txtA2_Graph.ReadOnly = True
        Me.txtA2_Graph.Size = New System.Drawing.Size(50, 13)
        Me.txtA2_Graph.TabIndex = 94
        Me.txtA2_Graph.Text = "A2"
        Me.txtA2_Graph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA2_Graph.Visible = False
        '
        'txtA1_Graph
        '
        Me.txtA1_Graph.BackColor = System.Drawing.Color.White
        Me.txtA1_Graph.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA1_Graph.Location = New System.Drawing.Point(134, 0)
        Me.txtA1_Graph.MaxLength = 8
        Me.txtA1_Graph.Name = "txtA1_Graph"
        Me.txtA1_Graph.ReadOnly = True
        Me.txtA1_Graph.Size = New System.Drawing.Size(50, 13)
        Me.txtA1_Graph.TabIndex = 93
        Me.txtA1_Graph.Text = "A1"
        Me.txtA1_Graph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtA1_Graph.Visible = False
        '
        'lbHidePanel
        '
        Me.lbHidePanel.AutoSize = True
        Me.lbHidePanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbHidePanel.Location = New System.Drawing.Point(532, 292)
        Me.lbHidePanel.Name = "lbHidePanel"
        Me.lbHidePanel.Size = New System.Drawing.Size(37, 13)
        Me.lbHidePanel.TabIndex = 55
        Me.lbHidePanel.Text = "[>><<]"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label34.Location = New System.Drawing.Point(3, 287)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(43, 13)
        Me.Label34.TabIndex = 54
        Me.Label34.Text = "Voltage"
        '
        'VSBGraph
        '
        Me.VSBGraph.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.VSBGraph.LargeChange = 1000
        Me.VSBGraph.Location = New System.Drawing.Point(546, 22)
        Me.VSBGraph.Maximum = 1000
        Me.VSBGraph.Name = "VSBGraph"
        Me.VSBGraph.Size = New System.Drawing.Size(17, 250)
        Me.VSBGraph.TabIndex = 53
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(266, 292)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(58, 13)
        Me.lblTime.TabIndex = 52
        Me.lblTime.Text = "Time [Sec]"
        '
        'gbPort
        '
        Me.gbPort.Controls.Add(Me.txtA3)
        Me.gbPort.Controls.Add(Me.txtA2)
        Me.gbPort.Controls.Add(Me.txtA1)
        Me.gbPort.Controls.Add(Me.txtA0)
        Me.gbPort.Controls.Add(Me.cbaA3)
        Me.gbPort.Controls.Add(Me.cbaA2)
        Me.gbPort.Controls.Add(Me.cbaA1)
        Me.gbPort.Controls.Add(Me.cbaA0)
        Me.gbPort.Controls.Add(Me.Label10)
        Me.gbPort.Controls.Add(Me.Panel1)
        Me.gbPort.Controls.Add(Me.cbA3)
        Me.gbPort.Controls.Add(Me.cbA2)
        Me.gbPort.Controls.Add(Me.cbA1)
        Me.gbPort.Controls.Add(Me.cbA0)
        Me.gbPort.Controls.Add(Me.Label25)
        Me.gbPort.Controls.Add(Me.cmdTypeA0)
        Me.gbPort.Controls.Add(Me.cmdTypeA1)
        Me.gbPort.Controls.Add(Me.lblA3)
        Me.gbPort.Controls.Add(Me.cmdTypeA3)
        Me.gbPort.Controls.Add(Me.cmdStatusA3)
        Me.gbPort.Controls.Add(Me.cmdTypeA2)
        Me.gbPort.Controls.Add(Me.lblA2)
        Me.gbPort.Controls.Add(Me.lblA1)
        Me.gbPort.Controls.Add(Me.cmdStatusA2)
        Me.gbPort.Controls.Add(Me.cmdStatusA1)
        Me.gbPort.Controls.Add(Me.cmdStatusA0)
        Me.gbPort.Controls.Add(Me.lblA0)
        Me.gbPort.Controls.Add(Me.Label7)
        Me.gbPort.Controls.Add(Me.Label8)
        Me.gbPort.Controls.Add(Me.Label11)
        Me.gbPort.Controls.Add(Me.ShapeContainer1)
        Me.gbPort.Enabled = False
        Me.gbPort.Location = New System.Drawing.Point(10, 4)
        Me.gbPort.Name = "gbPort"
        Me.gbPort.Size = New System.Drawing.Size(255, 458)
        Me.gbPort.TabIndex = 53
        Me.gbPort.TabStop = False
        Me.gbPort.Text = "PORT"
        '
        'txtA3
        '
        Me.txtA3.BackColor = System.Drawing.Color.White
        Me.txtA3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA3.Location = New System.Drawing.Point(8, 140)
        Me.txtA3.MaxLength = 8
        Me.txtA3.Name = "txtA3"
        Me.txtA3.Size = New System.Drawing.Size(50, 13)
        Me.txtA3.TabIndex = 94
        Me.txtA3.Text = "A3"
        Me.txtA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtA2
        '
        Me.txtA2.BackColor = System.Drawing.Color.White
        Me.txtA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA2.Location = New System.Drawing.Point(8, 111)
        Me.txtA2.MaxLength = 8
        Me.txtA2.Name = "txtA2"
        Me.txtA2.Size = New System.Drawing.Size(50, 13)
        Me.txtA2.TabIndex = 93
        Me.txtA2.Text = "A2"
        Me.txtA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtA1
        '
        Me.txtA1.BackColor = System.Drawing.Color.White
        Me.txtA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA1.Location = New System.Drawing.Point(8, 82)
        Me.txtA1.MaxLength = 8
        Me.txtA1.Name = "txtA1"
        Me.txtA1.Size = New System.Drawing.Size(50, 13)
        Me.txtA1.TabIndex = 92
        Me.txtA1.Text = "A1"
        Me.txtA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtA0
        '
        Me.txtA0.BackColor = System.Drawing.Color.White
        Me.txtA0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA0.Location = New System.Drawing.Point(8, 53)
        Me.txtA0.MaxLength = 8
        Me.txtA0.Name = "txtA0"
        Me.txtA0.Size = New System.Drawing.Size(50, 13)
        Me.txtA0.TabIndex = 91
        Me.txtA0.Text = "A0"
        Me.txtA0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbaA3
        '
        Me.cbaA3.AutoSize = True
        Me.cbaA3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbaA3.Location = New System.Drawing.Point(181, 139)
        Me.cbaA3.Name = "cbaA3"
        Me.cbaA3.Size = New System.Drawing.Size(15, 14)
        Me.cbaA3.TabIndex = 69
        Me.cbaA3.UseVisualStyleBackColor = True
        '
        'cbaA2
        '
        Me.cbaA2.AutoSize = True
        Me.cbaA2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbaA2.Location = New System.Drawing.Point(181, 109)
        Me.cbaA2.Name = "cbaA2"
        Me.cbaA2.Size = New System.Drawing.Size(15, 14)
        Me.cbaA2.TabIndex = 68
        Me.cbaA2.UseVisualStyleBackColor = True
        '
        'cbaA1
        '
        Me.cbaA1.AutoSize = True
        Me.cbaA1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbaA1.Location = New System.Drawing.Point(181, 81)
        Me.cbaA1.Name = "cbaA1"
        Me.cbaA1.Size = New System.Drawing.Size(15, 14)
        Me.cbaA1.TabIndex = 67
        Me.cbaA1.UseVisualStyleBackColor = True
        '
        'cbaA0
        '
        Me.cbaA0.AutoSize = True
        Me.cbaA0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbaA0.Location = New System.Drawing.Point(181, 52)
        Me.cbaA0.Name = "cbaA0"
        Me.cbaA0.Size = New System.Drawing.Size(15, 14)
        Me.cbaA0.TabIndex = 66
        Me.cbaA0.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(167, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Analog"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC7)
        Me.Panel1.Controls.Add(Me.txtC6)
        Me.Panel1.Controls.Add(Me.txtC2)
        Me.Panel1.Controls.Add(Me.txtC1)
        Me.Panel1.Controls.Add(Me.txtC0)
        Me.Panel1.Controls.Add(Me.txtB2)
        Me.Panel1.Controls.Add(Me.txtB1)
        Me.Panel1.Controls.Add(Me.txtB0)
        Me.Panel1.Controls.Add(Me.txtA5)
        Me.Panel1.Controls.Add(Me.btnPortReset)
        Me.Panel1.Controls.Add(Me.btnPortEdit)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.cmdRedLED)
        Me.Panel1.Controls.Add(Me.cmdGrnLED)
        Me.Panel1.Controls.Add(Me.txtChannel)
        Me.Panel1.Controls.Add(Me.cbaB2)
        Me.Panel1.Controls.Add(Me.cbaA5)
        Me.Panel1.Controls.Add(Me.cbC7)
        Me.Panel1.Controls.Add(Me.cbC6)
        Me.Panel1.Controls.Add(Me.cbC2)
        Me.Panel1.Controls.Add(Me.cbC1)
        Me.Panel1.Controls.Add(Me.cbC0)
        Me.Panel1.Controls.Add(Me.cbB2)
        Me.Panel1.Controls.Add(Me.cbB1)
        Me.Panel1.Controls.Add(Me.cbB0)
        Me.Panel1.Controls.Add(Me.cbA5)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.cmdTypeC7)
        Me.Panel1.Controls.Add(Me.cmdStatusC7)
        Me.Panel1.Controls.Add(Me.cmdTypeC6)
        Me.Panel1.Controls.Add(Me.cmdStatusC6)
        Me.Panel1.Controls.Add(Me.cmdTypeC2)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.cmdStatusC2)
        Me.Panel1.Controls.Add(Me.cmdStatusC1)
        Me.Panel1.Controls.Add(Me.cmdTypeC1)
        Me.Panel1.Controls.Add(Me.cmdStatusC0)
        Me.Panel1.Controls.Add(Me.cmdTypeC0)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.cmdTypeB2)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.cmdStatusB2)
        Me.Panel1.Controls.Add(Me.cmdStatusB1)
        Me.Panel1.Controls.Add(Me.cmdTypeB1)
        Me.Panel1.Controls.Add(Me.cmdStatusB0)
        Me.Panel1.Controls.Add(Me.cmdTypeB0)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cmdTypeA5)
        Me.Panel1.Controls.Add(Me.cmdStatusA5)
        Me.Panel1.Location = New System.Drawing.Point(7, 163)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 289)
        Me.Panel1.TabIndex = 64
        '
        'txtC7
        '
        Me.txtC7.BackColor = System.Drawing.Color.White
        Me.txtC7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtC7.Location = New System.Drawing.Point(1, 238)
        Me.txtC7.MaxLength = 8
        Me.txtC7.Name = "txtC7"
        Me.txtC7.Size = New System.Drawing.Size(50, 13)
        Me.txtC7.TabIndex = 95
        Me.txtC7.Text = "C7"
        Me.txtC7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtC6
        '
        Me.txtC6.BackColor = System.Drawing.Color.White
        Me.txtC6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtC6.Location = New System.Drawing.Point(1, 209)
        Me.txtC6.MaxLength = 8
        Me.txtC6.Name = "txtC6"
        Me.txtC6.Size = New System.Drawing.Size(50, 13)
        Me.txtC6.TabIndex = 95
        Me.txtC6.Text = "C6"
        Me.txtC6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtC2
        '
        Me.txtC2.BackColor = System.Drawing.Color.White
        Me.txtC2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtC2.Location = New System.Drawing.Point(1, 180)
        Me.txtC2.MaxLength = 8
        Me.txtC2.Name = "txtC2"
        Me.txtC2.Size = New System.Drawing.Size(50, 13)
        Me.txtC2.TabIndex = 95
        Me.txtC2.Text = "C2"
        Me.txtC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtC1
        '
        Me.txtC1.BackColor = System.Drawing.Color.White
        Me.txtC1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtC1.Location = New System.Drawing.Point(1, 151)
        Me.txtC1.MaxLength = 8
        Me.txtC1.Name = "txtC1"
        Me.txtC1.Size = New System.Drawing.Size(50, 13)
        Me.txtC1.TabIndex = 95
        Me.txtC1.Text = "C1"
        Me.txtC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtC0
        '
        Me.txtC0.BackColor = System.Drawing.Color.White
        Me.txtC0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtC0.Location = New System.Drawing.Point(1, 122)
        Me.txtC0.MaxLength = 8
        Me.txtC0.Name = "txtC0"
        Me.txtC0.Size = New System.Drawing.Size(50, 13)
        Me.txtC0.TabIndex = 95
        Me.txtC0.Text = "C0"
        Me.txtC0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtB2
        '
        Me.txtB2.BackColor = System.Drawing.Color.White
        Me.txtB2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtB2.Location = New System.Drawing.Point(1, 93)
        Me.txtB2.MaxLength = 8
        Me.txtB2.Name = "txtB2"
        Me.txtB2.Size = New System.Drawing.Size(50, 13)
        Me.txtB2.TabIndex = 95
        Me.txtB2.Text = "B2"
        Me.txtB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtB1
        '
        Me.txtB1.BackColor = System.Drawing.Color.White
        Me.txtB1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtB1.Location = New System.Drawing.Point(1, 64)
        Me.txtB1.MaxLength = 8
        Me.txtB1.Name = "txtB1"
        Me.txtB1.Size = New System.Drawing.Size(50, 13)
        Me.txtB1.TabIndex = 95
        Me.txtB1.Text = "B1"
        Me.txtB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtB0
        '
        Me.txtB0.BackColor = System.Drawing.Color.White
        Me.txtB0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtB0.Location = New System.Drawing.Point(1, 35)
        Me.txtB0.MaxLength = 8
        Me.txtB0.Name = "txtB0"
        Me.txtB0.Size = New System.Drawing.Size(50, 13)
        Me.txtB0.TabIndex = 95
        Me.txtB0.Text = "B0"
        Me.txtB0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtA5
        '
        Me.txtA5.BackColor = System.Drawing.Color.White
        Me.txtA5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtA5.Location = New System.Drawing.Point(1, 6)
        Me.txtA5.MaxLength = 8
        Me.txtA5.Name = "txtA5"
        Me.txtA5.Size = New System.Drawing.Size(50, 13)
        Me.txtA5.TabIndex = 95
        Me.txtA5.Text = "A5"
        Me.txtA5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPortReset
        '
        Me.btnPortReset.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPortReset.Location = New System.Drawing.Point(148, 261)
        Me.btnPortReset.Name = "btnPortReset"
        Me.btnPortReset.Size = New System.Drawing.Size(45, 24)
        Me.btnPortReset.TabIndex = 76
        Me.btnPortReset.Text = "Reset"
        Me.btnPortReset.UseVisualStyleBackColor = True
        Me.btnPortReset.Visible = False
        '
        'btnPortEdit
        '
        Me.btnPortEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPortEdit.Location = New System.Drawing.Point(196, 261)
        Me.btnPortEdit.Name = "btnPortEdit"
        Me.btnPortEdit.Size = New System.Drawing.Size(45, 24)
        Me.btnPortEdit.TabIndex = 75
        Me.btnPortEdit.Text = "Edit"
        Me.btnPortEdit.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(12, 267)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(28, 13)
        Me.Label31.TabIndex = 74
        Me.Label31.Text = "LED"
        '
        'cmdRedLED
        '
        Me.cmdRedLED.BackColor = System.Drawing.Color.Red
        Me.cmdRedLED.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRedLED.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdRedLED.Location = New System.Drawing.Point(97, 262)
        Me.cmdRedLED.Name = "cmdRedLED"
        Me.cmdRedLED.Size = New System.Drawing.Size(40, 23)
        Me.cmdRedLED.TabIndex = 73
        Me.cmdRedLED.Text = "Off"
        Me.cmdRedLED.UseVisualStyleBackColor = False
        '
        'cmdGrnLED
        '
        Me.cmdGrnLED.BackColor = System.Drawing.Color.Lime
        Me.cmdGrnLED.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGrnLED.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdGrnLED.Location = New System.Drawing.Point(55, 262)
        Me.cmdGrnLED.Name = "cmdGrnLED"
        Me.cmdGrnLED.Size = New System.Drawing.Size(40, 23)
        Me.cmdGrnLED.TabIndex = 72
        Me.cmdGrnLED.Text = "Off"
        Me.cmdGrnLED.UseVisualStyleBackColor = False
        '
        'cbaB2
        '
        Me.cbaB2.AutoSize = True
        Me.cbaB2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbaB2.Location = New System.Drawing.Point(174, 93)
        Me.cbaB2.Name = "cbaB2"
        Me.cbaB2.Size = New System.Drawing.Size(15, 14)
        Me.cbaB2.TabIndex = 67
        Me.cbaB2.UseVisualStyleBackColor = True
        '
        'cbaA5
        '
        Me.cbaA5.AutoSize = True
        Me.cbaA5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbaA5.Location = New System.Drawing.Point(174, 6)
        Me.cbaA5.Name = "cbaA5"
        Me.cbaA5.Size = New System.Drawing.Size(15, 14)
        Me.cbaA5.TabIndex = 64
        Me.cbaA5.UseVisualStyleBackColor = True
        '
        'cbC7
        '
        Me.cbC7.AutoSize = True
        Me.cbC7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbC7.Location = New System.Drawing.Point(216, 239)
        Me.cbC7.Name = "cbC7"
        Me.cbC7.Size = New System.Drawing.Size(15, 14)
        Me.cbC7.TabIndex = 63
        Me.cbC7.UseVisualStyleBackColor = True
        '
        'cbC6
        '
        Me.cbC6.AutoSize = True
        Me.cbC6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbC6.Location = New System.Drawing.Point(216, 210)
        Me.cbC6.Name = "cbC6"
        Me.cbC6.Size = New System.Drawing.Size(15, 14)
        Me.cbC6.TabIndex = 62
        Me.cbC6.UseVisualStyleBackColor = True
        '
        'cbC2
        '
        Me.cbC2.AutoSize = True
        Me.cbC2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbC2.Location = New System.Drawing.Point(216, 180)
        Me.cbC2.Name = "cbC2"
        Me.cbC2.Size = New System.Drawing.Size(15, 14)
        Me.cbC2.TabIndex = 61
        Me.cbC2.UseVisualStyleBackColor = True
        '
        'cbC1
        '
        Me.cbC1.AutoSize = True
        Me.cbC1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbC1.Location = New System.Drawing.Point(216, 152)
        Me.cbC1.Name = "cbC1"
        Me.cbC1.Size = New System.Drawing.Size(15, 14)
        Me.cbC1.TabIndex = 60
        Me.cbC1.UseVisualStyleBackColor = True
        '
        'cbC0
        '
        Me.cbC0.AutoSize = True
        Me.cbC0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbC0.Location = New System.Drawing.Point(216, 122)
        Me.cbC0.Name = "cbC0"
        Me.cbC0.Size = New System.Drawing.Size(15, 14)
        Me.cbC0.TabIndex = 59
        Me.cbC0.UseVisualStyleBackColor = True
        '
        'cbB2
        '
        Me.cbB2.AutoSize = True
        Me.cbB2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbB2.Location = New System.Drawing.Point(216, 93)
        Me.cbB2.Name = "cbB2"
        Me.cbB2.Size = New System.Drawing.Size(15, 14)
        Me.cbB2.TabIndex = 58
        Me.cbB2.UseVisualStyleBackColor = True
        '
        'cbB1
        '
        Me.cbB1.AutoSize = True
        Me.cbB1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbB1.Location = New System.Drawing.Point(216, 65)
        Me.cbB1.Name = "cbB1"
        Me.cbB1.Size = New System.Drawing.Size(15, 14)
        Me.cbB1.TabIndex = 57
        Me.cbB1.UseVisualStyleBackColor = True
        '
        'cbB0
        '
        Me.cbB0.AutoSize = True
        Me.cbB0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbB0.Location = New System.Drawing.Point(216, 35)
        Me.cbB0.Name = "cbB0"
        Me.cbB0.Size = New System.Drawing.Size(15, 14)
        Me.cbB0.TabIndex = 56
        Me.cbB0.UseVisualStyleBackColor = True
        '
        'cbA5
        '
        Me.cbA5.AutoSize = True
        Me.cbA5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbA5.Location = New System.Drawing.Point(216, 6)
        Me.cbA5.Name = "cbA5"
        Me.cbA5.Size = New System.Drawing.Size(15, 14)
        Me.cbA5.TabIndex = 55
        Me.cbA5.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(14, 238)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 13)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "C7"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(14, 209)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 13)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "C6"
        '
        'cmdTypeC7
        '
        Me.cmdTypeC7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeC7.Location = New System.Drawing.Point(55, 233)
        Me.cmdTypeC7.Name = "cmdTypeC7"
        Me.cmdTypeC7.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeC7.TabIndex = 42
        Me.cmdTypeC7.Text = "Input"
        Me.cmdTypeC7.UseVisualStyleBackColor = True
        '
        'cmdStatusC7
        '
        Me.cmdStatusC7.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC7.Enabled = False
        Me.cmdStatusC7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusC7.Location = New System.Drawing.Point(109, 233)
        Me.cmdStatusC7.Name = "cmdStatusC7"
        Me.cmdStatusC7.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusC7.TabIndex = 41
        Me.cmdStatusC7.Text = "Low"
        Me.cmdStatusC7.UseVisualStyleBackColor = False
        '
        'cmdTypeC6
        '
        Me.cmdTypeC6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeC6.Location = New System.Drawing.Point(55, 204)
        Me.cmdTypeC6.Name = "cmdTypeC6"
        Me.cmdTypeC6.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeC6.TabIndex = 40
        Me.cmdTypeC6.Text = "Input"
        Me.cmdTypeC6.UseVisualStyleBackColor = True
        '
        'cmdStatusC6
        '
        Me.cmdStatusC6.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC6.Enabled = False
        Me.cmdStatusC6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusC6.Location = New System.Drawing.Point(109, 204)
        Me.cmdStatusC6.Name = "cmdStatusC6"
        Me.cmdStatusC6.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusC6.TabIndex = 39
        Me.cmdStatusC6.Text = "Low"
        Me.cmdStatusC6.UseVisualStyleBackColor = False
        '
        'cmdTypeC2
        '
        Me.cmdTypeC2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeC2.Location = New System.Drawing.Point(55, 175)
        Me.cmdTypeC2.Name = "cmdTypeC2"
        Me.cmdTypeC2.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeC2.TabIndex = 38
        Me.cmdTypeC2.Text = "Input"
        Me.cmdTypeC2.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(14, 180)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "C2"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(14, 151)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 13)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "C1"
        '
        'cmdStatusC2
        '
        Me.cmdStatusC2.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC2.Enabled = False
        Me.cmdStatusC2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusC2.Location = New System.Drawing.Point(109, 175)
        Me.cmdStatusC2.Name = "cmdStatusC2"
        Me.cmdStatusC2.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusC2.TabIndex = 35
        Me.cmdStatusC2.Text = "Low"
        Me.cmdStatusC2.UseVisualStyleBackColor = False
        '
        'cmdStatusC1
        '
        Me.cmdStatusC1.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC1.Enabled = False
        Me.cmdStatusC1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusC1.Location = New System.Drawing.Point(109, 146)
        Me.cmdStatusC1.Name = "cmdStatusC1"
        Me.cmdStatusC1.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusC1.TabIndex = 34
        Me.cmdStatusC1.Text = "Low"
        Me.cmdStatusC1.UseVisualStyleBackColor = False
        '
        'cmdTypeC1
        '
        Me.cmdTypeC1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeC1.Location = New System.Drawing.Point(55, 146)
        Me.cmdTypeC1.Name = "cmdTypeC1"
        Me.cmdTypeC1.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeC1.TabIndex = 33
        Me.cmdTypeC1.Text = "Input"
        Me.cmdTypeC1.UseVisualStyleBackColor = True
        '
        'cmdStatusC0
        '
        Me.cmdStatusC0.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusC0.Enabled = False
        Me.cmdStatusC0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusC0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusC0.Location = New System.Drawing.Point(109, 117)
        Me.cmdStatusC0.Name = "cmdStatusC0"
        Me.cmdStatusC0.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusC0.TabIndex = 32
        Me.cmdStatusC0.Text = "Low"
        Me.cmdStatusC0.UseVisualStyleBackColor = False
        '
        'cmdTypeC0
        '
        Me.cmdTypeC0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeC0.Location = New System.Drawing.Point(55, 117)
        Me.cmdTypeC0.Name = "cmdTypeC0"
        Me.cmdTypeC0.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeC0.TabIndex = 31
        Me.cmdTypeC0.Text = "Input"
        Me.cmdTypeC0.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(14, 122)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 13)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "C0"
        '
        'cmdTypeB2
        '
        Me.cmdTypeB2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeB2.Location = New System.Drawing.Point(55, 88)
        Me.cmdTypeB2.Name = "cmdTypeB2"
        Me.cmdTypeB2.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeB2.TabIndex = 29
        Me.cmdTypeB2.Text = "Input"
        Me.cmdTypeB2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(14, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "B2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(14, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "B1"
        '
        'cmdStatusB2
        '
        Me.cmdStatusB2.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusB2.Enabled = False
        Me.cmdStatusB2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusB2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusB2.Location = New System.Drawing.Point(109, 88)
        Me.cmdStatusB2.Name = "cmdStatusB2"
        Me.cmdStatusB2.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusB2.TabIndex = 26
        Me.cmdStatusB2.Text = "Low"
        Me.cmdStatusB2.UseVisualStyleBackColor = False
        '
        'cmdStatusB1
        '
        Me.cmdStatusB1.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusB1.Enabled = False
        Me.cmdStatusB1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusB1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusB1.Location = New System.Drawing.Point(109, 59)
        Me.cmdStatusB1.Name = "cmdStatusB1"
        Me.cmdStatusB1.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusB1.TabIndex = 25
        Me.cmdStatusB1.Text = "Low"
        Me.cmdStatusB1.UseVisualStyleBackColor = False
        '
        'cmdTypeB1
        '
        Me.cmdTypeB1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeB1.Location = New System.Drawing.Point(55, 59)
        Me.cmdTypeB1.Name = "cmdTypeB1"
        Me.cmdTypeB1.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeB1.TabIndex = 24
        Me.cmdTypeB1.Text = "Input"
        Me.cmdTypeB1.UseVisualStyleBackColor = True
        '
        'cmdStatusB0
        '
        Me.cmdStatusB0.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusB0.Enabled = False
        Me.cmdStatusB0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusB0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusB0.Location = New System.Drawing.Point(109, 30)
        Me.cmdStatusB0.Name = "cmdStatusB0"
        Me.cmdStatusB0.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusB0.TabIndex = 23
        Me.cmdStatusB0.Text = "Low"
        Me.cmdStatusB0.UseVisualStyleBackColor = False
        '
        'cmdTypeB0
        '
        Me.cmdTypeB0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeB0.Location = New System.Drawing.Point(55, 30)
        Me.cmdTypeB0.Name = "cmdTypeB0"
        Me.cmdTypeB0.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeB0.TabIndex = 22
        Me.cmdTypeB0.Text = "Input"
        Me.cmdTypeB0.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(14, 35)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 13)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "B0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(14, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "A5"
        '
        'cmdTypeA5
        '
        Me.cmdTypeA5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeA5.Location = New System.Drawing.Point(55, 1)
        Me.cmdTypeA5.Name = "cmdTypeA5"
        Me.cmdTypeA5.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeA5.TabIndex = 18
        Me.cmdTypeA5.Text = "Input"
        Me.cmdTypeA5.UseVisualStyleBackColor = True
        '
        'cmdStatusA5
        '
        Me.cmdStatusA5.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA5.Enabled = False
        Me.cmdStatusA5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusA5.Location = New System.Drawing.Point(109, 1)
        Me.cmdStatusA5.Name = "cmdStatusA5"
        Me.cmdStatusA5.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusA5.TabIndex = 17
        Me.cmdStatusA5.Text = "Low"
        Me.cmdStatusA5.UseVisualStyleBackColor = False
        '
        'cbA3
        '
        Me.cbA3.AutoSize = True
        Me.cbA3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbA3.Location = New System.Drawing.Point(223, 139)
        Me.cbA3.Name = "cbA3"
        Me.cbA3.Size = New System.Drawing.Size(15, 14)
        Me.cbA3.TabIndex = 54
        Me.cbA3.UseVisualStyleBackColor = True
        '
        'cbA2
        '
        Me.cbA2.AutoSize = True
        Me.cbA2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbA2.Location = New System.Drawing.Point(223, 109)
        Me.cbA2.Name = "cbA2"
        Me.cbA2.Size = New System.Drawing.Size(15, 14)
        Me.cbA2.TabIndex = 53
        Me.cbA2.UseVisualStyleBackColor = True
        '
        'cbA1
        '
        Me.cbA1.AutoSize = True
        Me.cbA1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbA1.Location = New System.Drawing.Point(223, 81)
        Me.cbA1.Name = "cbA1"
        Me.cbA1.Size = New System.Drawing.Size(15, 14)
        Me.cbA1.TabIndex = 52
        Me.cbA1.UseVisualStyleBackColor = True
        '
        'cbA0
        '
        Me.cbA0.AutoSize = True
        Me.cbA0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbA0.Location = New System.Drawing.Point(223, 52)
        Me.cbA0.Name = "cbA0"
        Me.cbA0.Size = New System.Drawing.Size(15, 14)
        Me.cbA0.TabIndex = 51
        Me.cbA0.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(209, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 13)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "Record"
        '
        'cmdTypeA0
        '
        Me.cmdTypeA0.ForeColor = System.Drawing.Color.Black
        Me.cmdTypeA0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeA0.Location = New System.Drawing.Point(62, 48)
        Me.cmdTypeA0.Name = "cmdTypeA0"
        Me.cmdTypeA0.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeA0.TabIndex = 49
        Me.cmdTypeA0.Text = "Input"
        Me.cmdTypeA0.UseVisualStyleBackColor = True
        '
        'cmdTypeA1
        '
        Me.cmdTypeA1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeA1.Location = New System.Drawing.Point(62, 77)
        Me.cmdTypeA1.Name = "cmdTypeA1"
        Me.cmdTypeA1.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeA1.TabIndex = 48
        Me.cmdTypeA1.Text = "Input"
        Me.cmdTypeA1.UseVisualStyleBackColor = True
        '
        'lblA3
        '
        Me.lblA3.AutoSize = True
        Me.lblA3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblA3.Location = New System.Drawing.Point(21, 140)
        Me.lblA3.Name = "lblA3"
        Me.lblA3.Size = New System.Drawing.Size(20, 13)
        Me.lblA3.TabIndex = 19
        Me.lblA3.Text = "A3"
        '
        'cmdTypeA3
        '
        Me.cmdTypeA3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeA3.Location = New System.Drawing.Point(62, 135)
        Me.cmdTypeA3.Name = "cmdTypeA3"
        Me.cmdTypeA3.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeA3.TabIndex = 16
        Me.cmdTypeA3.Text = "Input"
        Me.cmdTypeA3.UseVisualStyleBackColor = True
        '
        'cmdStatusA3
        '
        Me.cmdStatusA3.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA3.Enabled = False
        Me.cmdStatusA3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusA3.Location = New System.Drawing.Point(116, 135)
        Me.cmdStatusA3.Name = "cmdStatusA3"
        Me.cmdStatusA3.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusA3.TabIndex = 15
        Me.cmdStatusA3.Text = "Low"
        Me.cmdStatusA3.UseVisualStyleBackColor = False
        '
        'cmdTypeA2
        '
        Me.cmdTypeA2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTypeA2.Location = New System.Drawing.Point(62, 106)
        Me.cmdTypeA2.Name = "cmdTypeA2"
        Me.cmdTypeA2.Size = New System.Drawing.Size(50, 23)
        Me.cmdTypeA2.TabIndex = 14
        Me.cmdTypeA2.Text = "Input"
        Me.cmdTypeA2.UseVisualStyleBackColor = True
        '
        'lblA2
        '
        Me.lblA2.AutoSize = True
        Me.lblA2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblA2.Location = New System.Drawing.Point(21, 111)
        Me.lblA2.Name = "lblA2"
        Me.lblA2.Size = New System.Drawing.Size(20, 13)
        Me.lblA2.TabIndex = 13
        Me.lblA2.Text = "A2"
        '
        'lblA1
        '
        Me.lblA1.AutoSize = True
        Me.lblA1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblA1.Location = New System.Drawing.Point(21, 82)
        Me.lblA1.Name = "lblA1"
        Me.lblA1.Size = New System.Drawing.Size(20, 13)
        Me.lblA1.TabIndex = 12
        Me.lblA1.Text = "A1"
        '
        'cmdStatusA2
        '
        Me.cmdStatusA2.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA2.Enabled = False
        Me.cmdStatusA2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusA2.Location = New System.Drawing.Point(116, 106)
        Me.cmdStatusA2.Name = "cmdStatusA2"
        Me.cmdStatusA2.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusA2.TabIndex = 11
        Me.cmdStatusA2.Text = "Low"
        Me.cmdStatusA2.UseVisualStyleBackColor = False
        '
        'cmdStatusA1
        '
        Me.cmdStatusA1.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA1.Enabled = False
        Me.cmdStatusA1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusA1.Location = New System.Drawing.Point(116, 77)
        Me.cmdStatusA1.Name = "cmdStatusA1"
        Me.cmdStatusA1.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusA1.TabIndex = 10
        Me.cmdStatusA1.Text = "Low"
        Me.cmdStatusA1.UseVisualStyleBackColor = False
        '
        'cmdStatusA0
        '
        Me.cmdStatusA0.BackColor = System.Drawing.Color.Lime
        Me.cmdStatusA0.Enabled = False
        Me.cmdStatusA0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStatusA0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStatusA0.Location = New System.Drawing.Point(116, 48)
        Me.cmdStatusA0.Name = "cmdStatusA0"
        Me.cmdStatusA0.Size = New System.Drawing.Size(50, 23)
        Me.cmdStatusA0.TabIndex = 8
        Me.cmdStatusA0.Text = "Low"
        Me.cmdStatusA0.UseVisualStyleBackColor = False
        '
        'lblA0
        '
        Me.lblA0.AutoSize = True
        Me.lblA0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblA0.Location = New System.Drawing.Point(21, 53)
        Me.lblA0.Name = "lblA0"
        Me.lblA0.Size = New System.Drawing.Size(20, 13)
        Me.lblA0.TabIndex = 6
        Me.lblA0.Text = "A0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(123, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Status"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(72, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Type"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(15, 25)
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
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LinePort})
        Me.ShapeContainer1.Size = New System.Drawing.Size(249, 439)
        Me.ShapeContainer1.TabIndex = 5
        Me.ShapeContainer1.TabStop = False
        '
        'LinePort
        '
        Me.LinePort.Name = "LinePort"
        Me.LinePort.X1 = 7
        Me.LinePort.X2 = 243
        Me.LinePort.Y1 = 26
        Me.LinePort.Y2 = 26
        '
        'gbDebug
        '
        Me.gbDebug.Controls.Add(Me.cmdResetErr)
        Me.gbDebug.Controls.Add(Me.Label24)
        Me.gbDebug.Controls.Add(Me.lblLoop)
        Me.gbDebug.Controls.Add(Me.lblDbgLog)
        Me.gbDebug.Controls.Add(Me.Label23)
        Me.gbDebug.Controls.Add(Me.lblRxSize)
        Me.gbDebug.Controls.Add(Me.Label47)
        Me.gbDebug.Controls.Add(Me.lblRxBuffer)
        Me.gbDebug.Controls.Add(Me.Label46)
        Me.gbDebug.Controls.Add(Me.lblDbgTime)
        Me.gbDebug.Controls.Add(Me.Label17)
        Me.gbDebug.Location = New System.Drawing.Point(713, 504)
        Me.gbDebug.Name = "gbDebug"
        Me.gbDebug.Size = New System.Drawing.Size(323, 163)
        Me.gbDebug.TabIndex = 57
        Me.gbDebug.TabStop = False
        Me.gbDebug.Text = "Debug"
        Me.gbDebug.Visible = False
        '
        'lblMissData
        '
        Me.lblMissData.AutoSize = True
        Me.lblMissData.Location = New System.Drawing.Point(291, 16)
        Me.lblMissData.Name = "lblMissData"
        Me.lblMissData.Size = New System.Drawing.Size(13, 13)
        Me.lblMissData.TabIndex = 100
        Me.lblMissData.Text = "0"
        '
        'cmdResetErr
        '
        Me.cmdResetErr.Location = New System.Drawing.Point(17, 130)
        Me.cmdResetErr.Name = "cmdResetErr"
        Me.cmdResetErr.Size = New System.Drawing.Size(64, 24)
        Me.cmdResetErr.TabIndex = 91
        Me.cmdResetErr.Text = "Reset Err."
        Me.cmdResetErr.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(151, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 13)
        Me.Label24.TabIndex = 98
        Me.Label24.Text = "Loop (mSec):"
        '
        'lblLoop
        '
        Me.lblLoop.AutoSize = True
        Me.lblLoop.Location = New System.Drawing.Point(227, 22)
        Me.lblLoop.Name = "lblLoop"
        Me.lblLoop.Size = New System.Drawing.Size(13, 13)
        Me.lblLoop.TabIndex = 97
        Me.lblLoop.Text = "0"
        '
        'lblDbgLog
        '
        Me.lblDbgLog.AutoSize = True
        Me.lblDbgLog.Location = New System.Drawing.Point(68, 62)
        Me.lblDbgLog.Name = "lblDbgLog"
        Me.lblDbgLog.Size = New System.Drawing.Size(13, 13)
        Me.lblDbgLog.TabIndex = 96
        Me.lblDbgLog.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(16, 62)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 95
        Me.Label23.Text = "Log (cnt):"
        '
        'lblRxSize
        '
        Me.lblRxSize.AutoSize = True
        Me.lblRxSize.Location = New System.Drawing.Point(140, 42)
        Me.lblRxSize.Name = "lblRxSize"
        Me.lblRxSize.Size = New System.Drawing.Size(13, 13)
        Me.lblRxSize.TabIndex = 94
        Me.lblRxSize.Text = "0"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(94, 42)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(46, 13)
        Me.Label47.TabIndex = 93
        Me.Label47.Text = "Rx Size:"
        '
        'lblRxBuffer
        '
        Me.lblRxBuffer.AutoSize = True
        Me.lblRxBuffer.Location = New System.Drawing.Point(69, 42)
        Me.lblRxBuffer.Name = "lblRxBuffer"
        Me.lblRxBuffer.Size = New System.Drawing.Size(13, 13)
        Me.lblRxBuffer.TabIndex = 92
        Me.lblRxBuffer.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(16, 42)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(54, 13)
        Me.Label46.TabIndex = 91
        Me.Label46.Text = "Rx Buffer:"
        '
        'lblDbgTime
        '
        Me.lblDbgTime.AutoSize = True
        Me.lblDbgTime.Location = New System.Drawing.Point(107, 22)
        Me.lblDbgTime.Name = "lblDbgTime"
        Me.lblDbgTime.Size = New System.Drawing.Size(13, 13)
        Me.lblDbgTime.TabIndex = 90
        Me.lblDbgTime.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 13)
        Me.Label17.TabIndex = 78
        Me.Label17.Text = "Time [100mSec]:"
        '
        'gbSignal
        '
        Me.gbSignal.Controls.Add(Me.cbVref)
        Me.gbSignal.Controls.Add(Me.cboPeriod)
        Me.gbSignal.Controls.Add(Me.Label42)
        Me.gbSignal.Controls.Add(Me.Label28)
        Me.gbSignal.Controls.Add(Me.txtActualVdd)
        Me.gbSignal.Controls.Add(Me.txtVDDlabel)
        Me.gbSignal.Controls.Add(Me.cboSeconds)
        Me.gbSignal.Controls.Add(Me.Label3)
        Me.gbSignal.Controls.Add(Me.ShapeContainer3)
        Me.gbSignal.Location = New System.Drawing.Point(848, 4)
        Me.gbSignal.Name = "gbSignal"
        Me.gbSignal.Size = New System.Drawing.Size(189, 95)
        Me.gbSignal.TabIndex = 58
        Me.gbSignal.TabStop = False
        Me.gbSignal.Text = "SIGNAL"
        '
        'cbVref
        '
        Me.cbVref.AutoSize = True
        Me.cbVref.Location = New System.Drawing.Point(159, 0)
        Me.cbVref.Name = "cbVref"
        Me.cbVref.Size = New System.Drawing.Size(15, 14)
        Me.cbVref.TabIndex = 98
        Me.cbVref.UseVisualStyleBackColor = True
        '
        'cboPeriod
        '
        Me.cboPeriod.FormattingEnabled = True
        Me.cboPeriod.Location = New System.Drawing.Point(83, 18)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(42, 21)
        Me.cboPeriod.TabIndex = 92
        Me.cboPeriod.Text = "1"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(127, -1)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(56, 13)
        Me.Label42.TabIndex = 101
        Me.Label42.Text = "Vref [       ]"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(11, 73)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(116, 13)
        Me.Label28.TabIndex = 90
        Me.Label28.Text = "[Measure from +/- pins]"
        '
        'txtActualVdd
        '
        Me.txtActualVdd.Location = New System.Drawing.Point(94, 52)
        Me.txtActualVdd.MaxLength = 5
        Me.txtActualVdd.Name = "txtActualVdd"
        Me.txtActualVdd.Size = New System.Drawing.Size(43, 20)
        Me.txtActualVdd.TabIndex = 89
        Me.txtActualVdd.Text = "5.000"
        Me.txtActualVdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVDDlabel
        '
        Me.txtVDDlabel.AutoSize = True
        Me.txtVDDlabel.Location = New System.Drawing.Point(11, 55)
        Me.txtVDDlabel.Name = "txtVDDlabel"
        Me.txtVDDlabel.Size = New System.Drawing.Size(82, 13)
        Me.txtVDDlabel.TabIndex = 88
        Me.txtVDDlabel.Text = "Actual VDD [V]:"
        '
        'cboSeconds
        '
        Me.cboSeconds.FormattingEnabled = True
        Me.cboSeconds.Location = New System.Drawing.Point(129, 18)
        Me.cboSeconds.Name = "cboSeconds"
        Me.cboSeconds.Size = New System.Drawing.Size(50, 21)
        Me.cboSeconds.TabIndex = 17
        Me.cboSeconds.Text = "mSec"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Sample Rate:"
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineSignal})
        Me.ShapeContainer3.Size = New System.Drawing.Size(183, 76)
        Me.ShapeContainer3.TabIndex = 91
        Me.ShapeContainer3.TabStop = False
        '
        'LineSignal
        '
        Me.LineSignal.Name = "LineSignal"
        Me.LineSignal.X1 = 6
        Me.LineSignal.X2 = 179
        Me.LineSignal.Y1 = 26
        Me.LineSignal.Y2 = 26
        '
        'gbScale
        '
        Me.gbScale.Controls.Add(Me.cbAutoScale)
        Me.gbScale.Controls.Add(Me.Label41)
        Me.gbScale.Controls.Add(Me.txtMinVoltage)
        Me.gbScale.Controls.Add(Me.txtMaxVoltage)
        Me.gbScale.Controls.Add(Me.btMinInc)
        Me.gbScale.Controls.Add(Me.btMinDec)
        Me.gbScale.Controls.Add(Me.btMaxInc)
        Me.gbScale.Controls.Add(Me.btMaxDec)
        Me.gbScale.Controls.Add(Me.Label5)
        Me.gbScale.Controls.Add(Me.Label27)
        Me.gbScale.Location = New System.Drawing.Point(848, 104)
        Me.gbScale.Name = "gbScale"
        Me.gbScale.Size = New System.Drawing.Size(189, 84)
        Me.gbScale.TabIndex = 61
        Me.gbScale.TabStop = False
        Me.gbScale.Text = "SCALE [Y-Axis]"
        '
        'cbAutoScale
        '
        Me.cbAutoScale.AutoCheck = False
        Me.cbAutoScale.AutoSize = True
        Me.cbAutoScale.Location = New System.Drawing.Point(159, 1)
        Me.cbAutoScale.Name = "cbAutoScale"
        Me.cbAutoScale.Size = New System.Drawing.Size(15, 14)
        Me.cbAutoScale.TabIndex = 100
        Me.cbAutoScale.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(116, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(67, 13)
        Me.Label41.TabIndex = 99
        Me.Label41.Text = "AUTO [       ]"
        '
        'txtMinVoltage
        '
        Me.txtMinVoltage.BackColor = System.Drawing.Color.White
        Me.txtMinVoltage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMinVoltage.Location = New System.Drawing.Point(100, 53)
        Me.txtMinVoltage.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.txtMinVoltage.Name = "txtMinVoltage"
        Me.txtMinVoltage.ReadOnly = True
        Me.txtMinVoltage.Size = New System.Drawing.Size(28, 13)
        Me.txtMinVoltage.TabIndex = 75
        Me.txtMinVoltage.TabStop = False
        Me.txtMinVoltage.Text = "0.00"
        Me.txtMinVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMaxVoltage
        '
        Me.txtMaxVoltage.BackColor = System.Drawing.Color.White
        Me.txtMaxVoltage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMaxVoltage.Location = New System.Drawing.Point(100, 26)
        Me.txtMaxVoltage.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.txtMaxVoltage.Name = "txtMaxVoltage"
        Me.txtMaxVoltage.ReadOnly = True
        Me.txtMaxVoltage.Size = New System.Drawing.Size(28, 13)
        Me.txtMaxVoltage.TabIndex = 74
        Me.txtMaxVoltage.TabStop = False
        Me.txtMaxVoltage.Text = "5.00"
        Me.txtMaxVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btMinInc
        '
        Me.btMinInc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btMinInc.Location = New System.Drawing.Point(134, 48)
        Me.btMinInc.Name = "btMinInc"
        Me.btMinInc.Size = New System.Drawing.Size(23, 23)
        Me.btMinInc.TabIndex = 7
        Me.btMinInc.Text = "+"
        Me.btMinInc.UseVisualStyleBackColor = True
        '
        'btMinDec
        '
        Me.btMinDec.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btMinDec.Location = New System.Drawing.Point(156, 48)
        Me.btMinDec.Name = "btMinDec"
        Me.btMinDec.Size = New System.Drawing.Size(23, 23)
        Me.btMinDec.TabIndex = 6
        Me.btMinDec.Text = "-"
        Me.btMinDec.UseVisualStyleBackColor = True
        '
        'btMaxInc
        '
        Me.btMaxInc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btMaxInc.Location = New System.Drawing.Point(134, 21)
        Me.btMaxInc.Name = "btMaxInc"
        Me.btMaxInc.Size = New System.Drawing.Size(23, 23)
        Me.btMaxInc.TabIndex = 5
        Me.btMaxInc.Text = "+"
        Me.btMaxInc.UseVisualStyleBackColor = True
        '
        'btMaxDec
        '
        Me.btMaxDec.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btMaxDec.Location = New System.Drawing.Point(156, 21)
        Me.btMaxDec.Name = "btMaxDec"
        Me.btMaxDec.Size = New System.Drawing.Size(23, 23)
        Me.btMaxDec.TabIndex = 4
        Me.btMaxDec.Text = "-"
        Me.btMaxDec.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Min. Voltage [V]:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(11, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Max. Voltage [V]:"
        '
        'Timer3
        '
        Me.Timer3.Interval = 300
        '
        'gbTrigger
        '
        Me.gbTrigger.Controls.Add(Me.cboTrigger)
        Me.gbTrigger.Controls.Add(Me.Label44)
        Me.gbTrigger.Controls.Add(Me.btTriggerInc)
        Me.gbTrigger.Controls.Add(Me.btTriggerDec)
        Me.gbTrigger.Controls.Add(Me.cboTriggerChannel)
        Me.gbTrigger.Controls.Add(Me.Label32)
        Me.gbTrigger.Controls.Add(Me.txtTriggerVolt)
        Me.gbTrigger.Controls.Add(Me.Label30)
        Me.gbTrigger.Controls.Add(Me.cbOnTrigger)
        Me.gbTrigger.Location = New System.Drawing.Point(848, 193)
        Me.gbTrigger.Name = "gbTrigger"
        Me.gbTrigger.Size = New System.Drawing.Size(189, 83)
        Me.gbTrigger.TabIndex = 62
        Me.gbTrigger.TabStop = False
        Me.gbTrigger.Text = "TRIGGER [       ]"
        '
        'cboTrigger
        '
        Me.cboTrigger.Enabled = False
        Me.cboTrigger.FormattingEnabled = True
        Me.cboTrigger.Location = New System.Drawing.Point(146, 22)
        Me.cboTrigger.Name = "cboTrigger"
        Me.cboTrigger.Size = New System.Drawing.Size(32, 21)
        Me.cboTrigger.TabIndex = 19
        Me.cboTrigger.Text = ">"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(109, 25)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(37, 13)
        Me.Label44.TabIndex = 97
        Me.Label44.Text = "Mode:"
        '
        'btTriggerInc
        '
        Me.btTriggerInc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btTriggerInc.Location = New System.Drawing.Point(134, 48)
        Me.btTriggerInc.Name = "btTriggerInc"
        Me.btTriggerInc.Size = New System.Drawing.Size(23, 23)
        Me.btTriggerInc.TabIndex = 96
        Me.btTriggerInc.Text = "+"
        Me.btTriggerInc.UseVisualStyleBackColor = True
        '
        'btTriggerDec
        '
        Me.btTriggerDec.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btTriggerDec.Location = New System.Drawing.Point(156, 48)
        Me.btTriggerDec.Name = "btTriggerDec"
        Me.btTriggerDec.Size = New System.Drawing.Size(23, 23)
        Me.btTriggerDec.TabIndex = 95
        Me.btTriggerDec.Text = "-"
        Me.btTriggerDec.UseVisualStyleBackColor = True
        '
        'cboTriggerChannel
        '
        Me.cboTriggerChannel.Enabled = False
        Me.cboTriggerChannel.FormattingEnabled = True
        Me.cboTriggerChannel.Location = New System.Drawing.Point(60, 22)
        Me.cboTriggerChannel.Name = "cboTriggerChannel"
        Me.cboTriggerChannel.Size = New System.Drawing.Size(44, 21)
        Me.cboTriggerChannel.TabIndex = 94
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(11, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 93
        Me.Label32.Text = "Channel:"
        '
        'txtTriggerVolt
        '
        Me.txtTriggerVolt.BackColor = System.Drawing.Color.White
        Me.txtTriggerVolt.Location = New System.Drawing.Point(75, 50)
        Me.txtTriggerVolt.MaxLength = 5
        Me.txtTriggerVolt.Name = "txtTriggerVolt"
        Me.txtTriggerVolt.Size = New System.Drawing.Size(43, 20)
        Me.txtTriggerVolt.TabIndex = 90
        Me.txtTriggerVolt.Text = "1.000"
        Me.txtTriggerVolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(11, 53)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(62, 13)
        Me.Label30.TabIndex = 17
        Me.Label30.Text = "Voltage [V]:"
        '
        'cbOnTrigger
        '
        Me.cbOnTrigger.AutoSize = True
        Me.cbOnTrigger.Location = New System.Drawing.Point(68, 1)
        Me.cbOnTrigger.Name = "cbOnTrigger"
        Me.cbOnTrigger.Size = New System.Drawing.Size(15, 14)
        Me.cbOnTrigger.TabIndex = 0
        Me.cbOnTrigger.UseVisualStyleBackColor = True
        '
        'gbGraphMenu
        '
        Me.gbGraphMenu.Controls.Add(Me.cmdReset)
        Me.gbGraphMenu.Controls.Add(Me.cmdPause)
        Me.gbGraphMenu.Controls.Add(Me.cmdRun)
        Me.gbGraphMenu.Location = New System.Drawing.Point(848, 397)
        Me.gbGraphMenu.Name = "gbGraphMenu"
        Me.gbGraphMenu.Size = New System.Drawing.Size(189, 65)
        Me.gbGraphMenu.TabIndex = 85
        Me.gbGraphMenu.TabStop = False
        Me.gbGraphMenu.Text = "CONTROL"
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(128, 22)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(50, 24)
        Me.cmdReset.TabIndex = 86
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'cmdPause
        '
        Me.cmdPause.BackColor = System.Drawing.Color.Lime
        Me.cmdPause.Enabled = False
        Me.cmdPause.Location = New System.Drawing.Point(68, 22)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.Size = New System.Drawing.Size(55, 24)
        Me.cmdPause.TabIndex = 87
        Me.cmdPause.Text = "Pause"
        Me.cmdPause.UseVisualStyleBackColor = False
        '
        'cmdRun
        '
        Me.cmdRun.Location = New System.Drawing.Point(13, 22)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Size = New System.Drawing.Size(50, 24)
        Me.cmdRun.TabIndex = 85
        Me.cmdRun.Text = "Run"
        Me.cmdRun.UseVisualStyleBackColor = True
        '
        'gbLogging
        '
        Me.gbLogging.Controls.Add(Me.logEndTime)
        Me.gbLogging.Controls.Add(Me.logStartTime)
        Me.gbLogging.Controls.Add(Me.cmdSaveGraph)
        Me.gbLogging.Controls.Add(Me.Label37)
        Me.gbLogging.Controls.Add(Me.Label39)
        Me.gbLogging.Controls.Add(Me.Label43)
        Me.gbLogging.Controls.Add(Me.cmdLogForm)
        Me.gbLogging.Controls.Add(Me.txtLogDataSize)
        Me.gbLogging.Controls.Add(Me.lbLogStatus)
        Me.gbLogging.Controls.Add(Me.cmdLogEndMode)
        Me.gbLogging.Controls.Add(Me.cmdLogStartMode)
        Me.gbLogging.Controls.Add(Me.lblEndLog)
        Me.gbLogging.Controls.Add(Me.lblStartLog)
        Me.gbLogging.Controls.Add(Me.Label40)
        Me.gbLogging.Controls.Add(Me.txtFileName)
        Me.gbLogging.Controls.Add(Me.Label36)
        Me.gbLogging.Controls.Add(Me.btRecordData)
        Me.gbLogging.Controls.Add(Me.ShapeContainer2)
        Me.gbLogging.Location = New System.Drawing.Point(549, 318)
        Me.gbLogging.Name = "gbLogging"
        Me.gbLogging.Size = New System.Drawing.Size(293, 144)
        Me.gbLogging.TabIndex = 87
        Me.gbLogging.TabStop = False
        Me.gbLogging.Text = "LOGGING"
        '
        'logEndTime
        '
        Me.logEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.logEndTime.Location = New System.Drawing.Point(213, 42)
        Me.logEndTime.Name = "logEndTime"
        Me.logEndTime.Size = New System.Drawing.Size(68, 20)
        Me.logEndTime.TabIndex = 109
        Me.logEndTime.Value = New Date(2014, 5, 24, 0, 0, 0, 0)
        Me.logEndTime.Visible = False
        '
        'logStartTime
        '
        Me.logStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.logStartTime.Location = New System.Drawing.Point(131, 42)
        Me.logStartTime.Name = "logStartTime"
        Me.logStartTime.Size = New System.Drawing.Size(68, 20)
        Me.logStartTime.TabIndex = 99
        Me.logStartTime.Value = New Date(2014, 5, 24, 0, 0, 0, 0)
        Me.logStartTime.Visible = False
        '
        'cmdSaveGraph
        '
        Me.cmdSaveGraph.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSaveGraph.Location = New System.Drawing.Point(131, 111)
        Me.cmdSaveGraph.Name = "cmdSaveGraph"
        Me.cmdSaveGraph.Size = New System.Drawing.Size(77, 24)
        Me.cmdSaveGraph.TabIndex = 88
        Me.cmdSaveGraph.Text = "Save Graph"
        Me.cmdSaveGraph.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(11, 23)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(37, 13)
        Me.Label37.TabIndex = 97
        Me.Label37.Text = "Mode:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(208, 89)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(80, 13)
        Me.Label39.TabIndex = 100
        Me.Label39.Text = "[Data Size/Set]"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(64, 41)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(45, 13)
        Me.Label43.TabIndex = 108
        Me.Label43.Text = "[Format]"
        '
        'cmdLogForm
        '
        Me.cmdLogForm.Location = New System.Drawing.Point(51, 17)
        Me.cmdLogForm.Name = "cmdLogForm"
        Me.cmdLogForm.Size = New System.Drawing.Size(70, 24)
        Me.cmdLogForm.TabIndex = 107
        Me.cmdLogForm.Text = "Text"
        Me.cmdLogForm.UseVisualStyleBackColor = True
        '
        'txtLogDataSize
        '
        Me.txtLogDataSize.BackColor = System.Drawing.Color.White
        Me.txtLogDataSize.Enabled = False
        Me.txtLogDataSize.Location = New System.Drawing.Point(216, 68)
        Me.txtLogDataSize.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.txtLogDataSize.MaxLength = 9
        Me.txtLogDataSize.Name = "txtLogDataSize"
        Me.txtLogDataSize.Size = New System.Drawing.Size(65, 20)
        Me.txtLogDataSize.TabIndex = 101
        Me.txtLogDataSize.TabStop = False
        Me.txtLogDataSize.Text = "---"
        Me.txtLogDataSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbLogStatus
        '
        Me.lbLogStatus.AutoSize = True
        Me.lbLogStatus.Location = New System.Drawing.Point(52, 117)
        Me.lbLogStatus.Name = "lbLogStatus"
        Me.lbLogStatus.Size = New System.Drawing.Size(29, 13)
        Me.lbLogStatus.TabIndex = 105
        Me.lbLogStatus.Text = "Stop"
        '
        'cmdLogEndMode
        '
        Me.cmdLogEndMode.Location = New System.Drawing.Point(208, 17)
        Me.cmdLogEndMode.Name = "cmdLogEndMode"
        Me.cmdLogEndMode.Size = New System.Drawing.Size(77, 24)
        Me.cmdLogEndMode.TabIndex = 99
        Me.cmdLogEndMode.Text = "Unlimited"
        Me.cmdLogEndMode.UseVisualStyleBackColor = True
        '
        'cmdLogStartMode
        '
        Me.cmdLogStartMode.Location = New System.Drawing.Point(126, 17)
        Me.cmdLogStartMode.Name = "cmdLogStartMode"
        Me.cmdLogStartMode.Size = New System.Drawing.Size(77, 24)
        Me.cmdLogStartMode.TabIndex = 96
        Me.cmdLogStartMode.Text = "Normal"
        Me.cmdLogStartMode.UseVisualStyleBackColor = True
        '
        'lblEndLog
        '
        Me.lblEndLog.AutoSize = True
        Me.lblEndLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndLog.Location = New System.Drawing.Point(230, 41)
        Me.lblEndLog.Name = "lblEndLog"
        Me.lblEndLog.Size = New System.Drawing.Size(32, 13)
        Me.lblEndLog.TabIndex = 104
        Me.lblEndLog.Text = "[End]"
        '
        'lblStartLog
        '
        Me.lblStartLog.AutoSize = True
        Me.lblStartLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartLog.Location = New System.Drawing.Point(147, 41)
        Me.lblStartLog.Name = "lblStartLog"
        Me.lblStartLog.Size = New System.Drawing.Size(35, 13)
        Me.lblStartLog.TabIndex = 103
        Me.lblStartLog.Text = "[Start]"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(11, 117)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(40, 13)
        Me.Label40.TabIndex = 102
        Me.Label40.Text = "Status:"
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.Color.White
        Me.txtFileName.Location = New System.Drawing.Point(69, 68)
        Me.txtFileName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(141, 20)
        Me.txtFileName.TabIndex = 74
        Me.txtFileName.TabStop = False
        Me.txtFileName.Text = "DAQRecord"
        Me.txtFileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(11, 72)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(52, 13)
        Me.Label36.TabIndex = 37
        Me.Label36.Text = "Filename:"
        '
        'btRecordData
        '
        Me.btRecordData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btRecordData.Location = New System.Drawing.Point(213, 111)
        Me.btRecordData.Name = "btRecordData"
        Me.btRecordData.Size = New System.Drawing.Size(70, 24)
        Me.btRecordData.TabIndex = 36
        Me.btRecordData.Text = "Start"
        Me.btRecordData.UseVisualStyleBackColor = True
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineLogging})
        Me.ShapeContainer2.Size = New System.Drawing.Size(287, 125)
        Me.ShapeContainer2.TabIndex = 106
        Me.ShapeContainer2.TabStop = False
        '
        'LineLogging
        '
        Me.LineLogging.Name = "LineLogging"
        Me.LineLogging.X1 = 8
        Me.LineLogging.X2 = 279
        Me.LineLogging.Y1 = 88
        Me.LineLogging.Y2 = 88
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'PCcounter1
        '
        Me.PCcounter1.CategoryName = "Processor"
        Me.PCcounter1.CounterName = "% Processor Time"
        Me.PCcounter1.InstanceName = "_Total"
        '
        'gbStatus
        '
        Me.gbStatus.Controls.Add(Me.lblMissData)
        Me.gbStatus.Controls.Add(Me.Label49)
        Me.gbStatus.Controls.Add(Me.pbStrength)
        Me.gbStatus.Controls.Add(Me.lblStrength)
        Me.gbStatus.Controls.Add(Me.Label29)
        Me.gbStatus.Enabled = False
        Me.gbStatus.Location = New System.Drawing.Point(10, 462)
        Me.gbStatus.Name = "gbStatus"
        Me.gbStatus.Size = New System.Drawing.Size(1027, 36)
        Me.gbStatus.TabIndex = 88
        Me.gbStatus.TabStop = False
        Me.gbStatus.Text = "STATUS"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(82, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Signal Strength:"
        '
        'lblStrength
        '
        Me.lblStrength.AutoSize = True
        Me.lblStrength.Location = New System.Drawing.Point(87, 16)
        Me.lblStrength.Name = "lblStrength"
        Me.lblStrength.Size = New System.Drawing.Size(33, 13)
        Me.lblStrength.TabIndex = 106
        Me.lblStrength.Text = "100%"
        '
        'pbStrength
        '
        Me.pbStrength.Location = New System.Drawing.Point(126, 16)
        Me.pbStrength.Name = "pbStrength"
        Me.pbStrength.Size = New System.Drawing.Size(62, 11)
        Me.pbStrength.TabIndex = 107
        Me.pbStrength.Value = 100
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(222, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(69, 13)
        Me.Label49.TabIndex = 108
        Me.Label49.Text = "Missed Data:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1046, 663)
        Me.Controls.Add(Me.gbStatus)
        Me.Controls.Add(Me.gbLogging)
        Me.Controls.Add(Me.gbGraphMenu)
        Me.Controls.Add(Me.gbTrigger)
        Me.Controls.Add(Me.gbScale)
        Me.Controls.Add(Me.gbSignal)
        Me.Controls.Add(Me.gbDebug)
        Me.Controls.Add(Me.gbPort)
        Me.Controls.Add(Me.gbGraph)
        Me.Controls.Add(Me.gbDisplay)
        Me.Controls.Add(Me.gbDataTx)
        Me.Controls.Add(Me.gbDataRx)
        Me.Controls.Add(Me.gbSerialSetting)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SmartDAQ v1.5.0.0 [taldeTor Technologies © 2017 - www.belnetor.example]"
        Me.gbSerialSetting.ResumeLayout(False)
        Me.gbSerialSetting.PerformLayout()
        CType(Me.picbox_logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDataRx.ResumeLayout(False)
        Me.gbDataTx.ResumeLayout(False)
        Me.gbDataTx.PerformLayout()
        Me.gbDisplay.ResumeLayout(False)
        Me.gbDisplay.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbGraph.ResumeLayout(False)
        Me.gbGraph.PerformLayout()
        Me.gbPort.ResumeLayout(False)
        Me.gbPort.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gbDebug.ResumeLayout(False)
        Me.gbDebug.PerformLayout()
        Me.gbSignal.ResumeLayout(False)
        Me.gbSignal.PerformLayout()
        Me.gbScale.ResumeLayout(False)
        Me.gbScale.PerformLayout()
        Me.gbTrigger.ResumeLayout(False)
        Me.gbTrigger.PerformLayout()
        Me.gbGraphMenu.ResumeLayout(False)
        Me.gbLogging.ResumeLayout(False)
        Me.gbLogging.PerformLayout()
        CType(Me.PCcounter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStatus.ResumeLayout(False)
        Me.gbStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
