' Startup and shutdown for a form that reads fixed-size frames from a serial port and plots them
' on a PictureBox graph. Load sets the window, the port settings, priorities and culture. It then
' runs the other handlers and fills the per-channel sample arrays, sized against graphWidthMax,
' before GraphMode, ClearGraph and gbMenu draw the first state. FormClosing stops both timers,
' sends three command strings while the port is open, and waits for logFile_set to drop to 0
' before killing the process. Timer1 polls the port and calls AddComPort while disconnected.
Option Explicit On
Imports System.Threading
Imports System.Globalization
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        debugMode = False

        ' debugMode is forced False just above, so only this branch runs; the Else branch would
        ' show the raw Rx/Tx and debug group boxes.
        If debugMode = False Then
            Me.Size = New System.Drawing.Size(1062, 540)
            ' "/" gives a Double that is rounded into Left; for a 1920-wide area, (1920 - 1062) /
            ' 2 = 429.
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        Else
            gbDataRx.Visible = True
            gbDataTx.Visible = True
            gbDebug.Visible = True
        End If

        With Me.SerialPort1
            .BaudRate = 9600 'number of bits per second 9600
            .Parity = System.IO.Ports.Parity.None
            .DataBits = 8
            .StopBits = System.IO.Ports.StopBits.One
            .Handshake = System.IO.Ports.Handshake.None
            .ParityReplace = 59
            .RtsEnable = False
            ' DataReceived is raised only once at least 26 bytes are waiting, so a single event
            ' can carry a whole frame.
            .ReceivedBytesThreshold = 26 '26 bytes
            .ReadBufferSize = 12480
            .WriteBufferSize = 4096
            .ReadTimeout = 5000 'msec
            .WriteTimeout = 5000
        End With

        Dim curProcess As Process = Process.GetCurrentProcess()
        curProcess.PriorityClass = ProcessPriorityClass.AboveNormal

        Dim thrd As Thread
        thrd = Thread.CurrentThread
        thrd.Priority = ThreadPriority.Highest

        ' Fixing en-US keeps "." as the decimal separator for the implicit text-to-number
        ' conversions below, such as txtActualVdd.Text and txtWidthScale.Text.
        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")
        Thread.CurrentThread.CurrentUICulture = CultureInfo.CreateSpecificCulture("en-US")

        Call SetControlArray()
        ' These handlers are called with Nothing for sender and e, so they must not rely on either
        ' argument.
        Call cmdPinType_Click(Nothing, Nothing)
        Call cmdPinStatus_Click(Nothing, Nothing)
        Call cba_CheckedChanged(Nothing, Nothing)
        Call PortName_initialize()

        '======================================================
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        '======================================================

        Call LabelTime()
        plotGraph_set = 0
        PictureBoxHeightMax = PictureBox1.Height
        PictureBoxWidthMax = PictureBox1.Width
        ' These hold pixels per unit of a 253-unit-high, 500-unit-wide scale; a 506-pixel-high box
        ' gives 2.
        PictureBoxHeight = PictureBox1.Height / 253
        PictureBoxWidth = PictureBox1.Width / 500
        '------------------------------------------------------
        graphWidthMax = 500 / txtWidthScale.Text
        graphWidth = PictureBox1.Width / graphWidthMax
        ' The plotted band uses 250 of the 253 vertical units.
        PictureBox_height = 250 * PictureBox1.Height / 253
        '------------------------------------------------------

        '---------------------------------------------------------
        cboPeriod.Items.Add("1")
        cboPeriod.Items.Add("2")
        cboPeriod.Items.Add("5")
        cboPeriod.Items.Add("10")
        cboPeriod.Items.Add("20")
        cboPeriod.Items.Add("50")
        cboPeriod.Items.Add("100")
        cboPeriod.Items.Add("200")
        cboPeriod.Items.Add("500")

        cboSeconds.Items.Add("mSec")
        cboSeconds.Items.Add("Sec")
        cboSeconds.Items.Add("Min")
        '---------------------------------------------------------
        ActualVdd = txtActualVdd.Text
        '---------------------------------------------------------
        WidthScale = 1

        DoubleMaxValue = 5
        DoubleMinValue = 0
        ' With the defaults, the displayed span is 5 - 0 = 5.
        MinMaxOffsetValue = DoubleMaxValue - DoubleMinValue
        '---------------------------------------------------------
        VSBGraph.Enabled = False
        VSBGraph.Value = 1000
        VSBGraph.LargeChange = 1000
        '---------------------------------------------------------
        LabelVoltage(0) = LabelVolt0
        LabelVoltage(1) = LabelVolt1
        LabelVoltage(2) = LabelVolt2
        LabelVoltage(3) = LabelVolt3
        LabelVoltage(4) = LabelVolt4
        LabelVoltage(5) = LabelVolt5
        '---------------------------------------------------------
        ButtonIsClicking = False
        '---------------------------------------------------------
        cboTrigger.Items.Add(">")
        cboTrigger.Items.Add("<")
        cboTrigger.Items.Add("↑")
        cboTrigger.Items.Add("↓")

        Dim i As Integer
        Dim k As Integer

        sgDig(0) = ""
        sgDig(1) = ""
        sgDig(2) = ""
        For i = 0 To 9
            txStrBuf(i) = ""
        Next i

        For i = 0 To 5
            ' Each of the six channel rows gets indices 0 to 600, which matches the six
            ' LabelVoltage entries.
            ReDim sg(i)(600)
            ReDim sgTemp(i)(600)
            ReDim sgTrigger(i)(600)
            ReDim sgGraph(i)(600)
            ReDim sgVolt(i)(600)
        Next i

        For i = 0 To 5
            ' Only points 0 to graphWidthMax are set to -9999, and the rest keep 0. graphWidthMax
            ' above 600, from a scale below about 0.84, would index past the arrays.
            For k = 0 To graphWidthMax
                sg(i)(k) = -9999
                sgTemp(i)(k) = -9999
                sgVolt(i)(k) = -9999
            Next k
        Next i

        Dim newGraphics As Graphics
        ' The DPI is read from a temporary Graphics object, which is disposed at once.
        newGraphics = rtbData.CreateGraphics
        dpiX = CInt(newGraphics.DpiX)
        newGraphics.Dispose()

        ' Only 96 and 120 DPI get explicit coordinates; at any other DPI the lines keep their
        ' designer positions.
        If dpiX = 96 Then
            LinePort.X1 = 7
            LinePort.X2 = 243
            LinePort.Y1 = 26
            LinePort.Y2 = 26

            LineSetting.X1 = 9
            LineSetting.X2 = 208
            LineSetting.Y1 = 57
            LineSetting.Y2 = 57

            LineLogging.X1 = 8
            LineLogging.X2 = 279
            LineLogging.Y1 = 88
            LineLogging.Y2 = 88

            LineSignal.X1 = 6
            LineSignal.X2 = 176
            LineSignal.Y1 = 29
            LineSignal.Y2 = 29

        ElseIf dpiX = 120 Then
            LinePort.X1 = 4
            LinePort.X2 = 307
            LinePort.Y1 = 32
            LinePort.Y2 = 32

            LineSetting.X1 = 9
            LineSetting.X2 = 266
            LineSetting.Y1 = 70
            LineSetting.Y2 = 70

            LineLogging.X1 = 5
            LineLogging.X2 = 353
            LineLogging.Y1 = 112
            LineLogging.Y2 = 112

            LineSignal.X1 = 6
            LineSignal.X2 = 222
            LineSignal.Y1 = 32
            LineSignal.Y2 = 32
        End If

        ' This matches the first cboSeconds item.
        cboSecondsStr = "mSec"
        period_1mSec = True
        EnableSaveFile = False
        graph_mode = 1
        Call GraphMode()
        Call ClearGraph()
        Call gbMenu()

        '-----------------------------------
        logStartTime.ShowUpDown = True
        logStartTime.Format = DateTimePickerFormat.Custom
        logStartTime.CustomFormat = "hh:mm tt"
        logStartTime.Value = Now
        '-----------------------------------
        logEndTime.ShowUpDown = True
        logEndTime.Format = DateTimePickerFormat.Custom
        logEndTime.CustomFormat = "hh:mm tt"
        logEndTime.Value = Now

        check_update.Main()
    End Sub

    Private Sub main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The timers stop first, so no tick touches the port or the graph during shutdown.
        Timer1.Enabled = False
        Timer2.Enabled = False
        ' The queued text is left unparsed, so the unfinished frame kept from it goes too.
        rxBuf_temp = ""

        Try
            'remaining data in the buffer
            If SerialPort1.IsOpen Then
                ' A running run is stopped first, as Disconnect does, so no frames are parsed while closing.
                If cmdRun.Text = "Stop" Then RunSignal()
                ' These commands go out only while the port is still open.
                Call SerialComm("(PCMd)")
                Call SerialComm("(ACMd)")
                Call SerialComm("(TT0d)")

                ' The 100 ms pause lets replies arrive so they are discarded rather than left in
                ' the buffer.
                System.Threading.Thread.Sleep(100)
                SerialPort1.DiscardInBuffer()
                SerialPort1.Close()
            End If
            ' This polls in 10 ms steps on the UI thread, so it ends only if other code clears
            ' logFile_set.
            While logFile_set <> 0
                System.Threading.Thread.Sleep(10)
            End While
        Catch ex As Exception

        End Try

        ' Kill ends the process at once, including other threads; it runs even when the Try block
        ' throws, since the Catch is empty.
        Dim curProcess As Process = Process.GetCurrentProcess()
        curProcess.Kill()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'check Comport connection

        If SerialPort1.IsOpen Then
            On Error GoTo L0
        ElseIf cmdConnect.Text = "Connect" Then
            ' While disconnected, each tick calls AddComPort to refresh the list of ports.
            Call AddComPort()
        End If

        Exit Sub
L0:     SerialPort1.Close()
    End Sub

End Class
