Module Module_Scale

    ' ***********************************
    ' *** Y axis scale and trigger adjust
    ' ***********************************
    Public adc_resolution As Integer = 10           ' 10 or 12 bit, from the device id
    Public DoubleMaxValue, DoubleMinValue As Double ' top and bottom of the Y axis [V]
    Public MinMaxOffsetValue As Double              ' DoubleMaxValue - DoubleMinValue
    Public LabelVoltage(5) As System.Windows.Forms.Label
    Public ButtonIsClicking As Boolean              ' a scale button is held
    Public TriggerButtonIsClicking As Boolean       ' a trigger button is held
    Public PreviousIsRunning As Boolean             ' the held button has begun repeating
    Public ContinuosClickingCount As Integer        ' Timer3 ticks since the button went down
    Public OffsetCoefficient As Integer             ' step multiplier, grows while held
    Public btObject As System.Windows.Forms.Button  ' the held button

    Const VoltStep As Double = 0.1

    ' Steps txtMaxVoltage or txtMinVoltage, keeping 0 <= Min < Max <= 5. The axis itself changes
    ' in ProcessYAxisScale, on release.
    Public Sub ChangeScaleValue(ByVal sender As Object)
        Dim max As Double = CDbl(Form1.txtMaxVoltage.Text)
        Dim min As Double = CDbl(Form1.txtMinVoltage.Text)
        Dim delta As Double = VoltStep * OffsetCoefficient

        If sender Is Form1.btMaxInc Then
            max = Math.Min(5, max + delta)
        ElseIf sender Is Form1.btMaxDec Then
            max = Math.Max(min + 0.01, max - delta)
        ElseIf sender Is Form1.btMinInc Then
            min = Math.Min(max - 0.01, min + delta)
        ElseIf sender Is Form1.btMinDec Then
            min = Math.Max(0, min - delta)
        End If

        Form1.txtMaxVoltage.Text = Math.Round(max, 2).ToString("0.00")
        Form1.txtMinVoltage.Text = Math.Round(min, 2).ToString("0.00")
    End Sub

    ' Applies the two boxes to the axis: six labels from Min (LabelVolt0) to Max (LabelVolt5).
    ' Stored points are pixel rows of the old scale, so they are cleared.
    Public Sub ProcessYAxisScale()
        If CheckValidValue(Form1.txtMaxVoltage.Text, 5, 0) = 0 OrElse
           CheckValidValue(Form1.txtMinVoltage.Text, CStr(CDbl(Form1.txtMaxVoltage.Text) - 0.01), 0) = 0 Then
            Form1.txtMaxVoltage.Text = DoubleMaxValue.ToString("0.00")
            Form1.txtMinVoltage.Text = DoubleMinValue.ToString("0.00")
            Exit Sub
        End If

        DoubleMaxValue = CDbl(Form1.txtMaxVoltage.Text)
        DoubleMinValue = CDbl(Form1.txtMinVoltage.Text)
        MinMaxOffsetValue = DoubleMaxValue - DoubleMinValue

        For i As Integer = 0 To 5
            LabelVoltage(i).Text = (DoubleMinValue + MinMaxOffsetValue * i / 5).ToString("0.000") & "V"
        Next

        ClearAllSignalBuffer()
    End Sub

    ' Steps the trigger voltage within 0..5 V and redraws the graph with its mark.
    Public Sub ChangeTriggerValue(ByVal sender As Object)
        Dim volt As Double
        ' A box that holds no number steps from 0, as the trigger reads it.
        If IsNumeric(txtTriggerVolt.Text) Then volt = CDbl(txtTriggerVolt.Text)
        If sender Is Form1.btTriggerInc Then
            volt = Math.Min(5, volt + VoltStep * OffsetCoefficient)
        Else
            volt = Math.Max(0, volt - VoltStep * OffsetCoefficient)
        End If
        txtTriggerVolt.Text = volt.ToString("F3")
        PlotGraph()
    End Sub

    ' Timer3 repeats the held button, faster and in larger steps the longer it is held.
    Public Sub Timer3_Process()
        ContinuosClickingCount += 1
        PreviousIsRunning = True
        If ContinuosClickingCount > 10 Then
            OffsetCoefficient = 5
            Form1.Timer3.Interval = 50
        ElseIf ContinuosClickingCount > 3 Then
            OffsetCoefficient = 2
            Form1.Timer3.Interval = 100
        End If

        If ButtonIsClicking Then
            ChangeScaleValue(btObject)
        ElseIf TriggerButtonIsClicking Then
            ChangeTriggerValue(btObject)
        End If
    End Sub

    ' AUTO (AutoCheck off) is ticked here when it fits the axis to the voltages recorded for the
    ' shown channels; with no data it stays unticked. Unticking returns the axis to 0..5 V.
    Public Sub AutoScale_Process()
        If Not Form1.cbAutoScale.Checked Then
            Dim hi As Double = Double.MinValue
            Dim lo As Double = Double.MaxValue
            For k As Integer = 0 To 5
                If cmdPinType(k).Text = "On" Then
                    For i As Integer = 0 To graphWidthMax
                        If sgVolt(k)(i) <> -9999 Then
                            hi = Math.Max(hi, sgVolt(k)(i))
                            lo = Math.Min(lo, sgVolt(k)(i))
                        End If
                    Next
                End If
            Next
            If hi = Double.MinValue Then Exit Sub

            hi = Math.Min(5, Math.Ceiling(hi * 10) / 10)
            lo = Math.Max(0, Math.Floor(lo * 10) / 10)
            If hi <= lo Then
                If hi < 5 Then hi = lo + VoltStep Else lo = hi - VoltStep
            End If
            Form1.txtMaxVoltage.Text = hi.ToString("0.00")
            Form1.txtMinVoltage.Text = lo.ToString("0.00")
            Form1.cbAutoScale.Checked = True
        Else
            Form1.txtMaxVoltage.Text = "5.00"
            Form1.txtMinVoltage.Text = "0.00"
            Form1.cbAutoScale.Checked = False
        End If
        ProcessYAxisScale()
    End Sub

End Module
