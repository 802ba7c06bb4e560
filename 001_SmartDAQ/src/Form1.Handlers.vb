' Handles the serial link to a data-acquisition board and the form's button events.
' ProcessAnalogSignals parses received frames one channel at a time: it turns each 4-digit hex ADC
' field into a voltage for the text log and a pixel row for the graph buffers sg or sgTemp, and
' reports a finished sweep so the graph can be plotted and saved. Outgoing commands go through
' SerialComm, which adds CheckSumXor's suffix when checksum_ena is 1 and retries until the board
' answers. cmdConnect_Click must run first, because it detects USB or wireless mode, sets the baud
' rate and checksum use, and sends the configuration commands. Many handlers store state in button
' captions, and other methods read those captions back as flags.
Option Strict Off
Option Explicit On

Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes one channel field at rxBuf offset rx_cnt into sample slot data_cnt. It returns -1
    ''' when this sample completes a sweep and data_cnt wraps to 0, otherwise 0. Callers advance
    ''' through a frame by calling it once per channel, because rx_cnt moves forward on every call.
    ''' </summary>
    Public Function ProcessAnalogSignals(ByVal adc_channel As Integer) As Integer
        Dim ADC_String As String
        ' The four characters form a hex literal such as "&H0800", which CInt then parses as
        ' hexadecimal.
        ADC_String = "&H" & rxBuf(7 + rx_cnt) & rxBuf(8 + rx_cnt) & rxBuf(9 + rx_cnt) & rxBuf(10 + rx_cnt) 'ADC number

        Dim ADC_Value As Integer
        ' With Option Strict Off, CInt accepts the "&H" prefix, so "&H0800" becomes 2048.
        ADC_Value = CInt(ADC_String)    '16bit raw data
        Dim ReadAnalogInput As Double

        ' Full scale is 1023 or 4095 counts. Any other adc_resolution leaves the voltage at 0.
        If adc_resolution = 10 Then
            ' Example: a 10-bit reading of 512 with ActualVdd 5 gives 512*5/1023 = 2.5024, which
            ' is rounded below to 2.502 V.
            ReadAnalogInput = ADC_Value * ActualVdd / 1023
        ElseIf adc_resolution = 12 Then
            ReadAnalogInput = ADC_Value * ActualVdd / 4095
        End If

        ReadAnalogInput = Math.Round(ReadAnalogInput, 3)

        Dim DoubleRange, ResizeAnalogVolt As Double
        DoubleRange = DoubleMaxValue - DoubleMinValue
        ' Gives the voltage's fraction of the displayed Y range. With min 0 V and max 5 V, 2.502 V
        ' gives 0.5004. Values outside the range give fractions below 0 or above 1.
        ResizeAnalogVolt = (ReadAnalogInput - DoubleMinValue) / DoubleRange
        Dim ResizeAnalogInput As Integer                                        'Convert Double to Integer Process  

        ' Screen Y grows downward, so the fraction is inverted. With PictureBox_height 400:
        ' CInt((1-0.5004)*400)+1 = CInt(199.84)+1 = 201.
        ResizeAnalogInput = CInt((1.0 - ResizeAnalogVolt) * PictureBox_height) + 1

        ' The unscaled voltage is kept per sample index so the text log does not depend on the
        ' current zoom or Y range.
        sgVolt(adc_channel)(data_cnt) = ReadAnalogInput                         'Save original voltage for TEXT log format

        Dim k As Integer
        Dim flip_cnt As Integer
        ' Mode 0 scrolls, mode 1 overwrites in place like a sweep, and mode 2 fills sgTemp and
        ' shows it only when a sweep is complete.
        If graph_mode = 0 Then
            'In Pin scanning mode, latest signal will display at x=500
            sg(adc_channel)(CInt(500 / WidthScale + 1)) = ResizeAnalogInput
        ElseIf graph_mode = 1 Then
            'In Capture Signal mode
            sg(adc_channel)(data_cnt) = ResizeAnalogInput
            'Line Flipping
            If data_cnt > (450 / WidthScale) Then
                ' The 50-point gap of -9999 values ahead of the cursor is split across the end and
                ' the start of the buffer. Example with WidthScale 1 and data_cnt 480: flip_cnt is
                ' 30, so indices 1..30 and 481..500 are cleared.
                flip_cnt = data_cnt - (450 / WidthScale)
                For k = 1 To flip_cnt
                    sg(adc_channel)(k) = -9999
                Next
                For k = 1 To (50 / WidthScale) - flip_cnt
                    sg(adc_channel)(data_cnt + k) = -9999
                Next
            Else
                ' Away from the end, the whole gap of 500/WidthScale/10 points follows the cursor
                ' directly. With WidthScale 1, that is indices data_cnt+1 to data_cnt+50.
                flip_cnt = 50 / WidthScale
                For k = 1 To flip_cnt
                    sg(adc_channel)(data_cnt + k) = -9999
                Next
            End If

        ElseIf graph_mode = 2 Then
            'In Continuous Sampling Mode
            sgTemp(adc_channel)(data_cnt) = ResizeAnalogInput
        End If

        ' Each channel field is six characters long, so this moves to the next channel's field.
        rx_cnt = rx_cnt + 6

        ' A ">" right after the advanced field marks the end of the frame. Only then does the
        ' sample index advance. Until that point, every channel of the frame is stored at the same
        ' data_cnt.
        If rxBuf(5 + rx_cnt) = ">" Then
            data_cnt = data_cnt + 1

            If graph_mode = 0 Then
                ' Shifts every channel left by one point. The last slot read, index
                ' 500/WidthScale+1, is the one where the newest sample was written above.
                For k = 0 To (500 / WidthScale)
                    sg(0)(k) = sg(0)(k + 1)
                    sg(1)(k) = sg(1)(k + 1)
                    sg(2)(k) = sg(2)(k + 1)
                    sg(3)(k) = sg(3)(k + 1)
                    sg(4)(k) = sg(4)(k + 1)
                    sg(5)(k) = sg(5)(k + 1)
                Next

                ' In scrolling mode data_cnt only counts samples toward a wrap. The display
                ' position is fixed.
                If data_cnt >= (500 / WidthScale) Then data_cnt = 0

            ElseIf graph_mode = 1 Then
                If data_cnt >= (500 / WidthScale) Then data_cnt = 0

            ElseIf graph_mode = 2 Then
                ' Copies the finished sweep from sgTemp into sg all at once, so the display never
                ' shows a half-filled sweep in continuous mode.
                If data_cnt >= (500 / WidthScale) Then
                    data_cnt = 0
                    For k = 0 To (500 / WidthScale)
                        sg(0)(k) = sgTemp(0)(k)
                        sg(1)(k) = sgTemp(1)(k)
                        sg(2)(k) = sgTemp(2)(k)
                        sg(3)(k) = sgTemp(3)(k)
                        sg(4)(k) = sgTemp(4)(k)
                        sg(5)(k) = sgTemp(5)(k)
                    Next
                End If
            End If

            ' A wrap ends the sweep. Clearing trigger_ready makes the next sweep wait for a new
            ' trigger.
            If data_cnt = 0 Then
                trigger_ready = 0

                ' In Single sampling, the first full sweep pauses the display by switching the
                ' Pause caption to "Resume", and that caption is the state other code checks.
                If cmdSamplingMode.Text = "Single" And cmdPause.Text = "Pause" Then
                    cmdPause.Text = "Resume"
                    cmdPause.BackColor = Color.Red
                    PlotGraph()
                ElseIf cmdPause.Text = "Pause" AndAlso graph_mode = 2 Then
                    PlotGraph()
                    PrepareSaveGraph()
                End If
                Return -1
            End If

        End If

        Return 0
    End Function

    ''' <summary>
    ''' Saves the graph image for each completed sweep while graphic logging is active
    ''' (saveGraph_set and SaveMode both 1). It also builds the file name used for saved graphs and
    ''' counts saved graphs toward a Data Size limit.
    ''' </summary>
    Private Sub PrepareSaveGraph()
        If saveGraph_set = 1 And SaveMode = 1 Then
            logGraph_Timer = 0
            ' For periods of 5 ms or less, several sweeps fall within one second, so milliseconds
            ' are tracked in saveGraph_mSec on top of the Now_tmp2 base time instead of reading
            ' the clock.
            If cboSecondsStr = "mSec" And CInt(cboPeriod.Text) <= 5 Then
                SaveGraph()
                ' One sweep is 500 samples. Example with period 3: 0+1500 ms gives a remainder of
                ' 500, Now_tmp2 advances 1 s, and saveGraph_mSec keeps 500, which appears as
                ' "_500_" in the name.
                saveGraph_mSec += 500 * CInt(cboPeriod.Text)
                If saveGraph_mSec >= 1000 Then
                    saveGraph_tmp = saveGraph_mSec Mod 1000
                    saveGraph_mSec -= saveGraph_tmp
                    Now_tmp2 = Now_tmp2.AddSeconds(saveGraph_mSec / 1000.0)
                    saveGraph_mSec = saveGraph_tmp
                End If

                SaveGraphname = My.Application.Info.DirectoryPath & "\" & Now_tmp2.ToString("yyyyMMdd_HHmmss") & "_" & saveGraph_mSec.ToString("000") & "_" & txtFileName.Text & ".jpg"
            Else
                SaveGraph()
                SaveGraphname = My.Application.Info.DirectoryPath & "\" & Now.ToString("yyyyMMdd_HHmmss") & "_" & txtFileName.Text & ".jpg"
            End If

            If cmdLogForm.Text = "Graphic" And cmdLogEndMode.Text = "Data Size" Then
                logLine_TotalCnt += 1
                ' Each saved graph covers 500 samples. A Data Size of 10000 therefore calls
                ' RecordStart once the 20th graph has been counted.
                If CInt(txtLogDataSize.Text) / 500.0 <= logLine_TotalCnt Then
                    RecordStart()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a decimal sum and XOR check to a "(...)" command. Example "(RB50)": the sum of R,B,5,0
    ''' is 82+66+53+48 = 249 and the XOR is 21, giving "(RB50+2149)". Because command is ByRef, the
    ''' caller's variable is changed too. An empty command returns "".
    ''' </summary>
    Public Function CheckSumXor(ByRef command As String) As String
        Dim s As Integer
        Dim t As Integer
        Dim ii As Integer
        Dim checksum As String
        Dim xor_result As String
        Dim tempArray1(), tempArray2() As Char
        Dim tempStr As String

        s = 0
        t = 0

        If command <> "" Then
            ' Index 1 up to Length-2 skips the opening and closing brackets, so only the body is
            ' checked.
            For ii = 1 To command.Length - 2
                s = s + Asc(command(ii))    'Calculate the checksum 
                t = t Xor Asc(command(ii)) 'Calculate the xor value
            Next

            ' Only the last two decimal digits are kept. A sum of 249 contributes "49", and "00"
            ' formatting pads small values such as 7 to "07".
            tempStr = s.ToString("00")
            tempArray1 = CType(tempStr, Char())
            checksum = tempArray1(tempArray1.Length() - 2) & tempArray1(tempArray1.Length() - 1)

            tempStr = t.ToString("00")
            tempArray2 = CType(tempStr, Char())
            xor_result = tempArray2(tempArray2.Length() - 2) & tempArray2(tempArray2.Length() - 1)


            ' Drops the final ")" so the check digits go inside the brackets, followed by a new
            ' ")".
            command = command.Substring(0, command.Length() - 1) 'Remove the bracket
            command += "+" & xor_result & checksum & ")"
            Return command
        Else
            Return ""
        End If

    End Function


    ''' <summary>
    ''' Sends one command and retries until the reply is valid, at most 9 attempts. Afterwards
    ''' rxData_err tells the caller the result: 0 means the board answered.
    ''' </summary>
    Public Sub SerialComm(ByRef command As String)
        Dim tryCnt, i As Integer
        Dim rxStr As String
        ' The checksum is added once, before the loop, so every retry sends the same string.
        If checksum_ena = 1 Then command = CheckSumXor(command)

        tryCnt = 0
        Do
            rxData_err = 0
            SerialPort1.Write(command)
            If checksum_ena = 0 Then
                Threading.Thread.Sleep(100)
            Else
                ' In wireless mode the wait grows with each attempt: 150 ms, then 300 ms, and so
                ' on up to 1350 ms on the ninth.
                For i = 0 To tryCnt
                    Threading.Thread.Sleep(150)
                Next
            End If

            rxStr = SerialPort1.ReadExisting
            If rxStr <> "" Then
                ' A single-character reply must be the "#" acknowledgement. Longer replies are
                ' handed to DataUpdate for parsing, and an empty reply counts as a failure.
                If rxStr.Length() = 1 Then
                    If rxStr <> "#" Then rxData_err = 1     'Sync Fail
                Else
                    DataUpdate(rxStr)
                End If
            Else
                rxData_err = 1
            End If

            tryCnt += 1
        Loop While rxData_err = 1 And tryCnt < 9


    End Sub


    ''' <summary>
    ''' Toggles the connection. Connecting probes the board at 9600 baud, picks USB or wireless
    ''' settings from its reply, checks the board with "(ZMDr)", and only then sends the setup
    ''' commands. The button stays disabled until one of the exit labels re-enables it.
    ''' </summary>
    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click

        Me.cmdConnect.Enabled = False

        ' The special port name "Dbg12" opens the debug panels without touching the serial port.
        ' The handler exits with cmdConnect still disabled.
        If cboPort.Text = "Dbg12" Then   'Debug Connect
            gbDataRx.Visible = True
            gbDataTx.Visible = True
            gbDebug.Visible = True
            debugMode = True
            Me.Size = New Size(1062, 675)
            SetControlArray()
            Exit Sub
        End If


        If SerialPort1.IsOpen Then   'Click Disconnect
            On Error GoTo ErrorHandle

            cmdConnect.Text = "Connect"

            gbMenu()
        Else
            Timer2.Enabled = False
            On Error GoTo PortErrorHandle

            ' Set the port number
            SerialPort1.PortName = cboPort.Text
            ' The handshake always starts at 9600 baud. Only a USB board is moved to 921600
            ' afterwards.
            SerialPort1.ReadTimeout = 10000
            SerialPort1.BaudRate = 9600
            ' Begin communications
            SerialPort1.Open()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.DiscardInBuffer()

            Dim inputstr As String
            inputstr = SerialPort1.ReadExisting()
            adc_resolution = 10
            signal_strength = 100
            Me.lblMissData.Text = "0"
            device_id_label = ""

            Threading.Thread.Sleep(100)
            inputstr = SerialPort1.ReadExisting()
            ' The reply to "(0000)" decides the mode. A lone "#" means USB, and anything else,
            ' including no reply, is treated as wireless.
            SerialPort1.Write("(0000)")
            Threading.Thread.Sleep(50)

            inputstr = SerialPort1.ReadExisting()

            rtbData_Received(inputstr)

            If inputstr = "#" Then  'USB Mode
                'Start Up wait
                Threading.Thread.Sleep(100)
                device_mode = "(USB Mode)"
                cmdRedLED.Enabled = True
                checksum_ena = 0

                SerialPort1.Close()
                ' The baud rate is changed with the port closed and then reopened, so the
                ' "(ZDMw:1)" command goes out at the new rate.
                SerialPort1.BaudRate = 921600
                SerialPort1.Open()
                SerialPort1.Write("(ZDMw:1)")

                'Remove Units
                cboSeconds.Items.Clear()
                cboSeconds.Text = "mSec"
                cboSeconds.Items.Add("mSec")
                cboSeconds.Items.Add("Sec")
                cboSeconds.Items.Add("Min")
                cboSeconds_Selected()

                Me.gbStatus.Enabled = False
            Else  'Wireless Mode 
                Threading.Thread.Sleep(200)
                device_mode = "(Wireless Mode)"
                cmdRedLED.Enabled = False
                checksum_ena = 1
                ' Wireless commands go through SerialComm with checksum_ena already 1, so they
                ' carry check digits and are retried.
                SerialComm("(ZDMw:2)")     'Confirm Wireless Mode for Ack radio
                'Remove mSec Unit
                cboSeconds.Items.Clear()
                cboSeconds.Text = "Sec"
                cboSeconds.Items.Add("Sec")
                cboSeconds.Items.Add("Min")
                cboSeconds_Selected()

                Me.gbStatus.Enabled = True
            End If

            ' This probe's rxData_err decides whether the device counts as found.
            SerialComm("(ZMDr)")

            If rxData_err = 0 Then
                'MODE = Read Device Info 
                SerialComm("(ZIDr)")

                'Read FW-Version
                SerialComm("(ZFWr)")
                ' ProcessCommand has warned of a firmware older than 1.3: the connection ends here.
                If sw_version <> "" AndAlso sw_version < 1.3 Then
                    SerialPort1.Close()
                    GoTo CompleteConnect
                End If

                Threading.Thread.Sleep(10)

                SerialComm("(PCMd)")          'Change P1.2 to Analog Input Mode

                SerialComm("(ACMd)")          'Disable 6 channel mode

                SerialComm("(TT0d)")          'Disable Ext trigger pin

                txBufStr = ""
                Threading.Thread.Sleep(10)
                SerialComm("(PPAw:iiiixixx)")    'Configure Port A

                SerialComm("(PPBw:iiix00xx)")    'Configure Port B

                SerialComm("(PPCw:iiixxxii)")    'Configure Port C

                Threading.Thread.Sleep(10)
                SerialComm("(RB50)")          'Red LED Default Off

                'Let the board sends data without request
                SerialComm("(AVPd)")

                SerialComm("(PUBd)")

                cmdPullUp.Text = "Enable"

                'Form Variables are initialized in this TxCommand
                TxCommandBuffer("PCMe")

                Me.cmdConnect.Text = "Disconnect"


                gbMenu()
                SetControlArray()

                ' Timer2 was disabled at the start of connecting and is re-enabled only after
                ' setup succeeds.
                Me.Timer2.Enabled = True

                cbVref.Checked = False

            Else
                ' Falling through to ErrorHandle closes the port that was opened for the probe.
                MsgBox("Device not found!", MsgBoxStyle.Critical, "Error Message:")

                GoTo ErrorHandle
            End If

        End If

' Both the normal path and the old-firmware path end here, and the button is enabled again.
CompleteConnect:
        cmdConnect.Enabled = True

        Exit Sub
ErrorHandle:
        ' The port is closed so that the next click connects again.
        SerialPort1.Close()
        MsgBox("Please reconnect", MsgBoxStyle.Critical, "Error Message:")
        Me.cmdConnect.Enabled = True

        Exit Sub

' Reached when setting the port or opening it fails, so no port is open to close here.
PortErrorHandle:

        MsgBox("Port " & SerialPort1.PortName & " is unavailable", MsgBoxStyle.Critical, "Error Message:")
        Me.cmdConnect.Enabled = True


    End Sub

    ''' <summary>
    ''' Refills cboPort only when the number of system ports changes. Each name is probed by briefly
    ''' opening SerialPort1.
    ''' </summary>
    Private Sub AddComPort()
        Dim ComPorts() As String
        Dim ComPortsFound As String

        ComPorts = IO.Ports.SerialPort.GetPortNames    'puts in ComPort Array
        ComPortsFound = ""

        If ComPortCount <> IO.Ports.SerialPort.GetPortNames.Length Then   'check if any new COM port is detected
            ComPortCount = IO.Ports.SerialPort.GetPortNames.Length
            cboPort.Items.Clear()
            For Each commPortItem In ComPorts
                ' A name whose last character is not a digit has that character removed before the
                ' probe.
                ComPortsFound = commPortItem
                ' Ignore non-digit endings 
                If Not IsNumeric(ComPortsFound(ComPortsFound.Length - 1)) Then
                    ComPortsFound = ComPortsFound.Remove(ComPortsFound.Length() - 1)
                End If
                Try
                    SerialPort1.PortName = ComPortsFound 'ensure that port is free
                    SerialPort1.Open()
                    SerialPort1.Close()
                Catch ex As Exception
                    ComPortsFound = ComPortsFound.Remove(ComPortsFound.Length() - 1)
                Finally
                    ' The Finally block adds the name whether or not the probe opened it.
                    cboPort.Items.Add(ComPortsFound)
                End Try
            Next
            cboPort.Sorted = True
            If ComPortCount <> 0 Then
                cboPort.SelectedIndex = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Restores a 0 to 5 V Y range and zoom 1. The Double fields are set before ProcessYAxisScale,
    ''' so the rescale uses the new values.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        txtMaxVoltage.Text = "5.00"
        txtMinVoltage.Text = "0.00"

        DoubleMaxValue = Convert.ToDouble(txtMaxVoltage.Text)
        DoubleMinValue = Convert.ToDouble(txtMinVoltage.Text)

        ProcessYAxisScale()

        txtWidthScale.Text = 1
        WidthScale = 1
        btZoomInc.Enabled = True
        btZoomDec.Enabled = False

        ZoomDec()
    End Sub

    Private Sub cmdRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRun.Click
        RunSignal()
    End Sub

    Private Sub cmdPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPause.Click
        PauseSignal()
    End Sub

    Private Sub cmdGraphMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphMode.Click
        GraphMode()
    End Sub

    Private Sub btZoomInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btZoomInc.Click
        ZoomInc()
    End Sub

    Private Sub btZoomDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btZoomDec.Click
        ZoomDec()
    End Sub

    ''' <summary>
    ''' ButtonIsClicking blocks re-entry while the button is held. The pressed button goes into
    ''' btObject, and Timer3 then acts on it until MouseUp.
    ''' </summary>
    Private Sub ChangeScaleValue_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btMinInc.MouseDown, btMinDec.MouseDown, btMaxInc.MouseDown, btMaxDec.MouseDown
        If ButtonIsClicking = False Then
            ButtonIsClicking = True
            PreviousIsRunning = False
            ContinuosClickingCount = 0
            OffsetCoefficient = 1
            btObject = DirectCast(sender, Button)
            Timer3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Stopping Timer3 ends the hold. The Y axis is rescaled once here instead of on every repeat.
    ''' </summary>
    Private Sub ChangeScaleValue_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btMinInc.MouseUp, btMinDec.MouseUp, btMaxInc.MouseUp, btMaxDec.MouseUp
        Timer3.Enabled = False
        ButtonIsClicking = False
        PreviousIsRunning = False
        ProcessYAxisScale()
        Timer3.Interval = 300    'Revert the interval back
    End Sub

    Private Sub ChangeScaleValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMinInc.Click, btMinDec.Click, btMaxInc.Click, btMaxDec.Click
        ChangeScaleValue(sender)
    End Sub

    Private Sub cmdDbgStimulate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDbgStimulate.Click
        DebugStimulate()
    End Sub

    ''' <summary>
    ''' Validates and clamps the trigger voltage whenever the trigger is switched on or off.
    ''' Examples: "" becomes "0.000", "7" becomes "5.000", "-1.2" becomes "0.000", and "2.5" becomes
    ''' "2.500".
    ''' </summary>
    Private Sub cbOnTrigger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOnTrigger.CheckedChanged
        On Error GoTo ErrorHandle

        If txtTriggerVolt.Text = "" Then
            txtTriggerVolt.Text = "0.000"
        ElseIf Double.TryParse(txtTriggerVolt.Text, Nothing) = False Then
            GoTo ErrorHandle
        Else
            If CDbl(txtTriggerVolt.Text) > 5 Then
                txtTriggerVolt.Text = 5
            ElseIf CDbl(txtTriggerVolt.Text) < 0 Then
                txtTriggerVolt.Text = 0
            End If
            txtTriggerVolt.Text = CDbl(txtTriggerVolt.Text).ToString("F3")
        End If

        If cbOnTrigger.Checked = True Then
            cboTrigger.Enabled = True
            cboTriggerChannel.Enabled = True
            ' The voltage box is locked while triggering is on, so the level cannot change during
            ' a capture.
            txtTriggerVolt.Enabled = False

            ' Scrolling mode 0 is left for another graph mode, because triggering works on sweeps.
            If graph_mode = 0 Then
                GraphMode()     'Always select DFT mode for trigger

            End If
        Else
            cboTrigger.Enabled = False
            cboTriggerChannel.Enabled = False
            txtTriggerVolt.Enabled = True

            ' A log that starts "Once Trigger" has no trigger to wait for, so the mode falls back
            ' to "Normal".
            If cmdLogStartMode.Text = "Once Trigger" Then
                cmdLogStartMode.Text = "Normal"  ' If trigger is disabled, turn back to normal mode. 
            End If
        End If

        ClearAllSignalBuffer()  'This will reset trigger ready to back to 0
        LabelTime()
        Exit Sub

' After invalid text, the voltage is reset and the buffers are not cleared.
ErrorHandle:
        txtTriggerVolt.Text = "0.000"
        MsgBox("Invalid Value!", MsgBoxStyle.Critical, "Error Message:")

    End Sub

    ''' <summary>
    ''' The caption itself is the sampling mode. ProcessAnalogSignals reads it to decide whether to
    ''' pause after one sweep.
    ''' </summary>
    Private Sub cmdSamplingMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSamplingMode.Click
        If cmdSamplingMode.Text = "Continuous" Then
            cmdSamplingMode.Text = "Single"
        Else
            cmdSamplingMode.Text = "Continuous"
        End If
    End Sub

    ''' <summary>
    ''' The caption holds the LED state. "RB51" and "RB50" switch the red LED, and the green handler
    ''' uses "RB41" and "RB40".
    ''' </summary>
    Private Sub cmdRedLED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRedLED.Click
        If cmdRedLED.Text = "Off" Then
            cmdRedLED.Text = "On"
            TxCommandBuffer("RB51")
        Else
            cmdRedLED.Text = "Off"
            TxCommandBuffer("RB50")
        End If

    End Sub

    Private Sub cmdGrnLED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrnLED.Click
        If cmdGrnLED.Text = "Off" Then
            cmdGrnLED.Text = "On"
            TxCommandBuffer("RB41")
        Else
            cmdGrnLED.Text = "Off"
            TxCommandBuffer("RB40")
        End If
    End Sub

    Private Sub btRecordData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRecordData.Click
        RecordData()
    End Sub

    ''' <summary>
    ''' Starts or stops logging. With a trigger or start time set, it toggles between "Waiting..."
    ''' and "Start". Otherwise it clears the buffers on a fresh start and hands over to RecordStart.
    ''' </summary>
    Public Sub RecordData()
        Dim i As Integer
        Dim pin_selected As Boolean
        Dim temp_int As Integer
        log_repeat = False

        If btRecordData.Text = "Start" Then
            pin_selected = False
            ' inputcheck holds 13 pin checkboxes, numbered 0 to 12, and at least one must be
            ' ticked to start.
            For i = 0 To 12
                If inputcheck(i).Checked Then
                    pin_selected = True
                    Exit For
                End If
            Next

            If Not pin_selected Then
                MessageBox.Show("No pin is selected to log data.", "Notification")
                Exit Sub
            End If

        End If

        On Error GoTo ErrorHandle

        If cmdLogEndMode.Text = "Data Size" Then
            ' A Data Size that is not an integer goes to ErrorHandle, which resets it to 10000.
            If Int32.TryParse(txtLogDataSize.Text, temp_int) = False Then
                GoTo ErrorHandle
            End If
        End If

        max_len = 0
        ErrCount1 = 0
        Log_start = 1

        ' Starting is deferred here. The button shows "Waiting..." and the settings are locked
        ' until the trigger or start time begins logging elsewhere.
        If logMode_trigger = 1 Or logMode_startTime = True Then 'if logMode_trigger or logMode_startTime

            If btRecordData.Text = "Start" Then
                btRecordData.Text = "Waiting..."
                lbLogStatus.Text = "Stop"

                cmdLogForm.Enabled = False
                cmdLogStartMode.Enabled = False
                cmdLogEndMode.Enabled = False
                txtFileName.Enabled = False
                gbTrigger.Enabled = False
                gbDisplay.Enabled = False
                txtLogDataSize.Enabled = False
                logStartTime.Enabled = False
                logEndTime.Enabled = False
                For i = 0 To 12
                    inputcheck(i).Enabled = False
                Next
            Else
                ' Pressing again while waiting cancels. SaveMode and EnableSaveFile are cleared,
                ' and logFile_set 0 makes the next file begin with its first row.
                btRecordData.Text = "Start"
                lbLogStatus.Text = "Stop"

                cmdLogForm.Enabled = True
                cmdLogStartMode.Enabled = True
                cmdLogEndMode.Enabled = True
                txtFileName.Enabled = True
                gbTrigger.Enabled = True
                gbDisplay.Enabled = True
                txtLogDataSize.Enabled = True
                logStartTime.Enabled = True
                logEndTime.Enabled = True
                For i = 0 To 12
                    inputcheck(i).Enabled = True
                Next

                SaveMode = 0
                EnableSaveFile = False  'stop logging
                logFile_set = 0 'first row of file
            End If
            Exit Sub
        Else
            ' Clearing the buffers and data_cnt makes the log start at the beginning of a fresh
            ' sweep.
            If btRecordData.Text = "Start" Then
                ClearAllSignalBuffer()
                data_cnt = 0
            End If
            RecordStart()
        End If



        Exit Sub

ErrorHandle:
        txtLogDataSize.Text = "10000"
        MsgBox("Invalid Value!", MsgBoxStyle.Critical, "Error Message:")
    End Sub

    ''' <summary>
    ''' Feeds the typed text to DataUpdate as if it had been received from the board.
    ''' </summary>
    Private Sub cmdDebugTx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDebugTx.Click
        DataUpdate(txtTxCommand.Text)
    End Sub

    Private Sub cmdDbgPlotGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDbgPlotGraph.Click
        PlotGraph()
    End Sub

    Private Sub cmdDbgUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDbgUnlock.Click
        gbDisplay.Enabled = True
        gbPort.Enabled = True
    End Sub

    ' Triggering button
    Private Sub btTriggerInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTriggerInc.Click, btTriggerDec.Click
        ChangeTriggerValue(sender)
    End Sub

    ''' <summary>
    ''' Same press-and-hold scheme as the scale buttons, but the Timer3 interval is set to 300 ms
    ''' here at press time. MouseUp does not rescale.
    ''' </summary>
    Private Sub btTrigger_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btTriggerInc.MouseDown, btTriggerDec.MouseDown
        If TriggerButtonIsClicking = False Then
            TriggerButtonIsClicking = True
            ContinuosClickingCount = 0
            OffsetCoefficient = 1
            PreviousIsRunning = False
            btObject = DirectCast(sender, Button)
            Timer3.Interval = 300
            Timer3.Enabled = True
        End If
    End Sub

    Private Sub btTrigger_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btTriggerInc.MouseUp, btTriggerDec.MouseUp
        Timer3.Enabled = False
        TriggerButtonIsClicking = False
        PreviousIsRunning = False
    End Sub

    Private Sub picbox_logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picbox_logo.Click
        ' Opens the vendor's web page with the system's default handler.
        Process.Start("http://www.vendor-site.example")
    End Sub

    ''' <summary>
    ''' GetBytes returns only the encoded text. The byte-order mark this encoder is set up for comes
    ''' from GetPreamble and is not written here.
    ''' </summary>
    Private Shared Sub AddText(ByVal fs As FileStream, ByVal value As String)
        Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(value)
        fs.Write(info, 0, info.Length)
    End Sub

    ''' <summary>
    ''' Matches the logging controls to SaveMode: 1 locks the settings, and any other value unlocks
    ''' them.
    ''' </summary>
    Public Sub UpdateLogStatus()
        If SaveMode = 1 Then
            btRecordData.Text = "Stop"
            lbLogStatus.Text = "Logging..."

            txtFileName.Enabled = False
            cmdLogForm.Enabled = False
            cmdLogStartMode.Enabled = False
            cmdLogEndMode.Enabled = False
            txtLogDataSize.Enabled = False
            gbTrigger.Enabled = False
            logStartTime.Enabled = False
            logEndTime.Enabled = False

            For i = 0 To 12
                inputcheck(i).Enabled = False
            Next

            ' In graphic logging the Y scale, Pause and Reset are also locked, because they change
            ' what the saved graphs show.
            If cmdLogForm.Text <> "Text" Then
                gbScale.Enabled = False
                cmdPause.Enabled = False
                cmdReset.Enabled = False
            End If
        Else
            btRecordData.Text = "Start"
            lbLogStatus.Text = "Stop"

            txtFileName.Enabled = True
            cmdLogForm.Enabled = True
            cmdLogStartMode.Enabled = True
            cmdLogEndMode.Enabled = True
            gbTrigger.Enabled = True
            logStartTime.Enabled = True
            logEndTime.Enabled = True

            ' The size box is unlocked only when logging ends by data size.
            If cmdLogEndMode.Text = "Data Size" Then txtLogDataSize.Enabled = True         'Log Data Size 
            For i = 0 To 12
                inputcheck(i).Enabled = True
            Next

            If cmdLogForm.Text <> "Text" Then
                gbScale.Enabled = True
                cmdReset.Enabled = True
                ' Pause is offered again only while sampling runs, which the Run button shows with
                ' the caption "Stop".
                If cmdRun.Text = "Stop" Then
                    cmdPause.Enabled = True
                End If
            End If
        End If
    End Sub

End Class
