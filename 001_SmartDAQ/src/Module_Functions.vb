' Shared state and helpers for a serial data-acquisition window: module-level fields hold the
' serial buffers, per-channel sample arrays, recording and graph settings, and WithEvents
' references to controls on Form1's default instance. Typed commands are wrapped in parentheses
' and appended to txBufStr by TxCommandBuffer. TransmitCommand then writes them either raw or,
' with checksum_ena set, as single frames queued in the ten slots of txStrBuf. Serial write
' failures go through ErrDialog1, which closes the port and calls gbMenu to put the panels back
' into their disconnected state. HidePanel toggles a compact graph-only view.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.IO.Ports


Module Module_Functions
    Public rxBuf() As Char
    Public txBuf() As Char
    Public txStrBuf(10) As String
    Public txStrBuf_old As String
    Public rxBuf_temp As String
    Public txBuf_init As String
    Public txBuf_sent As String
    Public rxBuf_ready As String
    Public txStrBuf_tmr As Integer
    Public txStrBuf_cnt As Integer
    Public rx_set As Integer
    Public tx_set As Integer
    Public c As Integer
    Public rcvQ As New Queue
    Public checksum_ena As Integer
    Public signal_strength As Integer
    Public model As String
    ''' <summary>
    ''' Each of these arrays has seven jagged rows, indices 0 to 6, whose inner arrays are not sized
    ''' here.
    ''' </summary>
    Public sg(6)() As Integer
    Public sgTemp(6)() As Integer
    Public sgTrigger(6)() As Integer
    Public sgGraph(6)() As Integer
    Public sgLatestADC(6) As Double
    Public sgVolt(6)() As Double
    Public x(510) As Integer   'TICKMARK
    Public WidthScale As Integer = 1
    Public txBufStr As String
    Public txTimer As Integer
    Public ErrCount1 As Integer  'Set nonzero to use Blue Color Tick the Last Error Data Words. Set 0 to Black Color
    Public data_cnt As Integer
    Public data_cnt_temp As Integer
    Public errDialog_set As Integer

    'Recording
    Public RecordInputSelected(20) As Boolean
    Public SaveFilename As String
    Public EnableSaveFile As Boolean
    Public SaveMode As Integer
    Public logLine_cnt As Integer
    Public logLine_TotalCnt As Integer
    Public FileHeader As String
    Public DateNow As String
    ''' <summary>
    ''' These control fields point at Form1's default-instance controls, so the Handles clause below
    ''' fires for that form's buttons.
    ''' </summary>
    Public WithEvents btRecordData As Button = Form1.btRecordData
    Public Log_start As Integer

    'Saving Graph
    Public saveGraph_set As Integer
    Public saveGraph_cnt As Integer
    Public saveGraph_mSec As Integer
    Public SaveGraphname As String
    Public saveGraph_tmp As Integer

    'Graph
    Public dpiX As Integer
    Public gbGraphX As Integer
    Public gbGraphY As Integer

    'Terminal
    Public WithEvents TextBox1 As TextBox = Form1.TextBox1
    Public WithEvents TextBox2 As TextBox = Form1.TextBox2
    Public WithEvents TextBox3 As TextBox = Form1.TextBox3
    Public WithEvents btnSend1 As Button = Form1.btnSend1
    Public WithEvents btnSend2 As Button = Form1.btnSend2
    Public WithEvents btnSend3 As Button = Form1.btnSend3
    Public WithEvents btnClear As Button = Form1.btnClear
    Public WithEvents rtbData As RichTextBox = Form1.rtbData
    Public WithEvents SerialPort1 As IO.Ports.SerialPort = Form1.SerialPort1

    '====THIS IS ON PROGRESS PROGRAM (PLEASE DO NOT CHANGE THIS MODOLE)===========================================================
    Public Class PowerManager
        ''' <summary>
        ''' The private constructor leaves only the shared methods usable.
        ''' </summary>
        Private Sub New()
        End Sub
        Public Enum EXECUTION_STATE As Integer
            ES_CONTINUOUS = &H80000000
            ES_DISPLAY_REQUIRED = 2
            ES_SYSTEM_REQUIRED = 1
        End Enum

        ''' <summary>
        ''' Asks Windows to keep both the system and the display awake until the state is changed
        ''' again, and returns the previous execution state.
        ''' </summary>
        Public Shared Function PowerSaveOff() As EXECUTION_STATE
            Return (SetThreadExecutionState(EXECUTION_STATE.ES_DISPLAY_REQUIRED Or EXECUTION_STATE.ES_SYSTEM_REQUIRED Or EXECUTION_STATE.ES_CONTINUOUS))
        End Function

        ''' <summary>
        ''' Passing ES_CONTINUOUS alone clears the display and system flags set by PowerSaveOff.
        ''' </summary>
        Public Shared Function PowerSaveOn() As EXECUTION_STATE
            Return (SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS))
        End Function

        <System.Runtime.InteropServices.DllImportAttribute("kernel32", SetLastError:=True)> Private Shared Function SetThreadExecutionState(ByVal esFlags As EXECUTION_STATE) As EXECUTION_STATE
        End Function
    End Class
    '========================================================================================================================

    Public Function CheckValidValue(ByRef InputValue As String, ByRef MaxValue As String, ByRef MinValue As String)
        On Error GoTo ErrorHandler
        ' Or does not short-circuit, so an empty or non-numeric string makes CDbl raise an error;
        ' the handler then produces the same 0 result.
        If InputValue = "" Or CDbl(InputValue) > CDbl(MaxValue) Or CDbl(InputValue) < CDbl(MinValue) Then
            Call MsgBox("Invalid Value!", MsgBoxStyle.Critical, "Error Message:")
            CheckValidValue = 0
        Else
            CheckValidValue = 1
        End If
        Exit Function

ErrorHandler:
        Call MsgBox("Invalid Value!", MsgBoxStyle.Critical, "Error Message:")
        CheckValidValue = 0
        Exit Function
    End Function

    Public Sub TxCommandBuffer(ByRef command As String)
        ' Each command becomes one "(...)" frame, so "A" then "B" accumulate as "(A)(B)".
        txBufStr = txBufStr & "(" & command & ")"
    End Sub

    Public Sub TransmitCommand(ByVal buffer As String)
        Dim i As Integer
        Dim str As String

        If Form1.SerialPort1.IsOpen = True Then
            Try
                ' With checksums off, the whole buffer is written at once, and the 10 ms pause
                ' spaces out consecutive writes.
                If checksum_ena = 0 Then
                    Form1.SerialPort1.Write(buffer)
                    System.Threading.Thread.Sleep(10)
                Else
                    Dim sArr() As String
                    ' Splitting "(A)(B)" on "(" yields "", "A)" and "B)". Empty pieces are skipped
                    ' and the "(" is put back, so only pieces ending in ")" become frames.
                    sArr = buffer.Split("(")
                    For Each str In sArr
                        If str <> "" Then
                            txBuf = ("(" & str).ToCharArray
                            If txBuf(txBuf.Length - 1) = ")" Then
                                ' Stores the frame in the first empty slot from 0 to 9. Setting i
                                ' to 10 ends the loop early; when all ten slots are full, the
                                ' frame is dropped.
                                i = 0
                                Do
                                    If txStrBuf(i) = "" Then
                                        txStrBuf(i) = New String(txBuf)
                                        i = 10
                                    End If
                                    i += 1
                                Loop Until i >= 10
                            End If

                        End If
                    Next
                    'Write to serial TX only if the buffer is empty
                    If txBuf_init = 0 Then
                        txBuf_init = 1
                        Dim txStrBuf_tmp As String

                        ' The frame is passed through Form1.CheckSumXor before writing. A copy is
                        ' kept in txStrBuf_old, and txStrBuf_tmr is zeroed alongside the sent
                        ' flag.
                        txStrBuf_tmp = Form1.CheckSumXor(txStrBuf(0))
                        SerialPort1.Write(txStrBuf_tmp)
                        txBuf_sent = 1
                        txStrBuf_old = txStrBuf_tmp
                        txStrBuf_tmr = 0

                        'MOVE EVERYTHING 1 STEP ahead in buffer
                        i = 0
                        ' Shifts slots 1 to 9 down into 0 to 8 and empties slot 9, so the next
                        ' frame to send is always in slot 0.
                        Do
                            txStrBuf(i) = txStrBuf(i + 1)
                            i += 1
                        Loop Until i > 8
                        txStrBuf(9) = ""
                    End If
                End If

            Catch
                ' Any write error is treated as a lost port.
                errDialog_set = 1
                ErrDialog1()
            End Try
        End If
    End Sub

    Public Sub ErrDialog1()
        Dim str As String

        ' The port name is read before closing so the message can still show it.
        str = Form1.SerialPort1.PortName
        ' Resetting the caption to "Connect" makes gbMenu take its disconnected branch.
        Form1.cmdConnect.Text = "Connect"
        If SerialPort1.IsOpen Then
            ' If Close itself raises an error, execution jumps straight to the message.
            On Error GoTo ShowMessage
            SerialPort1.Close()
        End If
ShowMessage:
        Call MsgBox("Port " & str & " is Disconnected", MsgBoxStyle.Critical, "Error Message:")
        gbMenu()
    End Sub

    Public Sub ErrDialog2()
        Call MsgBox("Please Update the iCP12 Firmware to iCP12_DAQv1.3", MsgBoxStyle.Exclamation, "Warning Message:")
    End Sub

    Public Sub gbMenu()
        ' A "Connect" caption means no port is open. A running signal is stopped, and RecordStart
        ' is called unless the record button reads "Start". Timer1 and port selection are
        ' re-enabled, and the measurement panels are disabled.
        If Form1.cmdConnect.Text = "Connect" Then
            If cmdRun.Text = "Stop" Then
                RunSignal()
            End If
            If btRecordData.Text = "Start" Then
            Else
                Form1.RecordStart()
            End If
            pwmControl.Close()
            Form1.Timer1.Enabled = True
            Form1.cboPort.Enabled = True
            Form1.gbPort.Enabled = False
            Form1.gbLogging.Enabled = False
            Form1.gbSignal.Enabled = False
            Form1.gbScale.Enabled = False
            Form1.gbTrigger.Enabled = False
            Form1.gbDisplay.Enabled = False
            Form1.gbGraphMenu.Enabled = False
            Form1.cmdPWMcontrol.Enabled = False
            Form1.cmdPullUp.Enabled = False

        Else
            Form1.Timer1.Enabled = False
            Form1.cboPort.Enabled = False
            Form1.gbPort.Enabled = True
            Form1.cmdPWMcontrol.Enabled = True
            Form1.cmdPullUp.Enabled = True
            ' In the connected branch, the measurement panels are enabled only once txtChannel
            ' holds text.
            If txtChannel.Text <> "" Then
                Form1.gbLogging.Enabled = True
                Form1.gbSignal.Enabled = True
                Form1.gbScale.Enabled = True
                Form1.gbTrigger.Enabled = True
                Form1.gbDisplay.Enabled = True
                Form1.gbGraphMenu.Enabled = True
            End If
        End If
    End Sub

    Public Sub HidePanel()
        If Form1.lbHidePanel.Text = "[>><<]" Then
            Form1.lbHidePanel.Text = "[<<>>]"
            Form1.gbSerialSetting.Visible = False
            Form1.gbPort.Visible = False
            Form1.gbLogging.Visible = False
            Form1.gbSignal.Visible = False
            Form1.gbScale.Visible = False
            Form1.gbTrigger.Visible = False
            Form1.gbDisplay.Visible = False
            Form1.gbGraphMenu.Visible = False
            Form1.gbStatus.Visible = False

            ' The graph's position is saved before it moves to (10, 4), because the show branch
            ' restores it from gbGraphX and gbGraphY.
            gbGraphX = Form1.gbGraph.Location.X
            gbGraphY = Form1.gbGraph.Location.Y
            Form1.gbGraph.Location = New Point(10, 4)
            Form1.Size = New Size(608, 360)
        Else
            Form1.lbHidePanel.Text = "[>><<]"
            Form1.gbSerialSetting.Visible = True
            Form1.gbPort.Visible = True
            Form1.gbLogging.Visible = True
            Form1.gbSignal.Visible = True
            Form1.gbScale.Visible = True
            Form1.gbTrigger.Visible = True
            Form1.gbDisplay.Visible = True
            Form1.gbGraphMenu.Visible = True
            Form1.gbStatus.Visible = True
            Form1.gbGraph.Location = New Point(gbGraphX, gbGraphY)
            Form1.Size = New Size(1062, 507)
        End If
    End Sub

    Public Sub SendCmd1()
        TxCommandBuffer(TextBox1.Text)
        rtbData_Send("(" & TextBox1.Text & ")")
    End Sub

    Public Sub SendCmd2()
        TxCommandBuffer(TextBox2.Text)
        rtbData_Send("(" & TextBox2.Text & ")")
    End Sub

    Public Sub SendCmd3()
        TxCommandBuffer(TextBox3.Text)
        rtbData_Send("(" & TextBox3.Text & ")")
    End Sub

    Public Sub rtbData_Send(ByRef txt As String)
        ' Text is appended only while cmdRtbStop reads "Stop". Sent commands appear in red, and
        ' the caret is moved to the end so the box scrolls with new text.
        If Form1.cmdRtbStop.Text = "Stop" Then
            rtbData.SelectionColor = Color.Red
            rtbData.SelectedText = txt
            rtbData.SelectionStart = rtbData.Text.Length
            rtbData.ScrollToCaret()
        End If
    End Sub

    Public Sub rtbData_Received(ByRef txt As String)
        If Form1.cmdRtbStop.Text = "Stop" Then
            ' Received text is blue while ErrCount1 is nonzero and black otherwise.
            If ErrCount1 <> 0 Then
                rtbData.SelectionColor = Color.Blue
            Else
                rtbData.SelectionColor = Color.Black
            End If
            rtbData.SelectedText = txt
            rtbData.SelectionStart = rtbData.Text.Length
            rtbData.ScrollToCaret()
        End If
    End Sub

    Public Sub btnClear_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        rtbData.Clear()
    End Sub

    Public Time As Integer
    ''' <summary>
    ''' StartMeasuring must run first. StopMeasuring then replaces the stored tick count with the
    ''' elapsed milliseconds, so a start at 1000 and a stop at 1250 leaves Time at 250.
    ''' </summary>
    Public Sub StartMeasuring()
        Time = GetCurrentMillisecondCount
    End Sub

    Public Sub StopMeasuring()
        Time = (GetCurrentMillisecondCount - Time)
    End Sub

    Public ReadOnly Property GetCurrentMillisecondCount()
        Get
            Return My.Computer.Clock.TickCount
        End Get
    End Property

End Module
