Imports SmartDAQ

' SmartDAQ's Y axis scale, trigger voltage and update check (the members its first commit lacked).
Public Class SmartDaqScaleTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the constructor and Dispose run around every
    ''' test.
    ''' </summary>
    Private ReadOnly form As Global.SmartDAQ.Form1 = SmartDaqForm.Shown()

    Public Sub New()
        form.gbScale.Enabled = True
        form.gbTrigger.Enabled = True
        form.txtMaxVoltage.Text = "5.00"
        form.txtMinVoltage.Text = "0.00"
        ' Applying 5.00 and 0.00 makes the axis labels start at 0.000V to 5.000V.
        Module_Scale.ProcessYAxisScale()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.cbAutoScale.Checked = False
        form.cmdReset.PerformClick()
    End Sub

    Private Function Labels() As String
        ' The six axis labels are joined bottom to top, for example "0.000V 1.000V 2.000V 3.000V
        ' 4.000V 5.000V".
        Return String.Join(" ", {form.LabelVolt0, form.LabelVolt1, form.LabelVolt2, form.LabelVolt3, form.LabelVolt4, form.LabelVolt5}.Select(Function(l) l.Text))
    End Function

    <Fact>
    Public Sub ScaleStepsStopAtTheLimitsKeepMaxAboveMinAndRelabelTheAxis()
        ' At 5.00 and 0.00 both presses are expected to be refused, because those are the limits.
        Press(form.btMaxInc)
        Press(form.btMinDec)
        Assert.Equal("5.00", form.txtMaxVoltage.Text)
        Assert.Equal("0.00", form.txtMinVoltage.Text)
        For i As Integer = 1 To 6
            Press(form.btMinInc)
        Next
        For i As Integer = 1 To 50
            Press(form.btMaxDec)
        Next
        ' Six minimum steps of 0.1 give 0.60. Fifty maximum steps would reach 0, but they stop at
        ' 0.61, so the maximum stays 0.01 above the minimum.
        Assert.Equal("0.60", form.txtMinVoltage.Text)
        Assert.Equal("0.61", form.txtMaxVoltage.Text)
        ' A further step would put the minimum at 0.70, above the maximum of 0.61, so it is
        ' refused.
        Press(form.btMinInc)
        Assert.Equal("0.60", form.txtMinVoltage.Text)
        form.txtMaxVoltage.Text = "3.00"
        Press(form.btMaxDec)
        ' Stepping 3.00 down gives 2.90. The labels are spaced by (2.90 - 0.60) / 5 = 0.46.
        Assert.Equal("0.600V 1.060V 1.520V 1.980V 2.440V 2.900V", Labels())
        Assert.Equal(2.9, Module_Scale.DoubleMaxValue, 6)
    End Sub

    <Fact>
    Public Sub AHeldButtonRepeatsFasterInLargerSteps()
        ' A 1500 ms hold is expected to lower the maximum by more than five single steps and leave
        ' Timer3 at 300 ms.
        Press(form.btMaxDec, 1500)
        Dim max As Double = CDbl(form.txtMaxVoltage.Text)
        Assert.True(max < 5 - 0.5, form.txtMaxVoltage.Text)
        Assert.Equal(300, form.Timer3.Interval)
        Assert.Equal(max.ToString("0.000") & "V", form.LabelVolt5.Text)
    End Sub

    <Fact>
    Public Sub ABadBoxValueIsRefusedAndTheScaleStays()
        form.txtMaxVoltage.Text = "2.00"
        form.txtMinVoltage.Text = "3.00"
        ' With the maximum below the minimum, the box is expected to show one message and fall
        ' back to the last applied 5.00.
        Assert.Equal({"Invalid Value!"}, Answering(Sub() Module_Scale.ProcessYAxisScale()))
        Assert.Equal("5.00", form.txtMaxVoltage.Text)
        Assert.Equal("0.000V 1.000V 2.000V 3.000V 4.000V 5.000V", Labels())
        ' A non-number is refused the same way, and the top label stays at 5.000V.
        form.txtMaxVoltage.Text = "x"
        Assert.Equal({"Invalid Value!"}, Answering(Sub() Module_Scale.ProcessYAxisScale()))
        Assert.Equal("5.000V", form.LabelVolt5.Text)
    End Sub

    <Fact>
    Public Sub AutoFitsTheShownChannelsRecordedVoltsAndUncheckingRestores()
        FormInput.Press(form.cbAutoScale)
        ' With no recorded volts, the check is expected to be undone.
        Assert.False(form.cbAutoScale.Checked)                ' no data: the scale stays
        Assert.Equal("5.00", form.txtMaxVoltage.Text)
        ' Only channel 0 is shown, so channel 1's 4.9 must not widen the fit.
        Module_Ports.cmdPinType(0).Text = "On"
        Module_Ports.cmdPinType(1).Text = "Input"
        Module_Functions.sgVolt(0)(3) = 1.234
        Module_Functions.sgVolt(0)(4) = 3.21
        Module_Functions.sgVolt(1)(5) = 4.9                    ' not shown
        FormInput.Press(form.cbAutoScale)
        Assert.True(form.cbAutoScale.Checked)
        ' The maximum 3.21 is expected to round up to 3.30 and the minimum 1.234 down to 1.20.
        Assert.Equal("3.30", form.txtMaxVoltage.Text)
        Assert.Equal("1.20", form.txtMinVoltage.Text)
        Assert.Equal("1.200V", form.LabelVolt0.Text)
        ' The value -9999 marks a cleared point after the rescale.
        Assert.Equal(-9999, Module_Functions.sgVolt(0)(3))      ' the old scale's points are gone
        FormInput.Press(form.cbAutoScale)
        Assert.False(form.cbAutoScale.Checked)
        Assert.Equal("5.000V", form.LabelVolt5.Text)
        Assert.Equal("0.00", form.txtMinVoltage.Text)
    End Sub

    <Fact>
    Public Sub TriggerVoltageStepsStayWithinZeroToFive()
        form.txtTriggerVolt.Text = "4.950"
        Press(form.btTriggerInc)
        ' Steps are 0.05 and are clamped: 4.950 goes to 5.000 and stays there, and 0.050 goes to
        ' 0.000.
        Assert.Equal("5.000", form.txtTriggerVolt.Text)
        Press(form.btTriggerInc)
        Assert.Equal("5.000", form.txtTriggerVolt.Text)
        form.txtTriggerVolt.Text = "0.050"
        Press(form.btTriggerDec)
        Assert.Equal("0.000", form.txtTriggerVolt.Text)
        ' The box is restored to 1.000 for the tests that follow.
        form.txtTriggerVolt.Text = "1.000"
    End Sub

    <Fact>
    Public Sub UpdateCheckTellsOnlyOfANewerVersion()
        Assert.Equal(New Version(1, 6, 0, 0), check_update.NewerVersion(ServeOnce("1.6.0.0")))
        Assert.Null(check_update.NewerVersion(ServeOnce("1.5.0.0")))
        Assert.Null(check_update.NewerVersion(ServeOnce("not a version")))
        Dim started As Date = Now
        ' Port 1 on loopback refuses the connection. The call must return Nothing within three
        ' seconds instead of hanging.
        Assert.Null(check_update.NewerVersion("http://127.0.0.1:1/SmartDAQ/version.txt"))
        Assert.True((Now - started).TotalSeconds < 3)
    End Sub

    ' An address on this machine that answers one request with body.
    Private Shared Function ServeOnce(ByVal body As String) As String
        ' Port 0 lets the system pick a free port, which is read back for the returned address.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim server As New Threading.Thread(
            Sub()
                Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient(), stream As IO.Stream = client.GetStream()
                    Dim request(4095) As Byte
                    ' The request is read once and ignored. Any path gets the same answer.
                    stream.Read(request, 0, request.Length)
                    ' HTTP/1.0 with Content-Length lets the client know where the body ends. For
                    ' ASCII bodies, the character count equals the byte count.
                    Dim answer As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & vbCrLf & body)
                    stream.Write(answer, 0, answer.Length)
                End Using
                listener.Stop()
            End Sub)
        ' A background thread cannot keep the test process alive if no request ever comes.
        server.IsBackground = True
        server.Start()
        Return "http://127.0.0.1:" & CType(listener.LocalEndpoint, Net.IPEndPoint).Port & "/SmartDAQ/version.txt"
    End Function
End Class
