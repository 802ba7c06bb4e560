' Decodes framed replies from the acquisition device, held character by character in rxBuf, where
' rxBuf(1) selects the reply kind and later positions carry fixed-width fields. ProcessCommand
' handles identification replies (model, device ID, firmware) by updating labels and
' adc_resolution. It routes stream frames to ProcessSignals, ProcessAdcSignal or
' ProcessDigitalSignal. Stream frames are read as 6-character records from index 5: a separator, a
' channel letter and four hex digits, with the frame ending at ">". Scaled voltages go into
' sgLatestADC and digital bytes into sgDig as 8-character bit strings, which ProcessDigitalSignal
' maps onto pinStatus, while ProcessTrigger holds plotting back until its condition is met and
' keeps a short pre-trigger history in sgTrigger.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one whole reply from rxBuf, taking each field from the fixed indices that its reply
    ''' kind uses.
    ''' </summary>
    Private Sub ProcessCommand()
        Dim tempStr As String

        ' rxBuf(1) holds the reply's first letter after the opening character; letters other than
        ' Z, T, A and P fall through with no action.
        Select Case rxBuf(1)
#Region "Get Macro Data / Firmware Version"
            Case "Z"
                Select Case rxBuf(2)
                    Case "E"
                        ' The echo is rebuilt as a 6-character string, e.g. rxBuf(3)="0" and
                        ' rxBuf(4)="2" give "<ZE02>", which is the only echo that restarts the run
                        ' through RunSignal.
                        tempStr = "<ZE" + rxBuf(3) + rxBuf(4) + ">"
                        rtbData_Received(tempStr)
                        If tempStr = "<ZE02>" Then
                            cmdRun.Text = "Run"
                            RunSignal()
                        End If
                    Case "M"
                        If rxBuf(3) = "D" Then
                            ' Seven characters from index 6 form the model code; any code other
                            ' than the three listed leaves lblModel unchanged.
                            model = rxBuf(6) & rxBuf(7) & rxBuf(8) & rxBuf(9) & rxBuf(10) & rxBuf(11) & rxBuf(12)
                            Select Case model
                                Case "iCP12v0"
                                    lblModel.Text = "iCP12"
                                Case "iCP12Av"
                                    lblModel.Text = "iCP12A"
                                Case "iCP12As"
                                    lblModel.Text = "iCP12A SubG"
                            End Select
                        End If
                    Case "I"
                        If rxBuf(3) = "D" Then
                            ' Only these two IDs set adc_resolution and device_id_label; any other
                            ' ID leaves the previous values in place.
                            device_id = rxBuf(10) & rxBuf(11) & rxBuf(12)
                            If device_id = "124" Then
                                device_id_label = ""
                                adc_resolution = 10
                            ElseIf device_id = "2A4" Then
                                device_id_label = " [12bit] "
                                adc_resolution = 12
                            End If
                        End If
                    Case "F"
                        If rxBuf(3) = "W" Then
                            'read revision number
                            hw_version = rxBuf(6) & rxBuf(7) & "." & rxBuf(8) & rxBuf(9)
                            ' Each version is two digits, a dot and two digits, e.g. characters 0,
                            ' 1, 2, 5 give "01.25", shown through CType as 1.25; the label text is
                            ' appended to, so the model and ID replies must already have been
                            ' handled.
                            sw_version = rxBuf(10) & rxBuf(11) & "." & rxBuf(12) & rxBuf(13)
                            lblModel.Text = lblModel.Text & device_id_label & " v" & CType(sw_version, Double) & " " & device_mode

                            ' sw_version is a String compared with a Double, so it is converted
                            ' numerically: "01.25" is below 1.3 and takes the error path, which
                            ' also resets the connect button and the menu state.
                            If sw_version < 1.3 Then
                                ErrDialog2()
                                cmdConnect.Text = "Connect"
                                gbMenu()
                            End If
                        End If
                End Select
#End Region
#Region "Stream (Digital + Scale)"
            Case "T"
                If rxBuf(2) = "T" And rxBuf(4) = "r" Then
                    If cmdRun.Text = "Stop" Then
                        ProcessSignals()
                        ' With SaveMode 1 the time is logged for every processed frame, but pin
                        ' states are refreshed and written only when EnableSaveFile is also True.
                        If SaveMode = 1 Then
                            LogTimeNow()
                            If EnableSaveFile = True Then
                                ProcessDigitalSignal()
                                LogData()
                            End If
                        End If
                    End If
                End If
#End Region
#Region "Stream (Analog + Scale)"
            Case "A"
                If rxBuf(2) = "C" And rxBuf(3) = "M" And rxBuf(4) = "r" Then
                    ' update_graph is cleared before processing, so another analog frame reaches
                    ' ProcessSignals only after update_graph is set True again; frames in between,
                    ' or any frame while not running, still refresh sgLatestADC through
                    ' ProcessAdcSignal.
                    If cmdRun.Text = "Stop" And update_graph = True Then
                        update_graph = False
                        ProcessSignals()
                        If SaveMode = 1 Then
                            LogTimeNow()
                            If EnableSaveFile = True Then
                                ProcessDigitalSignal()
                                LogData()
                            End If
                        End If
                    Else
                        ProcessAdcSignal()
                    End If
                End If
#End Region
#Region "Parallel Command Stream"
            Case "P"
                If rxBuf(2) = "C" And rxBuf(3) = "M" And rxBuf(4) = "r" Then
                    'Digital Read
                    Dim j As Integer
                    For j = 0 To 2
                        Dim adcVal As String
                        ' The three digital records sit 6 characters apart, and each byte is the
                        ' two hex digits at 9+6j and 10+6j; e.g. "3A" is 58, binary "111010",
                        ' which CInt and the format pad to "00111010", so index 0 of the string is
                        ' bit 7.
                        adcVal = Convert.ToString(CInt("&H" & rxBuf(9 + (j * 6)) & rxBuf(10 + (j * 6))), 2)
                        adcVal = CInt(adcVal).ToString("00000000")
                        sgDig(j) = adcVal
                    Next
                    ProcessDigitalSignal()
                End If
#End Region
        End Select
        ' Clearing the command letter means a repeated call on the same buffer matches no case
        ' until a new reply is stored.
        rxBuf(1) = Nothing
    End Sub

    ''' <summary>
    ''' Updates sgLatestADC only, leaving graph, trigger and digital state alone; k stops after 96,
    ''' so at most 17 records are read even without a closing "&gt;".
    ''' </summary>
    Sub ProcessAdcSignal()
        Dim k As Integer
        Dim q As Integer
        k = 0
        Do While rxBuf(5 + k) <> ">" And k < 100
            ' Channels a to e and i map to slots 0 to 5; records with any other letter are stepped
            ' over.
            q = -1
            Select Case rxBuf(6 + k)
                Case "a"
                    q = 0
                Case "b"
                    q = 1
                Case "c"
                    q = 2
                Case "d"
                    q = 3
                Case "e"
                    q = 4
                Case "i"
                    q = 5
            End Select
            If q <> -1 Then
                Dim adcVal As Integer
                adcVal = CInt("&H" & rxBuf(7 + k) & rxBuf(8 + k) & rxBuf(9 + k) & rxBuf(10 + k))

                Dim adcScale As Double
                If adc_resolution = 10 Then
                    ' E.g. a 10-bit reading of 0x01FF = 511 with ActualVdd 5 gives 511*5/1023,
                    ' about 2.498 V; if adc_resolution is neither 10 nor 12, adcScale stays 0.
                    adcScale = adcVal * ActualVdd / 1023
                ElseIf adc_resolution = 12 Then
                    adcScale = adcVal * ActualVdd / 4095
                End If

                ' this is if we have the pin as an analog pin. So first generate the ADC.
                sgLatestADC(q) = adcScale
            End If
            k = k + 6
        Loop
    End Sub

    ''' <summary>
    ''' Bits of the three sgDig strings go to pinStatus, where string index 7 is bit 0 and index 0
    ''' is bit 7; an empty string leaves its pins at their previous values.
    ''' </summary>
    Sub ProcessDigitalSignal()
        'process the digital signals
        Dim sgDig_char(8) As Char
        Dim sgDig_temp As String
        If sgDig(0) <> "" Then
            sgDig_temp = sgDig(0)
            sgDig_char = sgDig_temp.ToCharArray  'split characters to individual characters in the string
            ' Byte 0 supplies pins 0 to 4 from bits 0, 1, 2, 3 and 5.
            pinStatus(0) = sgDig_char(7)
            pinStatus(1) = sgDig_char(6)
            pinStatus(2) = sgDig_char(5)
            pinStatus(3) = sgDig_char(4)
            pinStatus(4) = sgDig_char(2)
        End If

        If sgDig(1) <> "" Then
            sgDig_temp = sgDig(1)
            sgDig_char = sgDig_temp.ToCharArray  'split characters to individual characters in the string
            ' Byte 1 feeds pins 6, 7 and 5 from bits 0, 1 and 2.
            pinStatus(6) = sgDig_char(7)
            pinStatus(7) = sgDig_char(6)
            pinStatus(5) = sgDig_char(5)
        End If

        If sgDig(2) <> "" Then
            sgDig_temp = sgDig(2)
            sgDig_char = sgDig_temp.ToCharArray  'split characters to individual characters in the string
            ' Byte 2 gives pins 8 to 10 from bits 0 to 2, and pins 11 and 12 from bits 6 and 7.
            pinStatus(8) = sgDig_char(7)
            pinStatus(9) = sgDig_char(6)
            pinStatus(10) = sgDig_char(5)
            pinStatus(11) = sgDig_char(1)
            pinStatus(12) = sgDig_char(0)
        End If

        Dim p As Integer
        ' This runs after the bit mapping, so each of pins 0 to 5 ticked as analog shows its
        ' latest voltage to three decimals instead of its bit.
        For p = 0 To 5
            If cbaPinAnalog(p).Checked = True Then
                ' this is if we have the pin as an analog pin. So first generate the ADC.
                pinStatus(p) = sgLatestADC(p).ToString("0.000")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uppercase A to C records carry a digital byte for sgDig, while lowercase a to e and i
    ''' records carry an analog value that is scaled, tested by ProcessTrigger and passed to
    ''' ProcessAnalogSignals; graph_ready is 0 during the loop and 1 after it, early exits included.
    ''' </summary>
    Sub ProcessSignals()
        Dim p As Integer
        Dim m As Integer
        Dim q As Integer
        Dim r As Integer
        'this is reset as we begin collecting analog signals
        graph_ready = 0

        'reset rx_cnt as we begin collecting analog signals
        rx_cnt = 0
        ' This snapshot is taken before ProcessTrigger can change data_cnt inside the loop.
        data_cnt_temp = data_cnt

        ' rx_cnt is shared state rather than a local, and this loop itself advances it only for
        ' digital and unrecognised records.
        Do While rxBuf(5 + rx_cnt) <> ">" And rx_cnt < 100
            p = -1
            m = -1
            Select Case rxBuf(6 + rx_cnt)
                Case "a"
                    p = 0
                Case "b"
                    p = 1
                Case "c"
                    p = 2
                Case "d"
                    p = 3
                Case "e"
                    p = 4
                Case "i"
                    p = 5

                Case "A"
                    m = 0
                Case "B"
                    m = 1
                Case "C"
                    m = 2
                Case Else
                    ' A record of any other channel is passed over.
                    rx_cnt = rx_cnt + 6
            End Select
            If m <> -1 Then
                Dim adcVal As String
                ' A digital record uses only its last two hex digits, at 9 and 10, padded to an
                ' 8-character bit string as in the P command.
                adcVal = Convert.ToString(CInt("&H" & rxBuf(9 + rx_cnt) & rxBuf(10 + rx_cnt)), 2)
                adcVal = CInt(adcVal).ToString("00000000")
                sgDig(m) = adcVal
                rx_cnt = rx_cnt + 6
            End If
            If p <> -1 Then
                'This is executed when a legit ADC value is identified.
                'the value is in hex format, and we need to convert this to an 16bit integer.
                'the & sign will give a string of 4-bytes (not number) so we need to convert the string to an int16 number

                Dim adcVal As Integer
                Dim adcScale As Double

                adcVal = CInt("&H" & rxBuf(7 + rx_cnt) & rxBuf(8 + rx_cnt) & rxBuf(9 + rx_cnt) & rxBuf(10 + rx_cnt))

                If adc_resolution = 10 Then
                    adcScale = adcVal * ActualVdd / 1023
                ElseIf adc_resolution = 12 Then
                    adcScale = adcVal * ActualVdd / 4095
                End If

                sgLatestADC(p) = adcScale

                ' A return of -1 means the trigger has not fired, so the rest of the frame is not
                ' plotted.
                r = ProcessTrigger()
                If r = -1 Then
                    Exit Do
                End If

                'Added to fix the Trigger Sampling Off-by-one errors
                If logMode_trigger = 1 And btRecordData.Text = "Waiting..." Then
                    ' The first analog record that passes the trigger starts the armed recording
                    ' and unticks cbOnTrigger, so later frames skip the trigger test.
                    logMode_trigger = 0
                    cbOnTrigger.Checked = False
                    RecordStart()
                End If

                ' A return of -1 from ProcessAnalogSignals also ends the frame early.
                q = ProcessAnalogSignals(p)
                If q = -1 Then
                    Exit Do
                End If
            End If
        Loop
        graph_ready = 1
    End Sub

    ''' <summary>
    ''' Returns -1 while waiting and 0 otherwise; the test runs only with cbOnTrigger ticked,
    ''' data_cnt at 0 and trigger_ready not 2, so after an edge trigger sets trigger_ready to 2 the
    ''' test stays bypassed until that field is reset.
    ''' </summary>
    Function ProcessTrigger() As Integer
        Dim l As Integer
        Dim i As Integer
        Dim j As Integer
        Dim flag As Integer
        Dim temp_name As String
        Dim adcVal As Integer
        Dim n As Double
        Dim n_p As Integer
        Dim tr_chnl As Integer

        If cbOnTrigger.Checked = True Then
            If data_cnt = 0 And trigger_ready <> 2 Then
                'If paused, resume-pause-resume
                trigger_set = 0
                If cmdPause.Text = "Resume" Then flag = -1

                ' A trigger_ready of 0 means not armed: the history is filled with -9999 for
                ' indices 0 to 500/WidthScale+1, e.g. 0 to 101 for WidthScale 5.
                If trigger_ready = 0 Then
                    'Clear the buffer
                    trigger_ready = 1
                    For i = 0 To 5
                        For j = 0 To (500 / WidthScale) + 1
                            sgTrigger(i)(j) = -9999
                        Next
                    Next
                    ' Edge modes start y1_temp0 at 5 for rising and 0 for falling, so the first
                    ' sample cannot count as a crossing unless the threshold lies beyond that
                    ' value.
                    If cboTrigger.Text = "↑" Then
                        y1_temp0 = 5
                    ElseIf cboTrigger.Text = "↓" Then
                        y1_temp0 = 0
                    End If
                End If

                temp_name = cboTriggerChannel.Text
                ' Names outside this list leave tr_chnl at 0; A5 and B2 take slots 4 and 5, which
                ' letters e and i fill.
                If temp_name = "A0" Then
                    tr_chnl = 0
                ElseIf temp_name = "A1" Then
                    tr_chnl = 1
                ElseIf temp_name = "A2" Then
                    tr_chnl = 2
                ElseIf temp_name = "A3" Then
                    tr_chnl = 3
                ElseIf temp_name = "A5" Then
                    tr_chnl = 4
                ElseIf temp_name = "B2" Then
                    tr_chnl = 5
                End If

                ' The frame is rescanned so that n is the trigger channel's value in this frame,
                ' or its last record if the channel appears more than once.
                ProcessAdcSignal()
                n = sgLatestADC(tr_chnl)

                If Not IsNumeric(txtTriggerVolt.Text) Then
                    ' An empty or non-numeric threshold becomes 0 so that CDbl below does not throw.
                    txtTriggerVolt.Text = 0
                End If

                ' Level modes fire when n reaches the threshold, ">" on n >= threshold and "<" on
                ' n <= threshold; firing sets data_cnt to 50/WidthScale + 1, e.g. 11 for
                ' WidthScale 5, which bypasses the test until data_cnt is 0 again.
                If cboTrigger.Text = ">" Then
                    If n < CDbl(txtTriggerVolt.Text) Then
                        flag = -1
                    Else
                        trigger_set = 1
                        data_cnt = 50 / WidthScale + 1
                        flag = 0
                    End If
                ElseIf cboTrigger.Text = "<" Then
                    If n > CDbl(txtTriggerVolt.Text) Then
                        flag = -1
                    Else
                        trigger_set = 1
                        data_cnt = 50 / WidthScale + 1
                        flag = 0
                    End If
                ElseIf cboTrigger.Text = "↑" Then
                    ' y1_temp0 holds the previous frame's value; a rising trigger needs that value
                    ' below the threshold and the current one above it, e.g. threshold 2.5,
                    ' previous 1.8 and now 3.1 fires.
                    If n < y1_temp0 Then
                        y1_temp0 = n
                        flag = -1
                    End If

                    If n > CDbl(txtTriggerVolt.Text) And CDbl(txtTriggerVolt.Text) > y1_temp0 Then
                        trigger_ready = 2
                        trigger_set = 1
                        data_cnt = 50 / WidthScale + 1
                        flag = 0
                    Else
                        y1_temp0 = n
                        flag = -1
                    End If
                ElseIf cboTrigger.Text = "↓" Then
                    ' Falling mode mirrors this: the previous value above the threshold and the
                    ' current one below it.
                    If n > y1_temp0 Then
                        y1_temp0 = n
                        flag = -1
                    End If

                    If n < CDbl(txtTriggerVolt.Text) And CDbl(txtTriggerVolt.Text) < y1_temp0 Then
                        trigger_ready = 2
                        trigger_set = 1
                        data_cnt = 50 / WidthScale + 1
                        flag = 0
                    Else
                        y1_temp0 = n
                        flag = -1
                    End If
                End If

                If flag = -1 Then
                    i = 0
                    ' While waiting, each analog record becomes a pixel row written at index
                    ' 50/WidthScale+1 of its channel's history; a channel seen twice keeps only
                    ' its last record.
                    Do While rxBuf(5 + i) <> ">" And i < 500
                        l = -1
                        Select Case rxBuf(6 + i)
                            Case "a"
                                l = 0
                            Case "b"
                                l = 1
                            Case "c"
                                l = 2
                            Case "d"
                                l = 3
                            Case "e"
                                l = 4
                            Case "i"
                                l = 5
                        End Select
                        If l <> -1 Then
                            'This is executed when a legit ADC value is identified.
                            'the value is in hex format, and we need to convert this to an 16bit integer.
                            'the & sign will give a string of 4-bytes (not number) so we need to convert the string to an int16 number

                            adcVal = CInt("&H" & rxBuf(7 + i) & rxBuf(8 + i) & rxBuf(9 + i) & rxBuf(10 + i))

                            If adc_resolution = 10 Then
                                n = adcVal * ActualVdd / 1023
                            ElseIf adc_resolution = 12 Then
                                n = adcVal * ActualVdd / 4095
                            End If

                            ' Row 1 is the top: e.g. DoubleMinValue 0, DoubleMaxValue 5, n 1.25
                            ' and PictureBox_height 200 give a ratio of 0.25 and a row of 150+1 =
                            ' 151.
                            Dim ratio As Double = (n - DoubleMinValue) / (DoubleMaxValue - DoubleMinValue)
                            n_p = CInt((1 - ratio) * PictureBox_height) + 1
                            sgTrigger(l)(50 / WidthScale + 1) = n_p

                        End If
                        i = i + 6
                    Loop
                    'required activated to fix the repeat signal on left bar
                    For i = 0 To 5
                        ' Shifting every channel left by one moves the sample just written to
                        ' index 50/WidthScale, so indices 0 to 50/WidthScale hold the latest
                        ' pre-trigger frames, oldest first.
                        For j = 0 To 500 / WidthScale
                            sgTrigger(i)(j) = sgTrigger(i)(j + 1)
                        Next
                    Next

                ElseIf flag = 0 Then
                    If trigger_set = 1 Then
                        'Resume is triggered only once
                        trigger_set = 0
                        ' On firing, the history is copied once into sgTemp in graph_mode 2 and
                        ' into sg otherwise, so the trace starts with the pre-trigger samples;
                        ' trigger_set was cleared first, so later passes skip the copy.
                        If graph_mode = 2 Then
                            'History Mode - Real-time
                            For i = 0 To 5
                                For j = 0 To 500 / WidthScale
                                    sgTemp(i)(j) = sgTrigger(i)(j)
                                Next
                            Next
                        Else
                            'Real-time
                            For i = 0 To 5
                                For j = 0 To 500 / WidthScale
                                    sg(i)(j) = sgTrigger(i)(j)
                                Next
                            Next
                        End If
                    End If
                Else
                    trigger_set = 1
                    data_cnt = 50 / WidthScale + 1
                End If
                Return flag
            End If
        End If
        ' This is reached when triggering is off or the test is bypassed, so ProcessSignals
        ' carries on plotting.
        Return 0
    End Function

End Class
