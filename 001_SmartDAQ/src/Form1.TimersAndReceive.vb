' Runs the serial link, acquisition display and logging of a data-acquisition form from one
' polling timer. SerialPort1_DataReceived queues raw text into rcvQ, and Timer2_Tick hands one
' queued chunk per tick to DataUpdate. DataUpdate splits the text into "<...>" frames, checks the
' optional checksum, passes each good frame to ProcessCommand through the shared rxBuf field, and
' flags acknowledgements. The same tick runs an acknowledged send queue (txStrBuf) with resends
' and a signal-strength meter. Separate tick counters schedule polling commands, graph redraws,
' pin updates, log writes through Timer_LogFile, timed recording and power saving.
Option Explicit On
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timer2 is switched off while the handler runs and is switched back on at the end only while
    ''' cmdConnect does not read "Connect". Each task below has its own counter that is checked
    ''' before it is incremented. After a reset to 0 the counter reads 1 at the next check, so a
    ''' "&gt;= 9" test fires every 9 ticks.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim stmp As String
        Dim buf_i, i As Integer

        Timer2.Enabled = False
        ' Every 100 ticks this shows the seconds since the last sample and the average busy time
        ' per tick in milliseconds (timer_loop collects it at the end of the tick).
        If debugMode Then
            loop_temp = My.Computer.Clock.TickCount
            If timer_cnt >= 100 Then
                timer_cnt = 0
                lblDbgTime.Text = CStr((My.Computer.Clock.TickCount - timer_mSec) / 1000)
                timer_mSec = My.Computer.Clock.TickCount
                lblLoop.Text = CStr(timer_loop / 100)
                timer_loop = 0
            End If
            timer_cnt = timer_cnt + 1
        End If
        ' The queue count is used as a Boolean, so any nonzero count dequeues one chunk. When more
        ' than five chunks are still waiting, process priority is raised to High. It drops back to
        ' AboveNormal once the queue is empty, and pcPriority stops it from being set again on
        ' every tick.
        If rcvQ.Count Then
            If debugMode Then lblRxBuffer.Text = rcvQ.Count.ToString
            DataUpdate(rcvQ.Dequeue())

            If rcvQ.Count > 5 And pcPriority = 0 Then
                pcPriority = 1
                myProcess.PriorityClass = ProcessPriorityClass.High
            End If

        ElseIf rcvQ.Count = 0 And pcPriority = 1 Then
            pcPriority = 0
            myProcess.PriorityClass = ProcessPriorityClass.AboveNormal
        End If

        ' While a send session is active (txBuf_init nonzero), the port is read here directly. A
        ' reply of exactly "#" is an acknowledgement. Any other text goes to DataUpdate, which can
        ' also signal an acknowledgement through rxBuf_ready when txBuf_sent is 1.
        If txBuf_init <> 0 And SerialPort1.IsOpen Then
            If SerialPort1.BytesToRead Then
                stmp = SerialPort1.ReadExisting
                txStrBuf_tmr = 0
                If stmp = "#" Then
                    txBuf_sent = 0
                    rxBuf_ready = 1
                Else
                    DataUpdate(stmp)
                End If
            End If

            ' On an acknowledgement, strength rises by 2 and is held at 100: 97 becomes 99, and 99
            ' goes to the ElseIf and is set to 100. The head of the 10-slot txStrBuf queue is then
            ' sent with its checksum and kept in txStrBuf_old for resends. An empty head ends the
            ' session.
            If rxBuf_ready = 1 Then
                rxBuf_ready = 0
                txStrBuf_old = ""
                txStrBuf_cnt = 0
                If signal_strength <= 98 Then
                    signal_strength = signal_strength + 2
                    lblStrength.Text = CStr(signal_strength) + "%"
                    pbStrength.Value = signal_strength
                ElseIf signal_strength <> 100 Then
                    signal_strength = 100
                    lblStrength.Text = CStr(signal_strength) + "%"
                    pbStrength.Value = signal_strength
                End If

                If txStrBuf(0) <> "" Then
                    stmp = CheckSumXor(txStrBuf(0))
                    SerialPort1.Write(stmp)
                    txBuf_sent = 1
                    txStrBuf_old = stmp
                    txStrBuf_tmr = 0
                    ' Slots 1..9 shift down to 0..8 and slot 9 is cleared, so the queue stays
                    ' packed from slot 0.
                    For buf_i = 0 To 8
                        txStrBuf(buf_i) = txStrBuf(buf_i + 1)
                    Next
                    txStrBuf(9) = ""
                Else
                    txBuf_init = 0
                End If
            Else
                ' With no acknowledgement, after more than 10 ticks waiting on an outstanding
                ' frame, strength drops by 1 and the same frame is resent. After nine resends the
                ' session is dropped, a reset marker is sent to rtbData_Send, and the number in
                ' lblMissData goes up by one. That label must hold numeric text for CDbl.
                txStrBuf_tmr = txStrBuf_tmr + 1
                If txStrBuf_tmr > 10 And txStrBuf_old <> "" Then
                    txStrBuf_tmr = 0
                    If signal_strength > 0 Then
                        'Err signal
                        signal_strength = signal_strength - 1
                        lblStrength.Text = CStr(signal_strength) + "%"
                        pbStrength.Value = signal_strength
                    End If

                    If txStrBuf_cnt < 9 Then
                        txStrBuf_cnt = txStrBuf_cnt + 1
                        SerialPort1.Write(txStrBuf_old)
                        txBuf_sent = 1
                    Else
                        rtbData_Send("(---RESET---)")
                        lblMissData.Text = CStr(CDbl(lblMissData.Text) + 1)
                        txStrBuf_old = ""
                        txStrBuf_cnt = 0
                        txBuf_init = 0
                        rxBuf_ready = 0
                    End If
                End If
            End If
        End If


        ' In mSec mode while the graph runs, a TT0r request is queued every 21 rounds unless
        ' txBufStr already equals "(TT0r)". Otherwise, while tx_set is 0, PCMr is queued every 5
        ' rounds, plus ACMr when a channel is entered.
        If txTimer >= 9 Then
            txTimer = 0
            If cboSecondsStr = "mSec" And graph_run = 1 Then
                If txStream_Timer > 20 Then
                    txStream_Timer = 0
                    If txBufStr <> "(TT0r)" Then
                        TxCommandBuffer("TT0r")
                    End If
                End If
            ElseIf txStream_Timer > 4 And tx_set = 0 Then
                txStream_Timer = 0
                If txtChannel.Text <> "" Then
                    TxCommandBuffer("ACMr")
                End If
                TxCommandBuffer("PCMr")
            End If
            txStream_Timer = txStream_Timer + 1

            ' tx_set is held at 1 around TransmitCommand, and txBufStr is emptied after it is
            ' sent.
            If tx_set = 0 And txBufStr <> "" Then
                tx_set = 1
                TransmitCommand(txBufStr)
                txBufStr = ""
                tx_set = 0
            End If
        End If
        txTimer = txTimer + 1

        ' The counter keeps growing while the conditions fail, so the redraw happens on the first
        ' eligible tick at or after 11. It needs running, not paused, and not the 1 ms period.
        If plotGraph_Timer >= 11 Then
            If plotGraph_set = 0 And graph_ready = 1 And period_1mSec = False AndAlso (cmdRun.Text = "Stop" And cmdPause.Text = "Pause") Then
                Dim ii As Integer
                Dim dd As Double
                plotGraph_set = 1
                ' In graph_mode 2, data_cnt samples of six channels are copied from sgTemp into
                ' sg, and the rest of the plot width is filled with -9999. For example, with
                ' data_cnt 100 and WidthScale 2, indices 100 to 250 get -9999.
                If graph_mode = 2 And period_1mSec = False And data_cnt <> 0 Then
                    For ii = 0 To data_cnt - 1
                        sg(0)(ii) = sgTemp(0)(ii)
                        sg(1)(ii) = sgTemp(1)(ii)
                        sg(2)(ii) = sgTemp(2)(ii)
                        sg(3)(ii) = sgTemp(3)(ii)
                        sg(4)(ii) = sgTemp(4)(ii)
                        sg(5)(ii) = sgTemp(5)(ii)
                    Next
                    For dd = data_cnt To 500 / WidthScale
                        sg(0)(CInt(dd)) = -9999
                        sg(1)(CInt(dd)) = -9999
                        sg(2)(CInt(dd)) = -9999
                        sg(3)(CInt(dd)) = -9999
                        sg(4)(CInt(dd)) = -9999
                        sg(5)(CInt(dd)) = -9999
                    Next
                End If
                PlotGraph()
                plotGraph_Timer = 0
                plotGraph_set = 0
            End If
        End If
        plotGraph_Timer = plotGraph_Timer + 1

        ' Every 13 ticks, digital signals are processed and the checked analog pins show their
        ' latest ADC value with three decimals. pin_update then runs.
        If portTimer >= 13 Then
            portTimer = 0
            ProcessDigitalSignal()


            If txtChannel.Text <> "" Then
                For i = 0 To 5
                    If cbaPinAnalog(i).Checked Then
                        pinStatus(i) = sgLatestADC(i).ToString("0.000")
                        cmdPinStatus(i).Text = pinStatus(i) + "V"
                    End If
                Next
            End If
            pin_update()
        End If
        portTimer = portTimer + 1

        ' A log write needs a non-empty string in at least one of logStr(0..8), saving enabled, no
        ' write already marked by logFile_set, and Log_start at 0.
        If logFile_Timer >= 7 Then
            Dim Log_word As Boolean = True
            For i = 0 To 8
                If logStr(i) <> "" Then
                    Log_word = False
                End If
            Next

            If logFile_set = 0 And EnableSaveFile And Log_word = False And Log_start = 0 Then
                logFile_Timer = 0
                logFile_set = 1

                Timer_LogFile()
            End If
        End If

        ' logFile_Timer advances only while logFile_set is 0.
        If logFile_set = 0 Then
            logFile_Timer = logFile_Timer + 1
        End If

        ' This block runs every LogGraph_cnt + 1 ticks. Log_start is set to 1 once saving is set,
        ' the queue is empty and the run button reads "Run".
        If logGraph_Timer > LogGraph_cnt Then
            logGraph_Timer = 0
            If saveGraph_set = 1 And SaveMode = 1 And period_1mSec = False And Log_start = 0 Then
                SaveGraph()
            End If

            If saveGraph_set = 1 And rcvQ.Count = 0 And cmdRun.Text = "Run" Then
                Log_start = 1
            End If

            ' Times are compared on hour and minute only, so a match holds for the whole minute. A
            ' timed start also sets log_repeat.
            If logMode_startTime And btRecordData.Text = "Waiting..." Then
                If logStartTime.Value.ToString("HHmm") = Now.ToString("HHmm") Then
                    If cmdRun.Text = "Run" Then
                        RunSignal()
                    End If
                    ClearAllSignalBuffer()
                    data_cnt = 0
                    RecordStart()
                    log_repeat = True
                End If
            End If

            ' At the end time, a repeating log goes back to "Waiting..." and turns saving off so
            ' that the next start-time match begins it again. A one-off log is handed to
            ' RecordData instead.
            If logMode_endTime And btRecordData.Text = "Stop" Then
                If logEndTime.Value.ToString("HHmm") = Now.ToString("HHmm") Then
                    If cmdRun.Text = "Stop" Then
                        RunSignal()
                    End If
                    If log_repeat Then
                        btRecordData.Text = "Waiting..."
                        lbLogStatus.Text = "Stop"
                        max_len = 0
                        ErrCount1 = 0
                        Log_start = 1
                        SaveMode = 0
                        EnableSaveFile = False
                        logFile_set = 0
                    Else
                        RecordData()
                    End If
                End If
            End If

        End If
        logGraph_Timer = logGraph_Timer + 1

        ' Every 1000 ticks, power saving is switched on while the form is idle (record button
        ' "Start" or run button "Run") and off otherwise. powerSavingMode makes the calls happen
        ' only on a change.
        If System_Timer >= 1000 Then
            System_Timer = 0
            If btRecordData.Text = "Start" Or cmdRun.Text = "Run" Then
                If powerSavingMode = False Then
                    powerSavingMode = True
                    PowerManager.PowerSaveOn()
                End If
            Else
                If powerSavingMode Then
                    powerSavingMode = False
                    PowerManager.PowerSaveOff()
                End If
            End If
        End If
        System_Timer = System_Timer + 1

        If cmdConnect.Text <> "Connect" Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
            ' On disconnect, stop commands are sent first. The 100 ms pause comes before any
            ' leftover input is discarded and the port is closed. If this fails, ErrDialog1 is
            ' shown unless errDialog_set is nonzero, in which case that flag is just cleared. Exit
            ' Sub skips the debug timing.
            If SerialPort1.IsOpen Then
                Try
                    SerialComm("(PCMd)")
                    SerialComm("(ACMd)")
                    SerialComm("(TT0d)")
                    SerialComm("(ZDMw:3)")


                    System.Threading.Thread.Sleep(100)
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.Close()
                Catch
                    If errDialog_set = 0 Then
                        ErrDialog1()
                    Else
                        errDialog_set = 0
                    End If
                    Exit Sub
                End Try
            End If
        End If
        If debugMode Then
            timer_loop = timer_loop + (My.Computer.Clock.TickCount - loop_temp)
        End If
    End Sub

    ''' <summary>
    ''' The file is opened with OpenOrCreate only to test that it can be written, and it is closed
    ''' before StoreDataIntoFile runs. logStr_cnt is the fill slot and logStr_tmp is the next slot
    ''' to write. While logStr_tmp lags, one slot is written per call; for example, with cnt 3 and
    ''' tmp 1, slot 1 is written and tmp becomes 2.
    ''' </summary>
    Private Sub Timer_LogFile()
        Dim myFile As FileStream
        myFile = New FileStream(SaveFilename, FileMode.OpenOrCreate, FileAccess.Write)
        If myFile.CanWrite Then
            myFile.Close()
            myFile.Dispose()
            If debugMode Then lblDbgLog.Text = logLine_cnt.ToString + ", Len: " + CStr(Len(logStr(0)))
            If logStr_cnt = 0 Then
                logStr_tmp = 0
                StoreDataIntoFile(0)
            Else
                ' When the write index has caught up with the fill index, that slot is written,
                ' slot 9 moves into slot 0, and both indices restart at 0.
                If logStr_cnt <> logStr_tmp Then
                    StoreDataIntoFile(logStr_tmp)
                    logStr_tmp = logStr_tmp + 1
                Else
                    logStr_tmp = logStr_cnt
                    logStr_cnt = 9
                    StoreDataIntoFile(logStr_tmp)
                    logStr(0) = logStr(9)
                    logStr_cnt = 0
                    logStr_tmp = 0
                End If
            End If
            ' A pending Log_skip restarts recording only after the buffer has wrapped back to slot
            ' 0.
            If Log_skip = 1 And logStr_cnt = 0 Then
                Log_skip = 0
                RecordStart()
            End If
        Else
            myFile.Close()
            myFile.Dispose()
        End If
        logFile_Timer = 0
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3_Process()
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Timer4 only raises update_graph for other code to consume.
        update_graph = True
    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim Buffer As String

        ' Data is read here only while checksum_ena is 0; otherwise it stays in the port's input
        ' buffer. This event runs off the UI thread, so it only queues raw text for Timer2_Tick. A
        ' port that Disconnect has just closed has nothing left to read.
        If checksum_ena = 0 Then
            Try
                Buffer = SerialPort1.ReadExisting
                rcvQ.Enqueue(Buffer)
            Catch ex As InvalidOperationException
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses received text into frames. A chunk of 12480 characters or more counts as an overflow:
    ''' it is dropped with any partial frame, signal buffers are cleared and Log_start is set to 1.
    ''' Otherwise the partial tail from the last call is put in front, the text is split on "&lt;",
    ''' each piece is cut at its first "#", and the "&lt;" is put back.
    ''' </summary>
    Public Sub DataUpdate(ByVal Buffer As String)
        Dim Buffer_temp, Buffer_All, Buffer_cnt As String
        Dim Buffer_list() As String
        Dim ii As Integer
        Dim NullErr As Integer

        Buffer_All = Buffer
        rxData_err = 0
        Buffer_temp = ""
        Buffer_cnt = ""

        If debugMode Then
            lblRxSize.Text = CStr(Len(Buffer)) + ", Max:" + CStr(max_len) + ", Er:" + CStr(ErrCount1)
            If Len(Buffer) > max_len Then
                max_len = Len(Buffer)
            End If
        End If

        If Len(Buffer) >= 12480 Then
            ErrCount1 = ErrCount1 + 1
            Buffer = ""
            rxBuf_temp = ""
            Log_start = 1
            ClearAllSignalBuffer()
            If btRecordData.Text = "Stop" Then
                lbLogStatus.Text = "Logging, Er:" + CStr(ErrCount1)
            End If
        Else
            Buffer_All = rxBuf_temp + Buffer_All
            rxBuf_temp = ""
            Buffer_list = Buffer_All.Split(CChar("<"))

            For Each Node As String In Buffer_list
                Buffer_list = Node.Split(CChar("#"))
                If Buffer_list(0) <> "" Then
                    rxBuf = CType("<" + Buffer_list(0), Char())
                    ' A piece without a closing ">" is kept in rxBuf_temp to be joined to the next
                    ' chunk.
                    If rxBuf(rxBuf.Length - 1) = ">" Then
                        NullErr = 0
                        ' Frames shorter than 6 characters are rejected. A "+" sixth from the end
                        ' marks a "<body+XXYY>" frame. XX must be the last two decimal digits of
                        ' the XOR of the body character codes, and YY the last two digits of their
                        ' sum. For example, body "AB" gives XOR 3 and sum 131, so the check is
                        ' "0331". Frames without "+" are accepted without a check.
                        If rxBuf.Length >= 6 Then
                            If rxBuf(rxBuf.Length - 6) = "+" Then
                                Dim rxBuf_add16, rxBuf_xor16 As Integer
                                Dim rxBuf_tmp As UShort
                                rxBuf_add16 = 0
                                rxBuf_xor16 = 0
                                rxBuf_tmp = 65535
                                For ii = 1 To rxBuf.Length - 7
                                    rxBuf_add16 = rxBuf_add16 + Asc(rxBuf(ii))
                                    rxBuf_xor16 = rxBuf_xor16 Xor Asc(rxBuf(ii))
                                Next

                                Dim ibt As Char() = CType(rxBuf_add16.ToString("00"), Char())
                                Buffer_temp = ibt(ibt.Length - 2) + ibt(ibt.Length - 1)
                                ibt = CType(rxBuf_xor16.ToString("00"), Char())
                                Buffer_temp = ibt(ibt.Length - 2) + ibt(ibt.Length - 1) + Buffer_temp

                                Buffer_cnt = rxBuf(rxBuf.Length - 5) + rxBuf(rxBuf.Length - 4) + rxBuf(rxBuf.Length - 3) + rxBuf(rxBuf.Length - 2)

                                If Buffer_temp <> Buffer_cnt Then
                                    NullErr = 1
                                End If

                                ' The "+" is overwritten with ">" so that ProcessCommand sees the
                                ' frame end before the checksum digits.
                                rxBuf(rxBuf.Length - 6) = ">"
                            End If
                        Else
                            NullErr = 1
                        End If

                        ' A good frame also counts as the acknowledgement for an outstanding send.
                        ' A bad one bumps the error count and shows the computed and received
                        ' check values.
                        If NullErr = 0 Then
                            ProcessCommand()
                            If txBuf_sent = 1 Then
                                txBuf_sent = 0
                                rxBuf_ready = 1
                            End If
                        Else
                            rxData_err = 1
                            checksum_err_cnt = checksum_err_cnt + 1
                            TextBox1.Text = Buffer_temp
                            TextBox2.Text = Buffer_cnt
                            TextBox3.Text = "Err count:" + CStr(checksum_err_cnt) + ", Data:" + rxBuf
                        End If
                    Else
                        rxBuf_temp = rxBuf
                    End If
                End If
            Next
        End If

    End Sub

End Class
