Imports SmartDAQ

' SmartDAQ with a board: connect, pins, the stream and its graph, trigger, wireless.
Public Class SmartDaqBoardTests
    Inherits SmartDaqBoard

    <Fact>
    Public Sub UsbConnectShowsTheModelAndDisconnectTellsTheBoard()
        ' Connect returns the texts of any message boxes, so an empty list means the connect
        ' raised none. The firmware answer "0130" gives the "v1.3" in the label. In USB mode the
        ' baud rate is 921600 and the mSec unit is offered.
        Assert.Empty(Connect())
        Assert.Equal("iCP12 v1.3 (USB Mode)", form.lblModel.Text)
        Assert.Equal(921600, form.SerialPort1.BaudRate)
        Assert.Equal({"mSec", "Sec", "Min"}, form.cboSeconds.Items.Cast(Of String)())
        ' The connect order is: (0000), the ZDMw:1 that the board leaves unanswered, then model,
        ' ID and firmware queries. After that come the three stream disables and port A written as
        ' all inputs.
        Assert.StartsWith("(0000)(ZDMw:1)(ZMDr)(ZIDr)(ZFWr)(PCMd)(ACMd)(TT0d)(PPAw:iiiixixx)", connecting)
        Disconnect()
        ' On disconnect the form disables the three streams and writes ZDMw:3. Port reads that
        ' arrive first are removed.
        Assert.EndsWith("(PCMd)(ACMd)(TT0d)(ZDMw:3)", board.Received().Replace("(PCMr)", ""))
        Assert.Equal("Connect", form.cmdConnect.Text)
    End Sub

    <Fact>
    Public Sub AnOldFirmwareIsRefused()
        firmware = "0125"
        ' With "0125" in the ZFWr answer the form refuses the board. It closes the port and sends
        ' nothing after the firmware query.
        Assert.Equal({"Please Update the iCP12 Firmware to iCP12_DAQv1.3"}, Connect())
        Assert.False(form.SerialPort1.IsOpen)
        Assert.Equal("Connect", form.cmdConnect.Text)
        Assert.EndsWith("(ZFWr)", connecting)
    End Sub

    <Fact>
    Public Sub NoBoardAndNoPortAreReportedAndTheNextConnectFindsTheBoard()
        ' With silent set the board answers nothing, so connect shows two boxes. The same form
        ' then connects once the board answers again.
        silent = True
        Assert.Equal({"Device not found!", "Please reconnect"}, Connect())
        silent = False
        Assert.Empty(Connect())
        Assert.Equal("iCP12 v1.3 (USB Mode)", form.lblModel.Text)
        Disconnect()
        form.cboPort.Text = "/dev/ttyNone"
        Assert.Equal({"Port /dev/ttyNone is unavailable"}, Answering(Sub() form.cmdConnect.PerformClick()))
    End Sub

    <Fact>
    Public Sub ABoardThatGoesAwayIsReported()
        Connect()
        ' Closing the pty master pulls the port out from under the connected form. SlaveName is a
        ' field, so it stays readable afterwards.
        board.Dispose()
        Dim messages As List(Of String) = Answering(
            Sub()
                form.cmdTypeA0.PerformClick()
                BoardPty.Pump(Function() form.cmdConnect.Text = "Connect", 3000)
            End Sub)
        ' The write from the pin click makes the form go back to Connect, with exactly one box
        ' naming the port.
        Assert.Equal({"Port " & board.SlaveName & " is Disconnected"}, messages)
    End Sub

    <Fact>
    Public Sub PinButtonsSendTheirCommandsAndPortRecordsShowThePins()
        Connect()
        form.cmdTypeA0.PerformClick()
        form.cmdStatusA0.PerformClick()
        form.cmdTypeC6.PerformClick()
        ' Sent removes the PCMr and ACMr polls, so only the three clicks' commands are left.
        Assert.Equal("(RA0o)(RA01)(RC6o)", Sent(500))
        form.cmdTypeA0.PerformClick()
        ' These come from the board's PCMr answer "A0001|B0002|C0080", read as hex bit masks.
        ' 0x0001 sets A0, 0x0002 sets B1 but not B0, and 0x0080 sets C7.
        Assert.True(BoardPty.Pump(Function() form.cmdStatusB1.Text = "High" AndAlso form.cmdStatusC7.Text = "High", 5000))
        Assert.Equal("Low", form.cmdStatusB0.Text)
        Assert.Equal("High", form.cmdStatusA0.Text)    ' A0 reads 1 as an input again
        ' C6 goes back to input because the form is shared by every SmartDAQ test.
        form.cmdTypeC6.PerformClick()
    End Sub

    <Fact>
    Public Sub AnalogBoxesSelectChannelsAndRunStreamsTheGraph()
        Connect()
        form.cmdTypeA5.PerformClick()
        form.cbaA0.Checked = True                                        ' A5, above it, is an input again
        form.cbaA1.Checked = True
        ' The channel letters are a for A0 and b for A1. ACMe carries every checked channel, so
        ' the second box sends "ab".
        Assert.Equal("(RA5o)(RA5i)(ACMe:a)(ACMe:ab)", Sent(500))
        Assert.False(form.cmdStatusA5.Enabled)
        Assert.Equal({"A0", "A1"}, form.cboTriggerChannel.Items.Cast(Of String)())
        Assert.True(form.txtA1_Graph.Visible)
        RunAt50mSec()
        ' Run writes port A with 'a' on the analog pins. It then enables both streams, sets the
        ' period (050m for 50 mSec) and asks for the stream (TT0r).
        Assert.Equal("(PPAw:aaiixixx)(PPBw:xxixxxxx)(ACMe:ab)(PCMe)(TT0t:050m)(TT0r)", Sent(500))
        For t As Integer = 0 To 13                                       ' the last ones may stay unread
            ' t*100 is formatted as hex, so the value read is t*100 itself. b0100 is hex 256, so b
            ' reads 256 × 5 / 1023 = 1.251 V.
            board.Reply(String.Format("<TT0r:A0000|B0000|C0000|a{0:X4}|b0100>", t * 100))
        Next
        Assert.True(BoardPty.Pump(Function() Module_Functions.data_cnt >= 10, 3000))
        Assert.Equal(0.978, Module_Functions.sgVolt(0)(2), 3)           ' 200 of 1023 at 5 V
        Assert.Equal(1.251, Module_Functions.sgVolt(1)(9), 3)
        form.DataUpdate("<TT0r:A0000|B0000|C0000|f0100|a0300>")           ' a channel it does not know
        ' The unknown f channel is passed over. a0300 is hex 768, and 768 × 5 / 1023 = 3.754.
        Assert.Equal(3.754, Module_Functions.sgLatestADC(0), 3)
        form.cmdRun.PerformClick()
        ' Stopping the run sends the stream disable.
        Assert.Contains("(TT0d)", Sent(500))
    End Sub

    <Fact>
    Public Sub ABadActualVddIsRefusedBeforeTheRunChangesAnything()
        Connect()
        form.cbaA0.Checked = True
        Sent(300)
        form.txtActualVdd.Text = "9.9"
        ' The Vdd is checked before the run changes anything. The form stays as it was: the button
        ' still reads Run and the signal group and box are still enabled.
        Assert.Equal({"Invalid Value!"}, Answering(Sub() form.cmdRun.PerformClick()))
        Assert.Equal("Run", form.cmdRun.Text)
        Assert.True(form.gbSignal.Enabled)
        Assert.True(form.cbaA0.Enabled)
        form.txtActualVdd.Text = "5.0"
        RunAt50mSec()
        ' Once the value is valid, Run sends the same sequence as with two channels, but with only
        ' A0 as analog.
        Assert.Equal("(PPAw:aiiixixx)(PPBw:xxixxxxx)(ACMe:a)(PCMe)(TT0t:050m)(TT0r)", Sent(500))
    End Sub

    ' The stream's unfinished last frame is kept for the next chunk; text that Run or an overrun
    ' discards takes it along, so the text after is not joined to it.
    <Fact>
    Public Sub AFramePieceGoesWithTheTextThatRunOrAnOverrunDiscards()
        ' a0200 is hex 512, so each full frame reads 512 × 5 / 1023 = 2.502 V.
        Const frame As String = "<TT0r:A0000|B0000|C0000|a0200>"
        Connect()
        form.cbaA0.Checked = True
        RunAt50mSec()
        ' Three frames, plus a piece that is kept for the next chunk.
        board.Reply(frame & frame & frame & "<TT0r:A0000|B00")
        Assert.True(BoardPty.Pump(Function() Module_Functions.data_cnt >= 3, 3000))
        board.Reply("00|C0000|a0200>" & frame & frame & frame)
        ' SpinUntil does not run the message loop, so the chunk waits unprocessed in rcvQ while
        ' Stop and Run are clicked.
        Assert.True(Threading.SpinWait.SpinUntil(Function() Module_Functions.rcvQ.Count > 0, 3000))
        form.cmdRun.PerformClick()                                       ' Stop and Run at once,
        form.cmdRun.PerformClick()                                       ' before that chunk is read
        ' The orphan tail is only a valid frame if joined to an old piece. It is not, so only the
        ' three whole frames after it count.
        board.Reply("0|C0000|a0200>" & frame & frame & frame)
        Assert.True(BoardPty.Pump(Function() Not Module_Graph.Run_Start, 3000))
        form.DataUpdate("<TT0r:A0000|B00")
        ' This long run of zeros stands for the overrun. It discards the piece given just before,
        ' so the following "0|C0000..." is not joined to it, and the final whole frame sets 2.502.
        form.DataUpdate(New String("0"c, 12480))
        form.DataUpdate("0|C0000|a0200>" & frame)
        Assert.Equal(2.502, Module_Functions.sgLatestADC(0), 3)
    End Sub

    <Fact>
    Public Sub TheTriggerWaitsForItsEdgeAndKeepsThePreTriggerTrace()
        Connect()
        form.cbaA0.Checked = True
        form.txtTriggerVolt.Text = "2.500"
        form.cbOnTrigger.Checked = True
        form.cboTrigger.SelectedItem = CStr(ChrW(&H2191))               ' rising
        RunAt50mSec()
        ' All of these levels are at most 400, that is 400 × 5 / 1023 = 1.955 V, below the 2.5 V
        ' trigger.
        For Each level As Integer In {100, 300, 400, 200, 100, 400, 300, 200}
            board.Reply(String.Format("<TT0r:A0000|B0000|C0000|a{0:X4}>", level))
        Next
        BoardPty.Pump(Nothing, 500)
        Assert.Equal(0, Module_Functions.data_cnt)                       ' below 2.5 V: no rising edge yet
        ' 700 × 5 / 1023 = 3.421 V, so the first of these frames crosses 2.5 V going up.
        For Each level As Integer In {700, 800, 900, 1000}
            board.Reply(String.Format("<TT0r:A0000|B0000|C0000|a{0:X4}>", level))
        Next
        Assert.True(BoardPty.Pump(Function() Module_Functions.data_cnt >= 52, 1000), Module_Functions.data_cnt.ToString())
        ' Which array holds the plotted trace depends on graph_mode.
        Dim shown As Integer()() = If(Module_Graph.graph_mode = 2, Module_Functions.sgTemp, Module_Functions.sg)
        Assert.NotEqual(-9999, shown(0)(49))                             ' the held pre-trigger trace
    End Sub

    <Fact>
    Public Sub ATriggerBoxLeftHoldingNoNumberStopsNeitherTheTriggerNorThePlot()
        Connect()
        form.cbaA0.Checked = True
        form.txtTriggerVolt.Text = "x"
        ' Ticking the trigger with "x" in the box shows one box.
        Assert.Equal({"Invalid Value!"}, Answering(Sub() form.cbOnTrigger.Checked = True))
        Assert.True(form.txtTriggerVolt.Enabled)                         ' still open to typing
        form.cboTrigger.SelectedItem = CStr(ChrW(&H2191))               ' rising
        RunAt50mSec()
        form.txtTriggerVolt.Text = "-"
        form.DataUpdate("<TT0r:A0000|B0000|C0000|a0200>")
        ' A "-" still in the box when data arrives is replaced with "0".
        Assert.Equal("0", form.txtTriggerVolt.Text)
        form.txtTriggerVolt.Text = "-"
        Module_Graph.PlotGraph()
        ' Plotting with "-" in the box does not stop anything either. Press then steps it from 0
        ' up by 0.1.
        Press(form.btTriggerInc)
        Assert.Equal("0.100", form.txtTriggerVolt.Text)
    End Sub

    <Fact>
    Public Sub WirelessCommandsCarryChecksumsAndLostRepliesAreCounted()
        wireless = True
        ' Answer removes the "+XXSS" suffix from each command and signs each reply. It leaves
        ' (0000) unanswered. In wireless mode mSec is not offered.
        Assert.Empty(Connect())
        Assert.Equal("iCP12 v1.3 (Wireless Mode)", form.lblModel.Text)
        Assert.Equal({"Sec", "Min"}, form.cboSeconds.Items.Cast(Of String)())
        board.Received()
        form.cmdGrnLED.PerformClick()
        ' For "RB41": XOR of 82, 66, 52 and 49 is 21, and their sum is 249, whose last two digits
        ' are 49.
        Assert.Equal("(RB41+2149)", Sent(1000))
        silent = True
        form.cmdGrnLED.PerformClick()
        ' The unanswered click raises the missed count to 1 and lowers the strength bar, but the
        ' port stays open.
        Assert.True(BoardPty.Pump(Function() form.lblMissData.Text = "1", 10000))
        Assert.True(form.pbStrength.Value < 100)
        Assert.True(form.SerialPort1.IsOpen)
        silent = False
        ' For this body the sum is 672, so "+0000" does not match. The reply is counted as an
        ' error.
        form.DataUpdate("<ACMr:a0200+0000>")
        Assert.StartsWith("Err count:1", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub SignalAndPortSettingsSendTheirCommands()
        Connect()
        form.cbVref.Checked = True
        form.cmdRedLED.PerformClick()
        form.cmdRedLED.PerformClick()
        form.cmdGrnLED.PerformClick()
        form.cmdPullUp.PerformClick()
        form.cmdPullUp.PerformClick()
        form.cbVref.Checked = False
        ' Each LED click toggles it (RB51, then RB50). Pull-up behaves as in ioControl. Unticking
        ' Vref sends AVPd.
        Assert.Equal("(AVPe)(RB51)(RB50)(RB41)(PUBe)(PUBw:11111111)(PUBd)(AVPd)", Sent(1000))
        form.cbVref.Checked = True
        ' Ticking Vref sets ActualVdd to 4.096. The lines after it undo the settings, because the
        ' form is shared.
        Assert.Equal(4.096, Module_Graph.ActualVdd)
        form.cbVref.Checked = False
        form.cmdGrnLED.PerformClick()
    End Sub

    <Fact>
    Public Sub SampleRateAndUnitSetTheTimeAxis()
        Connect()
        form.cboSeconds.SelectedItem = "Sec"
        form.cboPeriod.SelectedItem = "2"
        Assert.Equal("Time [Min]", form.lblTime.Text)
        ' A sweep is 500 points. At 2 s that is 1000 s = 16.7 min, and the first mark is a tenth
        ' of that.
        Assert.Equal("1.67", form.lblSec1.Text)
        Assert.Equal("16.7", form.lblSec10.Text)
        form.cboSeconds.SelectedItem = "mSec"
        form.cboPeriod.SelectedItem = "100"
        Assert.Equal("Time [Sec]", form.lblTime.Text)
        ' 500 × 100 ms = 50 s.
        Assert.Equal("50", form.lblSec10.Text)
    End Sub

    <Fact>
    Public Sub DisplayModesZoomPauseAndASingleSweep()
        Connect()
        form.cbaA0.Checked = True
        form.cboPeriod.SelectedItem = "50"
        Dim modes As New List(Of String)
        For i As Integer = 1 To 3
            form.cmdGraphMode.PerformClick()
            modes.Add(form.cmdGraphMode.Text)
        Next
        Assert.Equal({"<<<<<", ">>->>", ">------"}, modes)
        form.btZoomInc.PerformClick()
        form.btZoomInc.PerformClick()
        form.btZoomInc.PerformClick()
        ' Three zoom steps from the width set by Dispose reach 10, the largest, so the button
        ' disables.
        Assert.Equal("10", form.txtWidthScale.Text)
        Assert.False(form.btZoomInc.Enabled)
        ' 500 / 10 = 50 points × 50 ms = 2.5 s, and a tenth of that is 0.25.
        Assert.Equal("0.25", form.lblSec1.Text)
        form.cmdSamplingMode.PerformClick()
        Assert.Equal("Single", form.cmdSamplingMode.Text)
        RunAt50mSec()
        For t As Integer = 1 To 60                                       ' a sweep is 500 / 10 points
            board.Reply("<TT0r:A0000|B0000|C0000|a0200>")
        Next
        ' In Single mode, once a sweep fills the form pauses on its own and the button reads
        ' Resume.
        Assert.True(BoardPty.Pump(Function() form.cmdPause.Text = "Resume", 3000))
        form.cmdPause.PerformClick()
        Assert.Equal("Pause", form.cmdPause.Text)
        form.cmdSamplingMode.PerformClick()
        form.cmdReset.PerformClick()
        Assert.Equal("1", form.txtWidthScale.Text)
    End Sub

    <Fact>
    Public Sub ATwelveBitBoardIsReadOnA4095Scale()
        ' ID 2A4 switches reading to 12 bits.
        form.DataUpdate("<ZIDr:00002A4>")
        Assert.Equal(12, Module_Scale.adc_resolution)
        form.DataUpdate("<ACMr:a0800|b0FFF>")
        ' Hex 0800 is 2048 and 2048 × 5 / 4095 = 2.501. Hex 0FFF is 4095, the full 5 V.
        Assert.Equal(2.501, Module_Functions.sgLatestADC(0), 3)
        Assert.Equal(5.0, Module_Functions.sgLatestADC(1), 3)
        ' ID 124 puts the shared form back to 10 bits for the other tests.
        form.DataUpdate("<ZIDr:0000124>")
        Assert.Equal(10, Module_Scale.adc_resolution)
    End Sub
End Class
