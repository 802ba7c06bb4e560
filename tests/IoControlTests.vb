' ioControl's jobs, through its own Form1, with the test playing the board on its own pty.
Public Class IoControlTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so every test gets its own pty and
    ''' its own form. The constructor connects the form to the board's slave, so each test starts
    ''' connected and the connect command has already been written to the board.
    ''' </summary>
    Private ReadOnly board As New BoardPty()
    Private ReadOnly form As New ioControl.Form1()

    Public Sub New()
        form.Show()
        form.cboPort.Text = board.SlaveName
        form.cmdConnect.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' cmdConnect toggles. Clicking it when the port is already closed would connect again, so
        ' it is clicked only while the port is open. The form goes before the board so that the
        ' port is closed before the pty master is.
        If form.SerialPort1.IsOpen Then form.cmdConnect.PerformClick()
        form.Dispose()
        board.Dispose()
    End Sub

    <Fact>
    Public Sub ConnectAsksForTheModelAndShowsIt()
        ' Received waits up to 500 ms for output to start. On connect the form writes nothing but
        ' the model query.
        Assert.Equal("(ZMDr)", board.Received())
        board.Reply("<ZMDr:iCP12v0>")
        ' The reply is read on the port's own thread and reaches the label through the message
        ' loop, so Pump has to run the loop until the label changes. The label's text is the
        ' failure message.
        Assert.True(BoardPty.Pump(Function() form.lblModel.Text = "Model: iCP12", 3000), form.lblModel.Text)
        Assert.Equal("Disconnect", form.cmdConnect.Text)
    End Sub

    <Fact>
    Public Sub DisconnectClosesThePortAndReconnectOpensItAgain()
        ' The constructor left the form connected, so this first click disconnects it.
        form.cmdConnect.PerformClick()
        Assert.False(form.SerialPort1.IsOpen)
        Assert.Equal("Connect", form.cmdConnect.Text)
        form.cmdConnect.PerformClick()
        Assert.True(form.SerialPort1.IsOpen)
    End Sub

    <Fact>
    Public Sub APortThatCannotBeOpenedIsReportedAndAReadAfterDisconnectFindsNothing()
        ' The form is disconnected first, so the handler below runs with the port closed. If it
        ' threw, Invoke would raise a TargetInvocationException and the test would fail.
        form.cmdConnect.PerformClick()
        ' the port's own read, as it runs when Disconnect closes the port under it
        GetType(ioControl.Form1).GetMethod("SerialPort1_DataReceived", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {form.SerialPort1, Nothing})
        form.cboPort.Text = "/dev/ttyNone"
        ' Answering closes each box with OK and returns its text. The exact match means the failed
        ' open shows exactly one box.
        Assert.Equal({"Port /dev/ttyNone is unavailable"}, Answering(Sub() form.cmdConnect.PerformClick()))
        Assert.Equal("Connect", form.cmdConnect.Text)
        Assert.True(form.cboPort.Enabled)
    End Sub

    <Fact>
    Public Sub PinTypeThenStatusSendOutputThenHigh()
        ' The connect output is drained so that the next Received holds only what the two clicks
        ' send.
        board.Received()
        form.cmdTypeA0.PerformClick()
        form.cmdStatusA0.PerformClick()
        ' Port reads for A, B and C may appear in the output between the commands, so they are
        ' removed. The type click sends output (RA0o) and the status click sends high (RA01).
        Assert.Equal("(RA0o)(RA01)", board.Received().Replace("(PPAr)(PPBr)(PPCr)", ""))
        Assert.Equal("High", form.cmdStatusA0.Text)
    End Sub

    <Fact>
    Public Sub PortRepliesSetHighAndLowButLeaveAnAnalogPinAlone()
        form.cbaA1.Enabled = True
        form.cbaA0.Checked = True
        form.cmdStatusA0.Text = "2.50V"
        ' Character i of the reply is pin Ai. A0 is checked as analog, so its '1' is ignored and
        ' the voltage stays. A1 takes '1' (High), A2 takes '0' (Low) and A3 takes '1' (High).
        form.dataUpdate("<PPAr:11010000>")
        Assert.Equal("2.50V", form.cmdStatusA0.Text)
        Assert.Equal("High", form.cmdStatusA1.Text)
        Assert.Equal("Low", form.cmdStatusA2.Text)
        Assert.Equal("High", form.cmdStatusA3.Text)
        ' a reply split over two reads is put together
        form.dataUpdate("<PPCr:0")
        ' The two pieces join into "00000011", so C0 gets '0' (Low) and C7 gets '1' (High).
        form.dataUpdate("0000011>")
        Assert.Equal("Low", form.cmdStatusC0.Text)
        Assert.Equal("High", form.cmdStatusC7.Text)
        ' one read with several replies, the last still unfinished
        form.dataUpdate("<PPAr:00000000><PPBr:11000000><PPCr:1")
        Assert.Equal("Low", form.cmdStatusA1.Text)
        Assert.Equal("High", form.cmdStatusB0.Text)
        Assert.Equal("Low", form.cmdStatusC0.Text)
        form.dataUpdate("0000000>")
        Assert.Equal("High", form.cmdStatusC0.Text)
    End Sub

    <Fact>
    Public Sub AnalogBoxSendsAnalogAndShowsTheReadingInVolts()
        board.Received()
        form.cbaA0.Checked = True
        Assert.Contains("(RA0a)", board.Received())
        ' The analog read may only appear in a later poll, so two 300 ms windows are joined before
        ' searching.
        Assert.Contains("(AA0r)", board.Received(300) & board.Received(300))
        board.Reply("<AA0r:000512>")
        ' A reading of 512 is shown as "2.50V".
        Assert.True(BoardPty.Pump(Function() form.cmdStatusA0.Text = "2.50V", 3000), form.cmdStatusA0.Text)
        form.dataUpdate("<AA0r:0005?2>")                                ' a garbled reading is passed over
        Assert.Equal("2.50V", form.cmdStatusA0.Text)
        Assert.Equal("Analog", form.cmdTypeA0.Text)
    End Sub

    <Fact>
    Public Sub AllOutputThenAllHighSendTheirMasks()
        board.Received()
        form.cmdAll_Output.PerformClick()
        form.cmdAll_High.PerformClick()
        Dim sent As String = board.Received().Replace("(PPAr)(PPBr)(PPCr)", "")
        ' 'o' marks the pins each port sets as output and 'x' the pins it leaves alone. The high
        ' masks put '1' in exactly the same places: port A uses A0 to A3 and A5.
        Assert.Equal("(PPAw:ooooxoxx)(PPBw:oooxxxxx)(PPCw:oooxxxoo)(PPAw:1111x1xx)(PPBw:111xxxxx)(PPCw:111xxx11)", sent)
        Assert.Equal("High", form.cmdStatusC7.Text)
    End Sub

    <Fact>
    Public Sub AllOutputAfterAllAnalogEndsWithEveryPinAnOutput()
        form.cmdAll_Analog.PerformClick()
        board.Received()
        form.cmdAll_Output.PerformClick()
        ' The regex removes the port reads and the per-pin analog reads (AA0r, AB2r and the like).
        ' What remains shows each of the six analog pins turned back to input before the output
        ' masks go out.
        Dim sent As String = Text.RegularExpressions.Regex.Replace(board.Received(), "\((PP[ABC]r|A[AB]\dr)\)", "")
        Assert.Equal("(RA0i)(RA1i)(RA2i)(RA3i)(RA5i)(RB2i)(PPAw:ooooxoxx)(PPBw:oooxxxxx)(PPCw:oooxxxoo)", sent)
        Assert.Equal("Output", form.cmdTypeB2.Text)
    End Sub

    <Fact>
    Public Sub PullUpEnablesAndWritesPortB()
        board.Received()
        form.cmdPullUp.PerformClick()
        ' The first click enables port B's pull-ups and writes all ones. The second click only
        ' disables them.
        Assert.Equal("(PUBe)(PUBw:11111111)", board.Received().Replace("(PPAr)(PPBr)(PPCr)", ""))
        form.cmdPullUp.PerformClick()
        Assert.Equal("(PUBd)", board.Received().Replace("(PPAr)(PPBr)(PPCr)", ""))
    End Sub
End Class
