' Records sampled pin values as tab-separated text logs and captures the graph as JPEG images. It
' also holds the form's handlers for logging modes, pin names, pull-ups and the reference voltage.
' RecordStart arms a run and builds the column header, and LogTimeNow then resets the counters and
' writes that header once. LogData appends one row per sample to the in-memory logStr blocks, and
' StoreDataIntoFile flushes a block either synchronously or through FileStreamWrite's asynchronous
' write. The logFile_set and logFile_Timer fields are shared with the flush path: they are raised
' while an asynchronous write is pending and cleared when EndWriteCallback or a synchronous write
' finishes.
Imports System.Threading
Imports System.Text
Imports System.Threading.Thread
Imports System.Xml
Imports Microsoft.VisualBasic
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Delegate Sub StringSubPointer(ByVal Buffer As String)

    ''' <summary>
    ''' Toggles SaveMode between 0 and 1 on each call. In Graphic form only the flag flips;
    ''' otherwise starting builds the text-file header and stopping turns file saving off.
    ''' UpdateLogStatus runs at the end in every case.
    ''' </summary>
    Public Sub RecordStart()
        Log_skip = 0

        If cmdLogForm.Text = "Graphic" Then
            If SaveMode = 0 Then
                SaveMode = 1


            Else
                SaveMode = 0
            End If

        Else
            '===============================
            '=====Record data set up======
            '===============================

            If SaveMode = 0 Then
                SaveMode = 1

                ' Thirteen column labels, one per pin index 0 to 12. Pins 0 to 5 are tagged (V)
                ' when set as analog and (1/0) otherwise, and pins 6 to 12 are digital unless the
                ' two type buttons turn pins 9 and 10 into PWM columns.
                Dim str As String()
                ReDim str(12)
                For i As Integer = 0 To 5
                    If cbaPinAnalog(i).Checked Then
                        str(i) = txtPinName(i).Text & "(V)"
                    Else
                        str(i) = txtPinName(i).Text & "(1/0)"
                    End If

                Next

                For i As Integer = 6 To 12
                    str(i) = txtPinName(i).Text & "(1/0)"
                Next
                If cmdTypeC1.Text = "PWM" Then
                    str(9) = txtPinName(9).Text & "(PWM)"
                End If
                If cmdTypeC2.Text = "PWM" Then
                    str(10) = txtPinName(10).Text & "(PWM)"
                End If

                EnableSaveFile = True
                Dim t As Date = Now
                ' The date column is captured once here as yyMMdd plus a tab, and every row
                ' LogData writes in this run reuses it.
                DateNow = t.ToString("yyMMdd") & vbTab

                Dim header As String
                ' Millisecond logging adds an extra [mSec] column, which matches the offset field
                ' LogData writes in mSec mode. For example, with pin 0 analog and pin 3 digital
                ' selected, the header is Date, Time, [mSec], name0(V), name3(1/0), each followed
                ' by a tab.
                If cboSecondsStr = "mSec" Then
                    header = "Date" & vbTab & "Time" & vbTab & "[mSec]" & vbTab
                Else
                    header = "Date" & vbTab & "Time" & vbTab
                End If

                ' The check boxes are copied into RecordInputSelected and locked, so the set of
                ' columns cannot change mid-run. LogData reads the same array, which keeps each
                ' row aligned with this header.
                For i As Integer = 0 To 12 'input name header
                    RecordInputSelected(i) = inputcheck(i).Checked
                    inputcheck(i).Enabled = False
                    If RecordInputSelected(i) Then
                        header = header & str(i) & vbTab
                    End If
                Next
                header = header & vbNewLine
                FileHeader = header

            Else
                SaveMode = 0
                EnableSaveFile = False
                ' Stopping also clears logFile_set, the flag FileStreamWrite raises while an
                ' asynchronous write is outstanding.
                logFile_set = 0
            End If
        End If
        UpdateLogStatus()

    End Sub
    ''' <summary>
    ''' Acts only when Log_start is 1, and clears it, so the body runs once per run. It resets every
    ''' counter and the ten logStr buffers, and seeds the stepped timestamp Now_tmp from the clock.
    ''' It also picks the graph image name and LogGraph_cnt, and when file saving is on it creates
    ''' the text file with the header prepared by RecordStart.
    ''' </summary>
    Private Sub LogTimeNow()
        If Log_start = 1 Then
            Log_start = 0

            mSecLog_cnt = 0

            saveGraph_mSec = 0
            saveGraph_tmp = 0

            logGraph_Timer = 0
            Now_tmp = Now
            Now_tmp2 = Now_tmp

            logLine_cnt = 0
            logLine_TotalCnt = 0
            logStr_cnt = 0
            For i As Integer = 0 To 9
                logStr(i) = ""
            Next

            '----------Graph name setting
            LogGraph_cnt = 31
            ' Periods of 5 ms or less get an image name that includes saveGraph_tmp as a
            ' three-digit index, starting at 000.
            If cboSecondsStr = "mSec" And CInt(cboPeriod.Text) <= 5 Then
                SaveGraphname = My.Application.Info.DirectoryPath & "\" & Now_tmp2.ToString("yyyyMMdd_HHmmss") & "_" & saveGraph_tmp.ToString("000") & "_" & txtFileName.Text & ".jpg"
                LogGraph_cnt = 31
            Else
                SaveGraphname = My.Application.Info.DirectoryPath & "\" & Now_tmp2.ToString("yyyyMMdd_HHmmss") & "_" & txtFileName.Text & ".jpg"
                If cboSecondsStr = "mSec" Then
                    LogGraph_cnt = 31
                ElseIf cboSecondsStr = "Sec" Then
                    ' LogGraph_cnt scales with the period. In Sec mode a period of 2 gives 31 * 2
                    ' = 62, and in Min mode a period of 1 gives 30 * 60 * 1 = 1800; mSec periods
                    ' keep 31.
                    LogGraph_cnt = 31 * CInt(cboPeriod.Text)
                ElseIf cboSecondsStr = "Min" Then
                    LogGraph_cnt = 30 * 60 * CInt(cboPeriod.Text)
                End If
            End If

            If EnableSaveFile Then
                Dim FirstLine As String
                FirstLine = FileHeader
                ' The name is built from Now_tmp, and block 0 of logStr is later appended to this
                ' same file by StoreDataIntoFile without repeating the header.
                SaveFilename = My.Application.Info.DirectoryPath & "\" & Now_tmp.ToString("yyyyMMdd_HHmmss") & "_" & txtFileName.Text & ".txt"
                Dim sw As StreamWriter
                ' Opened in append mode, so an existing file of the same name is extended rather
                ' than replaced.
                sw = New StreamWriter(SaveFilename, True)
                sw.Write(FirstLine)
                sw.Close()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds one tab-separated row for the current sample and appends it to the active logStr
    ''' block. It does nothing once CheckDataSize has set Log_skip. The time column comes from
    ''' Now_tmp, which is advanced in fixed steps rather than read from the clock on every row.
    ''' </summary>
    Sub LogData()
        If Log_skip = 1 Then
            Exit Sub
        End If

        Dim str As String
        str = ""

        TimeNow = Now
        If cboSecondsStr = "mSec" Then
            ' In mSec mode the counter counts rows within one second. With a period of 20 ms, 1000
            ' / 20 = 50, so rows carry offsets 000, 020 ... 980, and the 51st row resets the
            ' counter to 0 and moves Now_tmp on by one second.
            If mSecLog_cnt >= 1000 / CInt(cboPeriodStr) Then
                mSecLog_cnt = 0
                Now_tmp = Now_tmp.AddSeconds(1)
            End If
            str = DateNow & Now_tmp.ToString("HHmmss") & vbTab & Format(mSecLog_cnt * CInt(cboPeriodStr), "000") & vbTab

            mSecLog_cnt = mSecLog_cnt + 1

        ElseIf cboSecondsStr = "Sec" Then
            Now_tmp = Now_tmp.AddSeconds(1)
            ' Sec mode steps Now_tmp one second per row and snaps it to the real clock only when
            ' the clock is more than 5 seconds ahead. Min mode does the same per minute with a 2
            ' minute limit, and writes 00 as the seconds.
            If DateDiff(DateInterval.Second, Now_tmp, TimeNow) > 5 Then
                Now_tmp = TimeNow
            End If
            str = DateNow & Now_tmp.ToString("HHmmss") & vbTab
        ElseIf cboSecondsStr = "Min" Then
            Now_tmp = Now_tmp.AddMinutes(1)
            If DateDiff(DateInterval.Minute, Now_tmp, TimeNow) > 2 Then
                Now_tmp = TimeNow
            End If
            str = DateNow & Now_tmp.ToString("HHmm") & "00" & vbTab
        End If

        Dim str1 As String

        For i As Integer = 0 To 12
            If RecordInputSelected(i) = True Then
                str1 = ""
                ' Digital pins write 1 or 0, and leave an empty field for any other status. Pins
                ' typed On or Off write the latest ADC reading with three decimals, and pins 9 and
                ' 10 in PWM mode write the stored PWM ratio. Every selected pin still gets a
                ' trailing tab, so an empty value keeps the columns in place.
                If pinType(i) = "Input" Or pinType(i) = "Output" Then
                    If pinStatus(i) = "1" Then
                        str1 = "1"
                    ElseIf pinStatus(i) = "0" Then
                        str1 = "0"
                    End If
                ElseIf pinType(i) = "On" Or pinType(i) = "Off" Then
                    str1 = sgLatestADC(i).ToString("0.000")
                ElseIf i = 9 And pinType(i) = "PWM" Then
                    str1 = pwm2Ratio
                ElseIf i = 10 And pinType(i) = "PWM" Then
                    str1 = pwm1Ratio
                End If
                str = str & str1 & vbTab
            End If
        Next

        ' Each logStr block holds at most 10000 rows. The next row opens block logStr_cnt + 1,
        ' restarts the line count at 1 and records Now_tmp in LogTime, so StoreDataIntoFile can
        ' name that block's file. Row 10001 therefore becomes row 1 of block 1.
        If logLine_cnt >= 10000 Then
            logLine_cnt = 1
            logStr_cnt = logStr_cnt + 1

            LogTime(logStr_cnt) = Now_tmp
        Else
            logLine_cnt = logLine_cnt + 1
        End If

        str = str & vbNewLine
        logStr(logStr_cnt) += str

        CheckDataSize()

    End Sub
    ''' <summary>
    ''' Counts only in Data Size end mode. When the total rows reach the number in txtLogDataSize
    ''' (10000 by default from the end-mode button), Log_skip is set, and LogData adds no rows until
    ''' RecordStart resets it to 0.
    ''' </summary>
    Private Sub CheckDataSize()
        If Log_DataSize Then
            logLine_TotalCnt = logLine_TotalCnt + 1
            If logLine_TotalCnt >= CInt(txtLogDataSize.Text) Then
                Log_skip = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes block cnt out of logStr and empties it before writing. Block 0 appends to the file
    ''' LogTimeNow already created with the header, while later blocks get a new name from their
    ''' LogTime stamp with the header prepended. mSec mode writes asynchronously through
    ''' FileStreamWrite; other modes write synchronously and clear logFile_set and logFile_Timer at
    ''' once.
    ''' </summary>
    Sub StoreDataIntoFile(ByVal cnt As Integer)
        Dim str As String
        str = logStr(cnt)
        logStr(cnt) = ""
        If cnt <> 0 Then
            SaveFilename = My.Application.Info.DirectoryPath & "\" & LogTime(cnt).ToString("yyyyMMdd_HHmmss") & "_" & txtFileName.Text & ".txt"
            str = FileHeader & str
        End If
        If cboSecondsStr = "mSec" Then

            FileStreamWrite(str)
        Else
            Dim sw As StreamWriter
            sw = New StreamWriter(SaveFilename, True)

            sw.Write(str)
            sw.Close()

            logFile_set = 0
            logFile_Timer = 0
        End If

    End Sub
    ''' <summary>
    ''' Appends the text to SaveFilename through a FileStream opened with FileShare.None and
    ''' asynchronous I/O. The text is ASCII-encoded, so characters outside ASCII become question
    ''' marks. The position moves to the end so existing content is kept, and logFile_set stays 1
    ''' until EndWriteCallback closes the stream, which the State object carries until then.
    ''' </summary>
    Sub FileStreamWrite(ByVal str As String)
        Dim writeDone As New ManualResetEvent(False)

        Dim encodedText() As Byte = Encoding.ASCII.GetBytes(str)

        Dim outFile As New FileStream(SaveFilename, FileMode.OpenOrCreate, FileAccess.ReadWrite, _
                         FileShare.None, 4096, True)

        outFile.Position = outFile.Length

        logFile_Timer = 0
        logFile_set = 1

        Dim ar As IAsyncResult = outFile.BeginWrite(encodedText, 0, encodedText.Length, _
        AddressOf EndWriteCallback, New State(outFile, encodedText, writeDone))

    End Sub


    ''' <summary>
    ''' Runs when BeginWrite completes, normally on a thread-pool thread, so it updates logFile_set
    ''' and logFile_Timer off the UI thread. EndWrite rethrows any error from the write here, and
    ''' closing the stream releases the file for the next flush.
    ''' </summary>
    Private Sub EndWriteCallback(ByVal asyncResult As IAsyncResult)
        Dim asyncStateObject As State = DirectCast(asyncResult.AsyncState, State)
        Dim outFile As FileStream = asyncStateObject.FStream
        outFile.EndWrite(asyncResult)

        outFile.Close()
        outFile.Dispose()

        logFile_Timer = 0
        logFile_set = 0

    End Sub
    ''' <summary>
    ''' Compares the bytes read back with those written. On a full match it reports the file name
    ''' and signals the event held in State; on the first mismatch it closes the stream without
    ''' signalling.
    ''' </summary>
    Private Shared Sub EndReadCallback _
        (ByVal asyncResult As IAsyncResult)
        Dim asyncStateObject As State = _
            DirectCast(asyncResult.AsyncState, State)
        Dim numBytesRead As Integer = _
            asyncStateObject.FStream.EndRead(asyncResult)

        For i As Integer = 0 To numBytesRead - 1
            If asyncStateObject.ReadArray(i) <> _
                asyncStateObject.WriteArray(i) Then
                Console.WriteLine("Error writing data.")
                asyncStateObject.FStream.Close()
                Exit Sub
            End If
        Next


        Console.WriteLine( _
            "The data was written to {0} and verified.", _
            asyncStateObject.FStream.Name)

        asyncStateObject.FStream.Close()
        asyncStateObject.ManualEvent.Set()

    End Sub
    ''' <summary>
    ''' Cycles the start-mode button Normal → Once Trigger → Start Time → Normal, where Once Trigger
    ''' is offered only when cbOnTrigger is checked and is otherwise skipped. Both flags are cleared
    ''' first so only the newly shown mode is flagged, and the start-time picker is visible just for
    ''' Start Time.
    ''' </summary>
    Private Sub cmdLogStartMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogStartMode.Click

        logMode_trigger = 0
        logMode_startTime = False
        If cmdLogStartMode.Text = "Normal" Then
            If cbOnTrigger.Checked Then
                cmdLogStartMode.Text = "Once Trigger"
                logMode_trigger = 1
            Else
                cmdLogStartMode.Text = "Start Time"
            End If

        ElseIf cmdLogStartMode.Text = "Once Trigger" Then
            cmdLogStartMode.Text = "Start Time"
        ElseIf cmdLogStartMode.Text = "Start Time" Then
            cmdLogStartMode.Text = "Normal"
        End If
        If cmdLogStartMode.Text = "Start Time" Then
            logStartTime.Visible = True
            logMode_startTime = True

        Else
            logStartTime.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Cycles the end-mode button Unlimited → Data Size → End Time → Unlimited. Entering Data Size
    ''' enables the size box with 10000 and sets Log_DataSize for CheckDataSize. Leaving it disables
    ''' the box and shows ---, so the row limit never applies in the other two modes.
    ''' </summary>
    Private Sub cmdLogEndMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogEndMode.Click
        logMode_endTime = False
        If cmdLogEndMode.Text = "Unlimited" Then
            cmdLogEndMode.Text = "Data Size"
            txtLogDataSize.Enabled = True
            txtLogDataSize.Text = "10000"
            Log_DataSize = True
        ElseIf cmdLogEndMode.Text = "Data Size" Then
            cmdLogEndMode.Text = "End Time"
            txtLogDataSize.Enabled = False
            txtLogDataSize.Text = "---"
            Log_DataSize = False
        ElseIf cmdLogEndMode.Text = "End Time" Then
            cmdLogEndMode.Text = "Unlimited"
        End If
        If cmdLogEndMode.Text = "End Time" Then
            logEndTime.Visible = True
            logMode_endTime = True

        Else
            logEndTime.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Cycles Text → Graphic → Both → Text. Entering Graphic forces continuous graph mode 2, sets
    ''' the width scale to 2 and calls ZoomDec when it is not 1, locks the display group and arms
    ''' saveGraph_set. Both keeps those settings, and only returning to Text clears saveGraph_set
    ''' and unlocks the display group.
    ''' </summary>
    Private Sub cmdLogForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogForm.Click
        If cmdLogForm.Text = "Text" Then
            cmdLogForm.Text = "Graphic"
            graph_mode = 2
            cmdGraphMode.Text = ">------"
            cmdGraphMode.Enabled = False
            cmdSamplingMode.Text = "Continuous"
            plotGraph_Timer = 0
            If CDbl(txtWidthScale.Text) <> 1 Then
                txtWidthScale.Text = 2
                ZoomDec()
            End If


            gbDisplay.Enabled = False

            saveGraph_set = 1
            saveGraph_cnt = 0
            saveGraph_mSec = 0


        ElseIf cmdLogForm.Text = "Graphic" Then
            cmdLogForm.Text = "Both"
        ElseIf cmdLogForm.Text = "Both" Then
            cmdLogForm.Text = "Text"
            saveGraph_set = 0
            gbDisplay.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' The image name is set before the thread starts because SaveGraph reads it from the shared
    ''' SaveGraphname field. The capture and JPEG encode then run on a separate thread.
    ''' </summary>
    Private Sub cmdSaveGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveGraph.Click

        SaveGraphname = My.Application.Info.DirectoryPath & "\" & Now().ToString("yyyyMMdd_HHmmss") & "_" & txtFileName.Text & ".jpg"
        Dim myThread As New System.Threading.Thread(AddressOf SaveGraph)
        myThread.Start()

    End Sub


    ''' <summary>
    ''' Grabs the graph with copyRect, clones it and saves the clone as JPEG, then disposes both
    ''' bitmaps.
    ''' </summary>
    Private Sub SaveGraph()
        Dim tmpGraph As System.Drawing.Image
        Dim copied As Bitmap = copyRect(PictureBox1)

        tmpGraph = CType(copied.Clone(), System.Drawing.Image)

        tmpGraph.Save(SaveGraphname, System.Drawing.Imaging.ImageFormat.Jpeg)
        tmpGraph.Dispose()
        copied.Dispose()

    End Sub
    ''' <summary>
    ''' Copies pixels from PictureBox1's window device context with BitBlt, rather than redrawing
    ''' the graph. The bitmap is sized from gbGraph less 5 by 3 pixels, and the source is read at a
    ''' negative offset.
    ''' </summary>
    Private Function copyRect(ByVal src As PictureBox) As Bitmap
        ' create src Graphics object
        Dim graphicObj1 As Graphics = PictureBox1.CreateGraphics

        ' create destination Bitmap object
        Dim bm As New Bitmap(gbGraph.Width - 5, gbGraph.Height - 3, graphicObj1)

        ' create destination Graphics object
        Dim g As Graphics = Graphics.FromImage(bm)

        ' extract handles to source and destination DC's
        Dim srcHdc As IntPtr = graphicObj1.GetHdc
        Dim destHdc As IntPtr = g.GetHdc

        ' invoke API Bitblt function
        BitBlt(destHdc, 0, 0, gbGraph.Width - 5, gbGraph.Height - 3, srcHdc, -40, -22, &HCC0020)

        ' create res Bitmap object
        Dim res As Bitmap = CType(bm.Clone(), Bitmap)

        ' release GDI handles and free resources
        graphicObj1.ReleaseHdc(srcHdc)
        ' Both device contexts must be released before the Graphics objects are disposed. The
        ' clone taken above keeps the image after g and bm are gone.
        g.ReleaseHdc(destHdc)
        graphicObj1.Dispose()
        g.Dispose()
        bm.Dispose()

        ' return res Bitmap
        Return res
    End Function


    ''' <summary>
    ''' Periods under 5 ms (1 or 2 in mSec mode) set period_1mSec and force graph mode 1, while
    ''' longer mSec periods re-enable the graph-mode button. Sec and Min leave the button unchanged
    ''' here.
    ''' </summary>
    Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
        LabelTime()
        period_1mSec = False
        If cboSeconds.Text = "mSec" Then
            If CInt(cboPeriod.Text) < 5 Then
                period_1mSec = True
                graph_mode = 1
                GraphMode()

            Else
                cmdGraphMode.Enabled = True
            End If
        End If

    End Sub

    Private Sub cboSeconds_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeconds.SelectedIndexChanged
        cboSeconds_Selected()
    End Sub
    ''' <summary>
    ''' Rebuilds the period list for the chosen unit: 1, 2, 5, 10 and 20 always, plus 50 to 500 for
    ''' mSec, 30 for Sec, and 30 and 60 for Min. Index 0 picks 1, so in mSec mode period_1mSec ends
    ''' True and graph mode 1 is forced, with the trigger group enabled.
    ''' </summary>
    Sub cboSeconds_Selected()
        cboPeriod.Items.Clear()
        cboPeriod.Items.Add("1")
        cboPeriod.Items.Add("2")
        cboPeriod.Items.Add("5")
        cboPeriod.Items.Add("10")
        cboPeriod.Items.Add("20")
        If cboSeconds.Text = "mSec" Then
            cboPeriod.Items.Add("50")
            cboPeriod.Items.Add("100")
            cboPeriod.Items.Add("200")
            cboPeriod.Items.Add("500")
        ElseIf cboSeconds.Text = "Sec" Then
            cboPeriod.Items.Add("30")
        ElseIf cboSeconds.Text = "Min" Then
            cboPeriod.Items.Add("30")
            cboPeriod.Items.Add("60")
        End If
        ' After Clear the index is -1, so setting it to 0 also raises
        ' cboPeriod_SelectedIndexChanged. That handler runs LabelTime and the same period checks
        ' before the lines below repeat them.
        cboPeriod.SelectedIndex = 0

        LabelTime()
        period_1mSec = False
        If cboSeconds.Text = "mSec" Then
            If CInt(cboPeriod.Text) < 5 Then
                period_1mSec = True
            End If
            gbTrigger.Enabled = True
            graph_mode = 1
            GraphMode()
        Else
            cmdGraphMode.Enabled = True
        End If

    End Sub
    Private Sub btnSend1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend1.Click
        SendCmd1()

    End Sub
    Private Sub btnSend2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend2.Click
        SendCmd2()

    End Sub
    Private Sub btnSend3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend3.Click
        SendCmd3()

    End Sub

    Private Sub cmdPWMcontrol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPWMcontrol.Click
        pwmControl.Show()
        pwmControl.Activate()
    End Sub

    Private Sub cmdSDcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSDcard.Click
        SD_Card.Show()
        SD_Card.Activate()
    End Sub

    Private Sub lbHidePanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbHidePanel.Click
        HidePanel()
    End Sub

    ''' <summary>
    ''' Enabling sends PUBe and then PUBw:11111111 through TxCommandBuffer, in that order; disabling
    ''' sends PUBd. The button text names the action the next click will take.
    ''' </summary>
    Private Sub cmdPullUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPullUp.Click

        If cmdPullUp.Text = "Enable" Then
            cmdPullUp.Text = "Disable"

            TxCommandBuffer("PUBe")

            TxCommandBuffer("PUBw:11111111")

        Else
            cmdPullUp.Text = "Enable"
            TxCommandBuffer("PUBd")
        End If

    End Sub

    ''' <summary>
    ''' Edit unlocks the 13 pin name boxes. Save writes them to Settings.xml as a Table of Pin
    ''' elements, each holding Pin_id and Pin_name, replacing any existing file; it then relocks the
    ''' boxes and copies names 0 to 5 to the graph labels. The path is relative, so the file lands
    ''' in the process's current directory, not the application folder used for logs.
    ''' </summary>
    Private Sub btnPortEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPortEdit.Click
        If btnPortEdit.Text = "Edit" Then
            btnPortEdit.Text = "Save"
            btnPortReset.Visible = True
            For i As Integer = 0 To 12
                txtPinName(i).BackColor = Color.White
                txtPinName(i).ReadOnly = False
            Next
        ElseIf btnPortEdit.Text = "Save" Then
            Dim settings As New XmlTextWriter("Settings.xml", Encoding.UTF8)

            btnPortEdit.Text = "Edit"
            btnPortReset.Visible = False
            settings.WriteStartDocument(True)
            settings.Formatting = Formatting.Indented
            settings.Indentation = 2

            'write one node for each pin
            settings.WriteStartElement("Table")
            For i As Integer = 0 To 12
                createNode(CStr(i), txtPinName(i).Text, settings)
            Next

            settings.WriteEndElement()
            settings.WriteEndDocument()

            'write it!
            settings.Close()

            'cleanup
            For i As Integer = 0 To 12
                txtPinName(i).BackColor = SystemColors.Control
                txtPinName(i).ReadOnly = True
            Next

            For i As Integer = 0 To 5
                txtPinName_Graph(i).Text = txtPinName(i).Text

            Next

        End If

    End Sub
    ''' <summary>
    ''' Writes one Pin element with its id and name children. The caller owns the writer and closes
    ''' it after the loop.
    ''' </summary>
    Private Sub createNode(ByVal pID As String, ByVal pName As String, ByVal writer As XmlTextWriter)
        writer.WriteStartElement("Pin")
        writer.WriteStartElement("Pin_id")
        writer.WriteString(pID)
        writer.WriteEndElement()
        writer.WriteStartElement("Pin_name")
        writer.WriteString(pName)
        writer.WriteEndElement()
        writer.WriteEndElement()

    End Sub

    ''' <summary>
    ''' Restores the default names from pinName into the boxes only; nothing is written until Save
    ''' is clicked.
    ''' </summary>
    Private Sub btnPortReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPortReset.Click
        For i As Integer = 0 To 12
            txtPinName(i).Text = pinName(i)
        Next

    End Sub

    Private Sub cbAutoScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAutoScale.Click
        AutoScale_Process()
    End Sub

    ''' <summary>
    ''' Switching to the RA3 reference sets 4.096 V and sends AVPe, and switching back sends AVPd
    ''' and sets 5.000 V. ActualVdd is then parsed from the box, so it matches the displayed value.
    ''' </summary>
    Private Sub cbVref_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbVref.CheckedChanged

        If cbVref.Checked Then
            txtVDDlabel.Text = "RA3 Vref   [V]:"
            txtActualVdd.Text = "4.096"
            Module_Functions.TxCommandBuffer("AVPe")
        Else
            txtVDDlabel.Text = "Actual VDD [V]:"
            Module_Functions.TxCommandBuffer("AVPd")
            txtActualVdd.Text = "5.000"
        End If
        ActualVdd = CDbl(txtActualVdd.Text)
    End Sub

    ''' <summary>
    ''' Clears the checksum error count and its display box.
    ''' </summary>
    Private Sub cmdResetErr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetErr.Click
        checksum_err_cnt = 0

        TextBox3.Text = ""
    End Sub

    ''' <summary>
    ''' Only toggles the button text between Stop and Run.
    ''' </summary>
    Private Sub cmdRtbStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRtbStop.Click
        If cmdRtbStop.Text = "Stop" Then
            cmdRtbStop.Text = "Run"
        Else
            cmdRtbStop.Text = "Stop"
        End If

    End Sub

    Private Class State

        ' This class is used to track the file stream

        ' and data during both the write and read operation.

        Private fStreamValue As FileStream
        Private writeArrayValue As Byte()
        Private readArrayValue As Byte()
        Private manualEventValue As ManualResetEvent

        Sub New(ByVal aStream As FileStream, _
            ByVal anArray As Byte(), _
            ByVal manualEvent As ManualResetEvent)
            fStreamValue = aStream
            writeArrayValue = anArray
            manualEventValue = manualEvent
            ' Sized to match the written bytes, so EndReadCallback can compare the two arrays
            ' index by index; an empty write array gives an empty buffer.
            ReDim readArrayValue(anArray.Length - 1)

        End Sub
        Public ReadOnly Property FStream() As FileStream
            Get
                Return fStreamValue
            End Get
        End Property
        Public ReadOnly Property WriteArray() As Byte()
            Get
                Return writeArrayValue
            End Get
        End Property
        Public ReadOnly Property ReadArray() As Byte()
            Get
                Return readArrayValue
            End Get
        End Property
        Public ReadOnly Property ManualEvent() As ManualResetEvent
            Get
                Return manualEventValue
            End Get
        End Property

    End Class


End Class
