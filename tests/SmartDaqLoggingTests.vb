Imports SmartDAQ

' SmartDAQ's logging to files and pictures, with the test playing the board.
Public Class SmartDaqLoggingTests
    Inherits SmartDaqBoard

    ''' <summary>
    ''' The clock ticks give a name used by this instance alone. Its files can then be found and
    ''' deleted with the "*_name.*" pattern in the program's folder.
    ''' </summary>
    Private ReadOnly name As String = "T" & Now.Ticks
    Private ReadOnly folder As String = Global.SmartDAQ.My.MyProject.Application.Info.DirectoryPath

    Public Sub New()
        ' Every test starts connected, with A0 read as analog and ticked for logging.
        Connect()
        form.txtFileName.Text = name
        form.cbaA0.Checked = True
        form.cbA0.Checked = True
    End Sub

    Public Overrides Sub Dispose()
        ' Logging can be in more than one state besides Start, so the button is clicked up to
        ' twice to reach Start.
        If form.btRecordData.Text <> "Start" Then form.btRecordData.PerformClick()
        If form.btRecordData.Text <> "Start" Then form.btRecordData.PerformClick()
        form.cbA0.Checked = False
        form.cbB0.Checked = False
        ' Each mode button cycles, so it is clicked until it is back at its default for the shared
        ' form.
        While form.cmdLogStartMode.Text <> "Normal"
            form.cmdLogStartMode.PerformClick()
        End While
        While form.cmdLogEndMode.Text <> "Unlimited"
            form.cmdLogEndMode.PerformClick()
        End While
        While form.cmdLogForm.Text <> "Text"
            form.cmdLogForm.PerformClick()
        End While
        MyBase.Dispose()
        ' The files are deleted only after the base Dispose has stopped the run.
        For Each file As String In IO.Directory.GetFiles(folder, "*_" & name & ".*")
            IO.File.Delete(file)
        Next
    End Sub

    Private Function LogLines() As String()
        Dim files As String() = IO.Directory.GetFiles(folder, "*_" & name & ".txt")
        If files.Length = 0 Then Return {}
        Try
            ' While the form still holds the file open, reading throws. The empty result makes the
            ' waiting Pump try again.
            Return IO.File.ReadAllText(files(0)).Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
        Catch ex As IO.IOException
            Return {}                                                    ' being written
        End Try
    End Function

    Private Sub Frames(ByVal count As Integer, ByVal frame As String)
        For i As Integer = 1 To count
            board.Reply(frame)
        Next
    End Sub

    <Fact>
    Public Sub TextLogInMSecHasTheHeaderAndOneRowASample()
        ' B0 is logged too. Each frame sets B0 to 1 and a0200 gives A0 2.502 V.
        form.cbB0.Checked = True
        form.btRecordData.PerformClick()
        Assert.Equal("Stop", form.btRecordData.Text)
        RunAt50mSec()
        Frames(6, "<TT0r:A0000|B0001|C0000|a0200>")
        Dim lines As String() = {}
        ' The log needs the header and eight rows before it is stopped and read again.
        Assert.True(BoardPty.Pump(Function() LogLines().Length >= 9, 3000))
        form.btRecordData.PerformClick()
        BoardPty.Pump(Function()
                          lines = LogLines()
                          Return lines.Length >= 9
                      End Function, 3000)
        Assert.Equal("Date" & vbTab & "Time" & vbTab & "[mSec]" & vbTab & "A0(V)" & vbTab & "B0(1/0)" & vbTab, lines(0))
        ' In mSec mode the third column counts samples in milliseconds, 50 apart.
        Assert.Equal({"000", "050"}, {lines(1).Split(vbTab(0))(2), lines(2).Split(vbTab(0))(2)})
        Assert.EndsWith(vbTab & "2.502" & vbTab & "1" & vbTab, lines(lines.Length - 1))
        Assert.Equal(Now.ToString("yyMMdd"), lines(1).Split(vbTab(0))(0))
    End Sub

    <Fact>
    Public Sub TextLogInSecTakesOneRowASecond()
        form.cboSeconds.SelectedItem = "Sec"
        form.btRecordData.PerformClick()
        form.cmdRun.PerformClick()
        ' No frames are sent here, so the value logged comes from the board's ACMr answer, a0200:
        ' 512 × 5 / 1023 = 2.502.
        Assert.True(BoardPty.Pump(Function() LogLines().Length >= 2, 5000))
        form.cmdRun.PerformClick()
        Dim lines As String() = LogLines()
        Assert.Equal("Date" & vbTab & "Time" & vbTab & "A0(V)" & vbTab, lines(0))
        Dim row As String() = lines(1).Split(vbTab(0))
        Assert.Equal(6, row(1).Length)
        Assert.Equal("2.502", row(2))
        ' mSec is put back because the form is shared.
        form.cboSeconds.SelectedItem = "mSec"
    End Sub

    <Fact>
    Public Sub NoTickedPinOrABadDataSizeIsRefused()
        form.cbA0.Checked = False
        Assert.Equal({"No pin is selected to log data."}, Answering(Sub() form.btRecordData.PerformClick()))
        form.cbA0.Checked = True
        form.cmdLogEndMode.PerformClick()
        Assert.Equal("Data Size", form.cmdLogEndMode.Text)
        form.txtLogDataSize.Text = "many"
        Assert.Equal({"Invalid Value!"}, Answering(Sub() form.btRecordData.PerformClick()))
        ' A data size that is not a number is refused and the box is reset to 10000, and logging
        ' does not start.
        Assert.Equal("10000", form.txtLogDataSize.Text)
        Assert.Equal("Start", form.btRecordData.Text)
    End Sub

    <Fact>
    Public Sub DataSizeEndsTheLogAfterThatManyRows()
        ' One click takes the end mode from Unlimited to Data Size.
        form.cmdLogEndMode.PerformClick()
        form.txtLogDataSize.Text = "7"
        form.btRecordData.PerformClick()
        RunAt50mSec()
        ' Twelve frames are more than the seven rows the log needs before it ends on its own. The
        ' file then holds the header and seven rows.
        Frames(12, "<TT0r:A0000|B0000|C0000|a0200>")
        Assert.True(BoardPty.Pump(Function() form.btRecordData.Text = "Start", 5000))
        Assert.Equal(1 + 7, LogLines().Length)
    End Sub

    <Fact>
    Public Sub StartAndEndTimesStartAndStopTheRun()
        form.cmdLogStartMode.PerformClick()
        Assert.Equal("Start Time", form.cmdLogStartMode.Text)
        ' A start time ten minutes ahead leaves the record button at Waiting... until the time is
        ' moved to now.
        form.logStartTime.Value = Now.AddMinutes(10)
        form.cmdLogEndMode.PerformClick()
        form.cmdLogEndMode.PerformClick()
        Assert.Equal("End Time", form.cmdLogEndMode.Text)
        form.logEndTime.Value = Now.AddMinutes(20)
        form.btRecordData.PerformClick()
        BoardPty.Pump(Nothing, 300)
        Assert.Equal("Waiting...", form.btRecordData.Text)
        form.logStartTime.Value = Now
        Assert.True(BoardPty.Pump(Function() form.btRecordData.Text = "Stop", 3000))
        Assert.Equal("Stop", form.cmdRun.Text)
        ' Reaching the end time stops the run, and logging waits for the next start time.
        form.logEndTime.Value = Now
        Assert.True(BoardPty.Pump(Function() form.cmdRun.Text = "Run", 3000))
        Assert.Equal("Waiting...", form.btRecordData.Text)           ' ready for the next start time
        ' The start time is moved ahead again so the log does not start before Dispose.
        form.logStartTime.Value = Now.AddMinutes(10)
    End Sub

    <Fact>
    Public Sub OnceTriggerStartsTheLogOnTheTrigger()
        form.txtTriggerVolt.Text = "2.500"
        form.cbOnTrigger.Checked = True
        form.cboTrigger.SelectedItem = ">"
        form.cmdLogStartMode.PerformClick()
        Assert.Equal("Once Trigger", form.cmdLogStartMode.Text)
        form.btRecordData.PerformClick()
        Assert.Equal("Waiting...", form.btRecordData.Text)
        RunAt50mSec()
        ' a0100 is hex 256, that is 1.251 V, below the trigger, so logging keeps waiting.
        Frames(4, "<TT0r:A0000|B0000|C0000|a0100>")
        BoardPty.Pump(Nothing, 300)
        Assert.Equal("Waiting...", form.btRecordData.Text)
        ' a0300 is hex 768, that is 3.754 V. This starts the log and unticks the trigger.
        Frames(4, "<TT0r:A0000|B0000|C0000|a0300>")
        Assert.True(BoardPty.Pump(Function() form.btRecordData.Text = "Stop", 3000))
        Assert.False(form.cbOnTrigger.Checked)
    End Sub

    <Fact>
    Public Sub BothFormatsWriteAPictureEachSweepAndTextRows()
        form.cmdLogForm.PerformClick()
        ' Two clicks take the format from Text to Both.
        form.cmdLogForm.PerformClick()
        Assert.Equal("Both", form.cmdLogForm.Text)
        form.btRecordData.PerformClick()
        RunAt50mSec()
        ' 520 frames are more than one 500-point sweep, so at least one picture is written.
        Frames(520, "<TT0r:A0000|B0000|C0000|a0200>")
        Assert.True(BoardPty.Pump(Function() IO.Directory.GetFiles(folder, "*_" & name & ".jpg").Length > 0, 10000))
        Assert.True(LogLines().Length > 1)
    End Sub

    <Fact>
    Public Sub SaveGraphWritesAJpegOfTheGraph()
        form.cmdSaveGraph.PerformClick()
        Assert.True(BoardPty.Pump(Function() IO.Directory.GetFiles(folder, "*_" & name & ".jpg").Length > 0, 3000))
        ' Gives the form time to finish writing the picture before it is opened.
        BoardPty.Pump(Nothing, 200)
        Using picture As Image = Image.FromFile(IO.Directory.GetFiles(folder, "*_" & name & ".jpg")(0))
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, picture.RawFormat.Guid)
            ' The saved picture is 5 pixels narrower than the graph group.
            Assert.Equal(form.gbGraph.Width - 5, picture.Width)
        End Using
    End Sub
End Class
