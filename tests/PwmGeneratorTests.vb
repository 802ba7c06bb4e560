' pwmGenerator's jobs, through its own Form1, with the test playing the board on its own pty.
Public Class PwmGeneratorTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh board and form. The constructor connects, so the six connect commands
    ''' are already waiting in the board's log.
    ''' </summary>
    Private ReadOnly board As New BoardPty()
    Private ReadOnly form As New pwmGenerator.Form1()

    Public Sub New()
        form.Show()
        form.cboPort.Text = board.SlaveName
        form.cmdConnect.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form.SerialPort1.IsOpen Then form.cmdConnect.PerformClick()
        form.Dispose()
        board.Dispose()
    End Sub

    <Fact>
    Public Sub ConnectSendsItsSixCommandsAndShowsTheModel()
        ' These are: the model query, frequency 10 k, both channels disabled, and both duties at
        ' zero. Frequency is written as three digits plus 'k' and duty as four digits.
        Assert.Equal("(ZMDr)(PM1f:010k)(PM1d)(PM2d)(PM1r:0000)(PM2r:0000)", board.Received())
        board.Reply("<ZMDr:iCP12v0>")
        Assert.True(BoardPty.Pump(Function() form.lblModel.Text = "Model: iCP12", 3000), form.lblModel.Text)
    End Sub

    <Fact>
    Public Sub AModelReplyInTwoPiecesIsPutTogether()
        form.dataUpdate("<ZMDr:iC")
        ' Before the reply is complete the label holds either nothing or just "Model:"; the
        ' Replace and Trim accept both.
        Assert.Equal("", form.lblModel.Text.Replace("Model:", "").Trim())
        form.dataUpdate("P12v0>")
        Assert.Equal("Model: iCP12", form.lblModel.Text)
    End Sub

    <Fact>
    Public Sub PwmOnAndOffSendEnableAndDisable()
        board.Received()
        ' cmdPWM1_On toggles. The first click sends enable and shows On, the second sends disable,
        ' and then PWM2 is enabled.
        form.cmdPWM1_On.PerformClick()
        Assert.Equal("On", form.cmdPWM1_On.Text)
        form.cmdPWM1_On.PerformClick()
        form.cmdPWM2_On.PerformClick()
        Assert.Equal("(PM1e)(PM1d)(PM2e)", board.Received())
    End Sub

    <Fact>
    Public Sub DutyOf512SendsItAndShowsPercentAndVolts()
        board.Received()
        ' ScrollTo sets the value and raises Scroll, which is what the form reacts to.
        ScrollTo(form.HScrollBar_PWM1, 512)
        Assert.Equal("(PM1r:0512)", board.Received())
        Assert.Equal("512", form.txtPWM1_Ratio.Text)
        Assert.Equal("50.0", form.txtPWM1_Percentage.Text)
        ' 512 × 5 / 1023 = 2.5024, shown as 2.502. 512 / 1023 = 50.05 %, shown as 50.0.
        Assert.Equal("2.502", form.txtPWM1_Volt.Text)
    End Sub

    <Fact>
    Public Sub FrequencyChangeSendsItWithBothDuties()
        board.Received()
        ScrollTo(form.HScrollBar_PWM2, 100)
        ScrollTo(form.HScrollBar_Freq, 25)
        ' Changing the frequency sends it followed by both duties: PWM1 still 0000 and PWM2 the
        ' 0100 just set.
        Assert.Equal("(PM2r:0100)(PM1f:025k)(PM1r:0000)(PM2r:0100)", board.Received())
        Assert.Equal("25", form.txtPWM_Frequency.Text)
    End Sub

    <Fact>
    Public Sub ReconnectSendsWhatTheWindowShows()
        ScrollTo(form.HScrollBar_Freq, 49)
        ScrollTo(form.HScrollBar_PWM1, 513)
        ScrollTo(form.HScrollBar_PWM2, 512)
        form.cmdPWM2_On.PerformClick()
        ' The settings above are made while connected. Disconnecting and then draining means the
        ' check below sees only the reconnect.
        form.cmdConnect.PerformClick()
        board.Received()
        form.cmdConnect.PerformClick()
        ' Unlike the defaults at connect, the reconnect sends what the controls show: frequency
        ' 049k, PWM1 disabled, PWM2 enabled, and duties 0513 and 0512.
        Assert.Equal("(ZMDr)(PM1f:049k)(PM1d)(PM2e)(PM1r:0513)(PM2r:0512)", board.Received())
        Assert.Equal("49", form.txtPWM_Frequency.Text)
        Assert.Equal("On", form.cmdPWM2_On.Text)
    End Sub

    <Fact>
    Public Sub APortThatCannotBeOpenedIsReportedAndLeavesTheFormDisconnected()
        ' The form is disconnected first, so the next click tries to open the new port name.
        form.cmdConnect.PerformClick()
        form.cboPort.Text = "/dev/ttyNone"
        Assert.Equal({"Port /dev/ttyNone is unavailable"}, Answering(Sub() form.cmdConnect.PerformClick()))
        Assert.Equal("Connect", form.cmdConnect.Text)
        Assert.True(form.cboPort.Enabled)
    End Sub

    <Fact>
    Public Sub CommandLinesGoOutAsTyped()
        board.Received()
        form.txtLine1.Text = "(RB41)"
        form.btnSend1.PerformClick()
        form.txtLine3.Text = "(PM2e)"
        form.btnSend3.PerformClick()
        Assert.Equal("(RB41)(PM2e)", board.Received())
    End Sub
End Class
