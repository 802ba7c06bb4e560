''' <summary>
''' Runs the six-channel scope display and the start and stop of an acquisition run. It draws a
''' grid, an optional trigger marker and each enabled channel's samples onto PictureBox1, labels the
''' time axis, and queues pin and timing commands when a run starts. The sample buffers use -9999 as
''' an empty marker: ClearAllSignalBuffer writes it, and PlotGraph skips any segment that touches
''' it. RunSignal sets Run_Start, and the next PlotGraph consumes it to clear the buffers. ZoomInc
''' and ZoomDec recompute graphWidthMax and graphWidth, and LabelTime stores cboSecondsStr, which
''' SignalSetting and RunSignal then read to choose device commands or timer4. The control fields
''' are taken from Form1 when the module's fields are initialized, so they refer to that form's
''' controls.
''' </summary>
Module Module_Graph

    ' ***********************************
    ' *** Variable Declaration Region ***
    ' ***********************************
    Public graph_mode As Integer
    Public period_1mSec, period_5mSec As Boolean
    Public PictureBoxHeightMax, PictureBoxWidthMax As Integer
    ''' <summary>
    ''' Per-unit scale factors: the grid is laid out in units (rows 1 to 251, columns 50 to 450) and
    ''' multiplied by these to get pixels.
    ''' </summary>
    Public PictureBoxHeight, PictureBoxWidth As Double
    ''' <summary>
    ''' graphWidth is pixels per sample step and graphWidthMax is the number of sample steps across
    ''' the box; both are always set together from WidthScale.
    ''' </summary>
    Public graphWidth As Double
    Public graphWidthMax As Integer
    Public period_graph As Integer
    Public graph_run As Integer
    Public PictureBox_height As Integer
    ''' <summary>
    ''' Reset to 0 each time a run starts.
    ''' </summary>
    Public trigger_ready As Integer
    Public plotGraph_set As Integer
    ''' <summary>
    ''' Set back to 0 after every PlotGraph and by ClearAllSignalBuffer.
    ''' </summary>
    Public plotGraph_Timer As Integer
    ''' <summary>
    ''' Filled by LabelTime; SignalSetting and RunSignal branch on this stored copy, not on the live
    ''' combo box.
    ''' </summary>
    Public cboSecondsStr As String
    Public cboPeriodStr As String
    Public ActualVdd As Double
    ''' <summary>
    ''' Set by RunSignal on start and consumed by the next PlotGraph, which clears all buffers once
    ''' so a new run never shows old samples.
    ''' </summary>
    Public Run_Start As Boolean = False
    Public WithEvents LabelVolt0 As System.Windows.Forms.Label = Form1.LabelVolt0
    Public WithEvents LabelVolt1 As System.Windows.Forms.Label = Form1.LabelVolt1
    Public WithEvents LabelVolt2 As System.Windows.Forms.Label = Form1.LabelVolt2
    Public WithEvents LabelVolt3 As System.Windows.Forms.Label = Form1.LabelVolt3
    Public WithEvents LabelVolt4 As System.Windows.Forms.Label = Form1.LabelVolt4
    Public WithEvents LabelVolt5 As System.Windows.Forms.Label = Form1.LabelVolt5
    Public WithEvents lblSec0 As System.Windows.Forms.Label = Form1.lblSec0
    Public WithEvents lblSec1 As System.Windows.Forms.Label = Form1.lblSec1
    Public WithEvents lblSec2 As System.Windows.Forms.Label = Form1.lblSec2
    Public WithEvents lblSec3 As System.Windows.Forms.Label = Form1.lblSec3
    Public WithEvents lblSec4 As System.Windows.Forms.Label = Form1.lblSec4
    Public WithEvents lblSec5 As System.Windows.Forms.Label = Form1.lblSec5
    Public WithEvents lblSec6 As System.Windows.Forms.Label = Form1.lblSec6
    Public WithEvents lblSec7 As System.Windows.Forms.Label = Form1.lblSec7
    Public WithEvents lblSec8 As System.Windows.Forms.Label = Form1.lblSec8
    Public WithEvents lblSec9 As System.Windows.Forms.Label = Form1.lblSec9
    Public WithEvents lblSec10 As System.Windows.Forms.Label = Form1.lblSec10
    Public WithEvents lblTime As System.Windows.Forms.Label = Form1.lblTime
    Public WithEvents cboPeriod As System.Windows.Forms.ComboBox = Form1.cboPeriod
    Public WithEvents txtWidthScale As System.Windows.Forms.TextBox = Form1.txtWidthScale
    Public WithEvents txtTriggerVolt As System.Windows.Forms.TextBox = Form1.txtTriggerVolt
    Public WithEvents cboSeconds As System.Windows.Forms.ComboBox = Form1.cboSeconds
    Public WithEvents cmdGraphMode As System.Windows.Forms.Button = Form1.cmdGraphMode
    Public WithEvents btZoomDec As System.Windows.Forms.Button = Form1.btZoomDec
    Public WithEvents btZoomInc As System.Windows.Forms.Button = Form1.btZoomInc
    Public WithEvents cmdRun As System.Windows.Forms.Button = Form1.cmdRun
    Public WithEvents cmdPause As System.Windows.Forms.Button = Form1.cmdPause
    Public WithEvents cmdReset As System.Windows.Forms.Button = Form1.cmdReset
    Public WithEvents cmdRedLED As System.Windows.Forms.Button = Form1.cmdRedLED
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox = Form1.PictureBox1
    Public WithEvents gbTrigger As System.Windows.Forms.GroupBox = Form1.gbTrigger
    Public WithEvents cbOnTrigger As System.Windows.Forms.CheckBox = Form1.cbOnTrigger
    Public WithEvents timer4 As System.Windows.Forms.Timer = Form1.Timer4

    ''' <summary>
    ''' Writes the eleven time-axis labels from the period, its unit and WidthScale. Each label is a
    ''' multiple of one grid step; with the trigger on, every label shifts down by one step so the
    ''' trigger column reads zero.
    ''' </summary>
    Public Sub LabelTime()

        On Error GoTo errHandler
        lblSec0.Text = "0"

        Dim xTime, xSec As String

        ' Stored before any numeric conversion, so the saved unit and period stay current even
        ' when the conversion below fails.
        cboSecondsStr = cboSeconds.Text
        cboPeriodStr = cboPeriod.Text

        If cboSeconds.Text = "mSec" Then
            ' Step = period/WidthScale/20, i.e. 50/WidthScale samples per column in seconds;
            ' period 10 at scale 1 gives 0.5, so the labels run 0, 0.5 up to 5.
            xTime = cboPeriod.Text / WidthScale / 20# 'msec
            If cbOnTrigger.Checked = True Then
                xSec = xTime
            Else
                xSec = 0
            End If
            lblTime.Text = "Time [Sec]"
            ' With the trigger on and a step of 0.5, the labels become -0.5, 0, 0.5 up to 4.5.
            lblSec0.Text = -xSec
            lblSec1.Text = xTime * 1 - xSec
            lblSec2.Text = xTime * 2 - xSec
            lblSec3.Text = xTime * 3 - xSec
            lblSec4.Text = xTime * 4 - xSec
            lblSec5.Text = xTime * 5 - xSec
            lblSec6.Text = xTime * 6 - xSec
            lblSec7.Text = xTime * 7 - xSec
            lblSec8.Text = xTime * 8 - xSec
            lblSec9.Text = xTime * 9 - xSec
            lblSec10.Text = xTime * 10 - xSec

        ElseIf cboSeconds.Text = "Sec" Then
            Dim str As String
            Dim xMin As Double
            ' Minutes per column = seconds per sample × 50/WidthScale/60; period 1 at scale 1
            ' gives 0.8333, shown as "0.83".
            xMin = cboPeriod.Text * 5 / WidthScale / 6 'min
            str = xMin.ToString("0.00")

            If cbOnTrigger.Checked = True Then
                ' The shift uses the rounded string, so every label is a multiple of the
                ' two-decimal value, e.g. 10 × 0.83 = 8.3, not 8.33.
                xSec = str
            Else
                xSec = 0
            End If
            lblTime.Text = "Time [Min]"

            lblSec0.Text = -xSec
            lblSec1.Text = str * 1 - xSec
            lblSec2.Text = str * 2 - xSec
            lblSec3.Text = str * 3 - xSec
            lblSec4.Text = str * 4 - xSec
            lblSec5.Text = str * 5 - xSec
            lblSec6.Text = str * 6 - xSec
            lblSec7.Text = str * 7 - xSec
            lblSec8.Text = str * 8 - xSec
            lblSec9.Text = str * 9 - xSec
            lblSec10.Text = str * 10 - xSec

        ElseIf cboSeconds.Text = "Min" Then
            Dim str As String
            Dim xHour As Double
            ' Same formula one unit up: a period in minutes gives hours per column.
            xHour = cboPeriod.Text * 5 / WidthScale / 6  'hour
            str = xHour.ToString("0.00")

            If cbOnTrigger.Checked = True Then
                xSec = str
            Else
                xSec = 0
            End If
            lblTime.Text = "Time [Hour]"
            lblSec0.Text = -xSec
            lblSec1.Text = str * 1 - xSec
            lblSec2.Text = str * 2 - xSec
            lblSec3.Text = str * 3 - xSec
            lblSec4.Text = str * 4 - xSec
            lblSec5.Text = str * 5 - xSec
            lblSec6.Text = str * 6 - xSec
            lblSec7.Text = str * 7 - xSec
            lblSec8.Text = str * 8 - xSec
            lblSec9.Text = str * 9 - xSec
            lblSec10.Text = str * 10 - xSec
        End If

        Exit Sub
errHandler:
        ' Non-numeric period text lands here after lblSec0 is already "0", so the other labels can
        ' keep their old values. A unit with no branch, such as "uSec", also leaves them
        ' unchanged.
        MsgBox("Invalid Value!", MsgBoxStyle.Critical, "Error Message:")

    End Sub

    ''' <summary>
    ''' Draws one frame into an off-screen bitmap, then copies it onto PictureBox1 in one call, so
    ''' the box never shows a half-drawn grid.
    ''' </summary>
    Public Sub PlotGraph()

        Dim g As Graphics
        ' This Graphics draws straight onto the control's surface; the frame is not kept as
        ' PictureBox1.Image.
        g = PictureBox1.CreateGraphics()

        Dim image As Bitmap
        image = New Bitmap(PictureBoxWidthMax, PictureBoxHeightMax)

        Dim dr As Graphics
        dr = Graphics.FromImage(image)

        Dim i As Integer

        ' The first plot after Run wipes the buffers and the box, then draws only empty markers.
        If Run_Start = True Then
            Run_Start = False
            ClearAllSignalBuffer()
            data_cnt = 0
        End If

        ' The copy uses graphWidthMax as it stands before the recomputation below; the drawing
        ' loop reads only sgGraph.
        For i = 0 To graphWidthMax
            sgGraph(0)(i) = sg(0)(i)
            sgGraph(1)(i) = sg(1)(i)
            sgGraph(2)(i) = sg(2)(i)
            sgGraph(3)(i) = sg(3)(i)
            sgGraph(4)(i) = sg(4)(i)
            sgGraph(5)(i) = sg(5)(i)
        Next

        ' Scale 1, 2, 5 or 10 gives 500, 250, 100 or 50 sample steps across the box.
        graphWidthMax = CInt(500 / WidthScale)
        graphWidth = PictureBoxWidthMax / graphWidthMax

        ' *** Draw Grid lines ***
        dr.FillRectangle(Brushes.Black, 0, 0, PictureBoxWidthMax, PictureBoxHeightMax)
        Dim GridPen As Pen
        GridPen = New Pen(Color.White, 1)
        GridPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

        ' Six horizontal lines at rows 1, 51, 101, 151, 201 and 251.
        For i = 1 To 251 Step 50
            dr.DrawLine(GridPen, 0, CInt(i * PictureBoxHeight), PictureBoxWidthMax, CInt(i * PictureBoxHeight)) ' Horizontal Line
        Next i

        ' Nine vertical lines split the width into ten columns, matching the eleven time labels.
        For i = 50 To 450 Step 50
            dr.DrawLine(GridPen, CInt(i * PictureBoxWidth), 0, CInt(i * PictureBoxWidth), PictureBoxHeightMax)        ' Vertical line
        Next i

        '''''''''''''''''''''''''''''''''''''
        '''''''' Draw signal line ''''''''''
        '''''''''''''''''''''''''''''''''''''

        ' ********************************************************************
        ' ******** Plot trigger line if the trigger is turned ON *************
        ' ********************************************************************

        dr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        GridPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

        Dim x4_Avolt, x4_Bvolt As Integer                     ' x-axis of volt (Pixel)
        Dim y4_Avolt As Integer                     ' y-axis of volt (Pixel)
        Dim volt_value, scaleHeight As Double                   ' real volt

        Dim triggerColor As Color = Color.SkyBlue

        ' The trigger line is left out while the trigger box holds no number.
        If cbOnTrigger.Checked = True And IsNumeric(txtTriggerVolt.Text) Then

            volt_value = CDbl(txtTriggerVolt.Text)
            ' Fraction of the volt range, e.g. a range of 0 to 5 with a 2.5 trigger gives 0.5 and
            ' a y near mid-height.
            scaleHeight = (volt_value - DoubleMinValue) / (DoubleMaxValue - DoubleMinValue)
            ' The 1 - fraction flips the axis so higher voltages sit nearer the top; the +1
            ' matches the first grid row at 1.
            y4_Avolt = CInt((1 - scaleHeight) * PictureBox_height) + 1

            GridPen.Width = 2
            GridPen.Color = triggerColor
            ' Marks the trigger as a cross: a 40-pixel vertical bar at column 50 and a horizontal
            ' bar from column 30 to 70.
            dr.DrawLine(GridPen, CInt(50 * PictureBoxWidth), y4_Avolt - 20, CInt(50 * PictureBoxWidth), y4_Avolt + 20)
            dr.DrawLine(GridPen, CInt(30 * PictureBoxWidth), y4_Avolt, CInt(70 * PictureBoxWidth), y4_Avolt)

        End If

        ' ********************************************************************
        ' *********** Plot graph of signal ON pin ****************************
        ' ********************************************************************

        GridPen.Width = 2

        For k = 0 To 5

            ' Only channels whose pin button reads "On" are drawn, each in its fixed colour.
            If cmdPinType(k).Text = "On" Then

                If k = 0 Then
                    GridPen.Color = Color.Red
                ElseIf k = 1 Then
                    GridPen.Color = Color.Orange
                ElseIf k = 2 Then
                    GridPen.Color = Color.Yellow
                ElseIf k = 3 Then
                    GridPen.Color = Color.Lime
                ElseIf k = 4 Then
                    GridPen.Color = Color.Blue
                ElseIf k = 5 Then
                    GridPen.Color = Color.Magenta
                End If

                For i = 0 To graphWidthMax - 1

                    ' The buffer values are used directly as y pixel positions despite the
                    ' variable names; no volt scaling happens here.
                    x4_Avolt = sgGraph(k)(i)
                    x4_Bvolt = sgGraph(k)(i + 1)

                    ' A segment is drawn only when both ends hold samples, so unfilled positions
                    ' leave a gap instead of a line to -9999.
                    If (x4_Avolt <> -9999) And (x4_Bvolt <> -9999) Then
                        ' Sample i sits at x = i × graphWidth, e.g. with a 500-pixel box at scale
                        ' 2, graphWidth is 2 and sample 10 sits at x 20.
                        dr.DrawLine(GridPen, CInt(i * graphWidth), x4_Avolt, CInt((i + 1) * graphWidth), x4_Bvolt)
                    End If

                Next    ' Next for (i)

            End If

        Next  ' Next for (k)

        plotGraph_Timer = 0

        g.DrawImage(image, New Point(0, 0))

        dr.Dispose()
        GridPen.Dispose()
        ' The bitmap can be disposed here because DrawImage has already copied it onto the
        ' control.
        image.Dispose() 'Release the buffer
        g.Dispose() 'Release the buffer

    End Sub

    ''' <summary>
    ''' Builds an empty frame with the grid and, if enabled, the trigger cross, and makes it
    ''' PictureBox1.Image, so the blank grid persists when the control repaints.
    ''' </summary>
    Public Sub ClearGraph()

        Dim g As Graphics
        Dim image As Bitmap

        image = New Bitmap(PictureBoxWidthMax, PictureBoxHeightMax)
        g = Graphics.FromImage(image)
        g.FillRectangle(Brushes.Black, 0, 0, PictureBoxWidthMax, PictureBoxHeightMax)

        ' *** Draw Grid lines ***
        Dim GridPen As Pen
        GridPen = New Pen(Color.White, 1)
        GridPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

        For i = 1 To 251 Step 50
            g.DrawLine(GridPen, 0, CInt(i * PictureBoxHeight), PictureBoxWidthMax, CInt(i * PictureBoxHeight)) ' Horizontal Line
        Next i

        For i = 50 To 450 Step 50
            g.DrawLine(GridPen, CInt(i * PictureBoxWidth), 0, CInt(i * PictureBoxWidth), PictureBoxHeightMax)        ' Vertical line
        Next i

        '''''''''''''''''''''''''''''''''''

        '''''''' Draw trigger line ''''''''''

        '''''''''''''''''''''''''''''''''''''

        ' ********************************************************************
        ' ******** Plot trigger line if the trigger is turned ON *************
        ' ********************************************************************
        If cbOnTrigger.Checked = True And IsNumeric(txtTriggerVolt.Text) Then

            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            GridPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

            Dim volt_value, scaleHeight As Double
            Dim y4_Avolt As Integer

            Dim triggerColor As Color = Color.SkyBlue

            volt_value = CDbl(txtTriggerVolt.Text)
            scaleHeight = (volt_value - DoubleMinValue) / (DoubleMaxValue - DoubleMinValue)
            y4_Avolt = CInt((1 - scaleHeight) * PictureBox_height) + 1

            GridPen.Width = 2
            GridPen.Color = triggerColor
            g.DrawLine(GridPen, CInt(50 * PictureBoxWidth), y4_Avolt - 20, CInt(50 * PictureBoxWidth), y4_Avolt + 20)
            g.DrawLine(GridPen, CInt(30 * PictureBoxWidth), y4_Avolt, CInt(70 * PictureBoxWidth), y4_Avolt)

        End If
        '''''''''''''''''''''''''''''''''''''''''''''''''''''

        PictureBox1.Image = image

        ' Only the local reference is dropped; the bitmap now belongs to PictureBox1.Image and
        ' must not be disposed here.
        image = Nothing 'Release the buffer
        g.Dispose()
        GridPen.Dispose()

    End Sub

    ''' <summary>
    ''' Marks every sample slot empty with -9999, resets the counters and repaints the blank grid.
    ''' </summary>
    Public Sub ClearAllSignalBuffer()

        Dim iChannel, iPage As Integer

        plotGraph_Timer = 0

        data_cnt = 0

        For iChannel = 0 To 5
            ' Clears indices 0 to the current graphWidthMax, so callers that change the zoom set
            ' graphWidthMax first.
            For iPage = 0 To graphWidthMax
                sg(iChannel)(iPage) = -9999
                sgTemp(iChannel)(iPage) = -9999
                sgGraph(iChannel)(iPage) = -9999
                sgVolt(iChannel)(iPage) = -9999
            Next
            ' Clear buffer for trigger overwrite pre-data
            For iPage = 0 To 51
                ' The trigger pre-data buffer has a fixed 52 slots per channel, independent of the
                ' zoom.
                sgTrigger(iChannel)(iPage) = -9999
            Next
        Next

        ' Repaints the blank grid so the box no longer shows the stale frame.
        ClearGraph()

    End Sub

    ''' <summary>
    ''' Clears the display, refreshes the labels, then queues the pin-type commands and the timing
    ''' commands for the chosen unit.
    ''' </summary>
    Public Sub SignalSetting()


        Dim xPinType(5) As Char              ' Store the pin type (Analog/Digital)

        data_cnt = 0
        ClearAllSignalBuffer()

        Dim xPeriod As String = "000m"   ' 000~999, m=msec

        ' Must run before the unit branches below, because it stores the cboSecondsStr they test.
        LabelTime()

        ' **********************************
        '          Setting Signal Element
        ' **********************************
        ' TX: "PPAw:xxxxxxxx" + Check sum
        ' [0] = ":"
        ' [1] = "P" --> Analog
        ' [2] = "Digital / Analog" --> Digital = "0x41" ; Analog = "0x69"
        ' [3] = type of data = "D" or "A" --> data D = "0x44" = Digital ; data A "0x41" = Analog data
        ' [4] = "w"
        ' [5] = ":"
        ' [6] --- [11] = Pin Data "Yes, Digital / Analog" --> "I" = Input = "0x49" ; "O" = "Output" = "0x4F"   
        '                                                   ; "C" = Push-Pull CMOS = "0x43" ; "L" = Low = "0x4C"    

        ' **********************************
        '   Setting the Settings of Signal
        ' **********************************

        ' *** Setting the pin type of signal ***
        For iChannel = 0 To 5

            ' "On" and "Off" both map to analog 'a'; any unrecognised text becomes 'x'.
            Dim text As String = cmdPinType(iChannel).Text

            If text = "On" Then
                xPinType(iChannel) = "a"

            ElseIf text = "Off" Then
                xPinType(iChannel) = "a"

            ElseIf text = "Input" Then
                xPinType(iChannel) = "i"

            ElseIf text = "Output" Then
                xPinType(iChannel) = "o"

            Else
                xPinType(iChannel) = "x"

            End If
        Next

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''' Document of PPAw command Testing ''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''

        ' Declare variables 
        ' Pcmd1_Command(0) = "PPAw:" + Pin type + CHR(txCheckSum)
        ' Pcmd2_Command(0) = "PPBw:" + Pin type + CHR(txCheckSum)

        ' PPAw:aaaaxaxx
        TxCommandBuffer("PPAw:" & xPinType(0) & xPinType(1) & xPinType(2) & xPinType(3) & "x" & xPinType(4) & "xx")

        ' PPBw:xxaxxxxx
        TxCommandBuffer("PPBw:xx" & xPinType(5) & "xxxxx")

        ' The PPAw and PPBw commands are handed over in txBufStr, which is then emptied so the
        ' next commands start from an empty string.
        TransmitCommand(txBufStr)

        txBufStr = ""

        ''''''''''''''''''''''''''''''''''''''''''''''''''''

        If cboSecondsStr = "uSec" Then
            ' *** Setting the action of signal  ***
            ' * Channel number (2-digit value)
            TxCommandBuffer("ACMe:" & txtChannel.Text)

            ' * Enable scan mode (1-digit value)
            TxCommandBuffer("PCMe")

            ' * Period of time (3-digit value) & unit
            ' *     u = 1 us  (1~200)
            ' *    15 us  (15~999)
            ' *    15 ms  (15~999)
            xPeriod = Format(CInt(cboPeriod.Text), "000") & "u"
            ' The period is padded to three digits plus a unit letter, e.g. period 5 becomes
            ' "TT0t:005u". The device timer paces this mode, so timer4 is stopped.
            TxCommandBuffer("TT0t:" & xPeriod)

            ' * Reset period of time (1-digit value)
            TxCommandBuffer("TT0r")

            ' *** Stop the timer ***
            timer4.Enabled = False

        ElseIf cboSecondsStr = "mSec" Then

            ' *** Setting the action of signal  ***
            ' * Channel number (2-digit value)
            TxCommandBuffer("ACMe:" & txtChannel.Text)

            ' * Enable scan mode (1-digit value)
            TxCommandBuffer("PCMe")

            ' * Period of time (3-digit value) & unit
            ' *     u = 1 us  (1~200)
            ' *    15 us  (15~999)
            ' *    15 ms  (15~999)
            xPeriod = Format(CInt(cboPeriod.Text), "000") & "m"
            ' Same padding with the millisecond letter, e.g. 20 becomes "TT0t:020m".
            TxCommandBuffer("TT0t:" & xPeriod)

            ' * Reset period of time (1-digit value)
            TxCommandBuffer("TT0r")

            ' *** Stop the timer ***
            timer4.Enabled = False

        ElseIf cboSecondsStr = "Sec" Then

            ' *** Setting the action of signal  ***
            ' * Channel number (2-digit value)
            TxCommandBuffer("ACMe:" & txtChannel.Text)

            ' * Reset period of time (1-digit value)
            TxCommandBuffer("ACMr")

            ' *** Setting value and enable a new timer for second case
            timer4.Interval = 1000 * CDbl(cboPeriod.Text)
            ' For seconds, timer4 paces sampling instead of the device timer, e.g. period 2 gives
            ' an interval of 2000 ms.
            timer4.Enabled = True

        ElseIf cboSecondsStr = "Min" Then

            ' *** Setting the action of signal  ***
            ' * Channel number (2-digit value)
            TxCommandBuffer("ACMe:" & txtChannel.Text)

            ' * Reset period of time (1-digit value)
            TxCommandBuffer("ACMr")

            ' *** Setting value and enable a new timer for minute case
            timer4.Interval = 60000 * CDbl(cboPeriod.Text)
            ' For minutes, one unit is 60000 ms, e.g. period 1 ticks once a minute.
            timer4.Enabled = True

        End If

    End Sub


    ''' <summary>
    ''' Toggles on the Run button's caption: "Run" checks inputs, locks the settings and starts
    ''' acquisition; otherwise it stops and unlocks them.
    ''' </summary>
    Public Sub RunSignal()

        If cmdRun.Text = "Run" Then

            Dim temp1 As Boolean = False

            For i = 0 To 5
                If cbaPinAnalog(i).Checked = True Then
                    temp1 = True
                    Exit For
                End If
            Next

            ' Both checks leave before any run state or control is changed.
            If temp1 = False Then
                MessageBox.Show("No analog pin is selected.", "Notification")
                Exit Sub
            End If

            ' *** Interpolate the actual supply voltage ***
            Dim xTextBox As System.Windows.Forms.TextBox = Form1.txtActualVdd
            ' A zero result stops the start here, before ActualVdd is read with CDbl further down.
            Dim temp1Status As Object = CheckValidValue(xTextBox.Text, 5, 0)

            If temp1Status = 0 Then
                Exit Sub
            End If

            ' Tells the next PlotGraph to clear the buffers before drawing.
            Run_Start = True
            graph_run = 1

            data_cnt = 0                ' Reset data count

            ' Clear the rxBuf buffer
            rcvQ.Clear()
            rxBuf_temp = ""

            trigger_ready = 0

            cmdRun.Text = "Stop"

            cmdPause.Enabled = True

            ' *** Disable the PAUSE button if LOGGING is running
            If (btRecordData.Text <> "Start") And (Form1.cmdLogForm.Text <> "Text") Then

                ' Pause stays disabled while logging runs.
                cmdPause.Enabled = False
            End If

            ' *** Disable the Signal Setting GroupBox ***
            Form1.gbSignal.Enabled = False

            ' *** Disable all pin setting button ***
            For i = 0 To 5
                cbaPinAnalog(i).Enabled = False
            Next

            ActualVdd = CDbl(Form1.txtActualVdd.Text)

            If cboSecondsStr = "mSec" Then
                If CDbl(cboPeriod.Text) < 100 Then
                    ' Fast millisecond periods make the serial port wait for more bytes per event,
                    ' e.g. 10 ms gives 480 and 50 ms gives 96.
                    Form1.SerialPort1.ReceivedBytesThreshold = 4800 / CInt(cboPeriod.Text)
                End If

                cmdRedLED.Enabled = False
                cmdRedLED.Text = "Off"

            End If

            If btRecordData.Text = "Stop" Then
                Log_start = 1
            End If

            ' Called last, after the controls are locked and ActualVdd is captured.
            SignalSetting()

            txTimer = 100       ' 100 = 1 second

        Else

            ' The stop path undoes the start: it resets the buttons, stops timer4 and unlocks the
            ' pin settings.
            graph_run = 0
            cmdRun.Text = "Run"
            cmdPause.Enabled = False
            cmdPause.Text = "Pause"
            cmdPause.BackColor = Color.Lime

            cmdRedLED.Enabled = True

            timer4.Enabled = False         ' Stop the timer

            ' *** Enable the Signal Setting GroupBox ***
            Form1.gbSignal.Enabled = True

            ' *** Enable all pin setting button ***
            For i = 0 To 5
                cbaPinAnalog(i).Enabled = True
            Next

            ' Only the millisecond mode gets the disable command for the device timer.
            If cboSecondsStr = "mSec" Then
                ' *** Disable ADC timer ***
                TxCommandBuffer("TT0d")
            End If

            ' Restores the default receive threshold that the millisecond start may have raised.
            Form1.SerialPort1.ReceivedBytesThreshold = 24

        End If

    End Sub

    ''' <summary>
    ''' Only flips the button between "Pause" on lime and "Resume" on red; it changes no buffer or
    ''' timer here.
    ''' </summary>
    Public Sub PauseSignal()

        If cmdPause.Text = "Pause" Then
            cmdPause.Text = "Resume"
            cmdPause.BackColor = Color.Red
        Else
            cmdPause.Text = "Pause"
            cmdPause.BackColor = Color.Lime
        End If

    End Sub

    ''' <summary>
    ''' Clears the buffers, then steps graph_mode through 0, 1, 2 and back to 0, with the button
    ''' caption showing the mode.
    ''' </summary>
    Public Sub GraphMode()

        ClearAllSignalBuffer()

        data_cnt = 0

        ' Millisecond periods under 5 force mode 2 and lock the button. Non-numeric period text
        ' raises an exception here, since there is no handler.
        If (cboSeconds.Text = "mSec") And (CInt(cboPeriod.Text) < 5) Then
            graph_mode = 2           ' Graph mode 2
            cmdGraphMode.Text = ">------"
            cmdGraphMode.Enabled = False
        Else

            ' *** Adjust graph mode at each PushButton of graph mode is press ***
            If graph_mode = 0 Then
                graph_mode = 1               ' Graph mode 1
                cmdGraphMode.Text = ">>->>"
                cmdGraphMode.Enabled = True
            ElseIf graph_mode = 1 Then
                graph_mode = 2               ' Graph mode 2
                cmdGraphMode.Text = ">------"
                cmdGraphMode.Enabled = True
            ElseIf graph_mode = 2 Then
                graph_mode = 0               ' Graph mode 0
                cmdGraphMode.Text = "<<<<<"
                cmdGraphMode.Enabled = True
                ' Entering mode 0 always turns the trigger off.
                cbOnTrigger.Checked = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Steps the zoom through 1, 2, 5, 10, then relabels the time axis and clears the buffers,
    ''' since samples stored at the old spacing no longer fit.
    ''' </summary>
    Public Sub ZoomInc()

        ' Both buttons are re-enabled first, so moving away from either end frees the opposite
        ' button.
        btZoomInc.Enabled = True
        btZoomDec.Enabled = True

        Dim xZoom As String = txtWidthScale.Text

        If xZoom = "1" Then
            txtWidthScale.Text = 2

        ElseIf xZoom = "2" Then
            txtWidthScale.Text = 5

        ElseIf xZoom = "5" Then
            txtWidthScale.Text = 10
            btZoomInc.Enabled = False

        End If

        WidthScale = CInt(txtWidthScale.Text)

        ' Changing the scale of horizontal graph
        graphWidthMax = CInt(500 / WidthScale)
        ' E.g. scale 5 gives 100 steps; with a 500-pixel box, graphWidth is 5 pixels per step.
        graphWidth = PictureBoxWidthMax / graphWidthMax

        LabelTime()

        ' Runs after graphWidthMax is updated, so the whole new range is cleared.
        ClearAllSignalBuffer()

    End Sub

    ''' <summary>
    ''' Mirror of ZoomInc, stepping 10, 5, 2, 1, and disabling the decrease button on reaching 1.
    ''' </summary>
    Public Sub ZoomDec()

        btZoomInc.Enabled = True
        btZoomDec.Enabled = True

        Dim xZoom As String = txtWidthScale.Text

        If xZoom = "10" Then
            txtWidthScale.Text = 5

        ElseIf xZoom = "5" Then
            txtWidthScale.Text = 2

        ElseIf xZoom = "2" Then
            txtWidthScale.Text = 1
            btZoomDec.Enabled = False

        End If

        WidthScale = CInt(txtWidthScale.Text)

        ' Changing the scale of horizontal graph
        graphWidthMax = CInt(500 / WidthScale)
        graphWidth = PictureBoxWidthMax / graphWidthMax

        LabelTime()

        ' Runs after the new graphWidthMax is set, as in ZoomInc; zooming out widens the range
        ' that must be cleared.
        ClearAllSignalBuffer()

    End Sub

End Module
