Imports SmartDAQ

' SmartDAQ with a board: connect, pins, the stream and its graph, trigger, wireless. The test plays
' the board on its own pty, answering as the program's code reads the board.
Public Class SmartDaqBoardTests
    Implements IDisposable

    Private ReadOnly form As Global.SmartDAQ.Form1 = SmartDaqForm.Shown()
    Private ReadOnly board As New BoardPty()
    Private firmware As String = "0130"
    Private wireless As Boolean
    Private silent As Boolean

    Public Sub New()
        board.Answer = AddressOf Answer
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form.cmdRun.Text = "Stop" Then form.cmdRun.PerformClick()
        For Each box As CheckBox In {form.cbaB2, form.cbaA5, form.cbaA3, form.cbaA2, form.cbaA1, form.cbaA0}
            box.Checked = False
        Next
        form.cbOnTrigger.Checked = False
        If form.cmdConnect.Text = "Disconnect" Then Disconnect()
        board.Dispose()
    End Sub

    Private Function Answer(ByVal command As String) As String
        Dim body As String = command.Trim("("c, ")"c)
        If silent Then Return Nothing
        If wireless Then
            If body = "0000" Then Return Nothing
            body = body.Substring(0, body.LastIndexOf("+"c))
        End If
        Dim frame As String
        Select Case body
            Case "ZMDr" : frame = "<ZMDr:iCP12v0>"
            Case "ZIDr" : frame = "<ZIDr:0000124>"
            Case "ZFWr" : frame = "<ZFWr:0100" & firmware & ">"
            Case "PCMr" : frame = "<PCMr:A0001|B0002|C0080>"
            Case "ACMr" : frame = "<ACMr:a0200>"
            Case "ZDMw:1" : Return Nothing
            Case Else : Return "#"
        End Select
        Return If(wireless, Signed(frame), frame)
    End Function

    ' A frame with the "+XXSS" suffix of the wireless link: XOR, then sum, last two digits.
    Private Shared Function Signed(ByVal frame As String) As String
        Dim x, s As Integer
        For Each ch As Char In frame.Substring(1, frame.Length - 2)
            x = x Xor AscW(ch)
            s += AscW(ch)
        Next
        Return frame.Substring(0, frame.Length - 1) & "+" & (x Mod 100).ToString("00") & (s Mod 100).ToString("00") & ">"
    End Function

    ' Connects, and waits until the command queued at the end of connecting (PCMe) has gone out.
    Private Function Connect() As List(Of String)
        form.cboPort.Text = board.SlaveName
        Dim messages As List(Of String) = Answering(Sub() form.cmdConnect.PerformClick())
        BoardPty.Pump(Function() String.IsNullOrEmpty(Module_Functions.txBufStr), 2000)
        connecting = board.Received(300)
        Return messages
    End Function
    Private connecting As String

    Private Sub Disconnect()
        form.cmdConnect.PerformClick()
        Assert.True(BoardPty.Pump(Function() Not form.SerialPort1.IsOpen, 3000))
    End Sub

    Private Function Sent(ByVal ms As Integer) As String
        Return Text.RegularExpressions.Regex.Replace(board.Received(ms), "\((PCMr|ACMr)[^)]*\)", "")
    End Function

    ' Runs at 50 mSec (the port reads once 4800 / 50 = 96 bytes wait), until the first plot after Run
    ' has cleared the buffers.
    Private Sub RunAt50mSec()
        form.cboPeriod.SelectedItem = "50"
        form.cmdRun.PerformClick()
        For i As Integer = 1 To 4
            board.Reply("<TT0r:A0000|B0000|C0000|a0000|b0000>")
        Next
        Assert.True(BoardPty.Pump(Function() Not Module_Graph.Run_Start, 3000))
    End Sub

    <Fact>
    Public Sub UsbConnectShowsTheModelAndDisconnectTellsTheBoard()
        Assert.Empty(Connect())
        Assert.Equal("iCP12 v1.3 (USB Mode)", form.lblModel.Text)
        Assert.Equal(921600, form.SerialPort1.BaudRate)
        Assert.Equal({"mSec", "Sec", "Min"}, form.cboSeconds.Items.Cast(Of String)())
        Assert.StartsWith("(0000)(ZDMw:1)(ZMDr)(ZIDr)(ZFWr)(PCMd)(ACMd)(TT0d)(PPAw:iiiixixx)", connecting)
        Disconnect()
        Assert.EndsWith("(PCMd)(ACMd)(TT0d)(ZDMw:3)", board.Received().Replace("(PCMr)", ""))
        Assert.Equal("Connect", form.cmdConnect.Text)
    End Sub

    <Fact>
    Public Sub AnOldFirmwareIsRefused()
        firmware = "0125"
        Assert.Equal({"Please Update the iCP12 Firmware to iCP12_DAQv1.3"}, Connect())
        Assert.False(form.SerialPort1.IsOpen)
        Assert.Equal("Connect", form.cmdConnect.Text)
        Assert.EndsWith("(ZFWr)", connecting)
    End Sub

    <Fact>
    Public Sub NoBoardAndNoPortAreReported()
        silent = True
        Assert.Equal({"Device not found!", "Please reconnect"}, Connect())
        form.SerialPort1.Close()
        form.cboPort.Text = "/dev/ttyNone"
        Assert.Equal({"Port /dev/ttyNone is unavailable"}, Answering(Sub() form.cmdConnect.PerformClick()))
    End Sub

    <Fact>
    Public Sub ABoardThatGoesAwayIsReported()
        Connect()
        board.Dispose()
        Dim messages As List(Of String) = Answering(
            Sub()
                form.cmdTypeA0.PerformClick()
                BoardPty.Pump(Function() form.cmdConnect.Text = "Connect", 3000)
            End Sub)
        Assert.Equal({"Port " & board.SlaveName & " is Disconnected"}, messages)
    End Sub

    <Fact>
    Public Sub PinButtonsSendTheirCommandsAndPortRecordsShowThePins()
        Connect()
        form.cmdTypeA0.PerformClick()
        form.cmdStatusA0.PerformClick()
        form.cmdTypeC6.PerformClick()
        Assert.Equal("(RA0o)(RA01)(RC6o)", Sent(500))
        form.cmdTypeA0.PerformClick()
        Assert.True(BoardPty.Pump(Function() form.cmdStatusB1.Text = "High" AndAlso form.cmdStatusC7.Text = "High", 5000))
        Assert.Equal("Low", form.cmdStatusB0.Text)
        Assert.Equal("High", form.cmdStatusA0.Text)    ' A0 reads 1 as an input again
        form.cmdTypeC6.PerformClick()
    End Sub

    <Fact>
    Public Sub AnalogBoxesSelectChannelsAndRunStreamsTheGraph()
        Connect()
        form.cbaA0.Checked = True
        form.cbaA1.Checked = True
        Assert.Equal("(ACMe:a)(ACMe:ab)", Sent(500))
        Assert.Equal({"A0", "A1"}, form.cboTriggerChannel.Items.Cast(Of String)())
        Assert.True(form.txtA1_Graph.Visible)
        RunAt50mSec()
        Assert.Equal("(PPAw:aaiixixx)(PPBw:xxixxxxx)(ACMe:ab)(PCMe)(TT0t:050m)(TT0r)", Sent(500))
        For t As Integer = 0 To 13                                       ' the last ones may stay unread
            board.Reply(String.Format("<TT0r:A0000|B0000|C0000|a{0:X4}|b0100>", t * 100))
        Next
        Assert.True(BoardPty.Pump(Function() Module_Functions.data_cnt >= 10, 3000))
        Assert.Equal(0.978, Module_Functions.sgVolt(0)(2), 3)           ' 200 of 1023 at 5 V
        Assert.Equal(1.251, Module_Functions.sgVolt(1)(9), 3)
        form.cmdRun.PerformClick()
        Assert.Contains("(TT0d)", Sent(500))
    End Sub

    <Fact>
    Public Sub TheTriggerWaitsForItsEdgeAndKeepsThePreTriggerTrace()
        Connect()
        form.cbaA0.Checked = True
        form.txtTriggerVolt.Text = "2.500"
        form.cbOnTrigger.Checked = True
        form.cboTrigger.SelectedItem = ChrW(&H2191)                     ' rising
        RunAt50mSec()
        For Each level As Integer In {100, 300, 400, 200, 100, 400, 300, 200}
            board.Reply(String.Format("<TT0r:A0000|B0000|C0000|a{0:X4}>", level))
        Next
        BoardPty.Pump(Nothing, 500)
        Assert.Equal(0, Module_Functions.data_cnt)                       ' below 2.5 V: no rising edge yet
        For Each level As Integer In {700, 800, 900, 1000}
            board.Reply(String.Format("<TT0r:A0000|B0000|C0000|a{0:X4}>", level))
        Next
        Assert.True(BoardPty.Pump(Function() Module_Functions.data_cnt >= 52, 1000), Module_Functions.data_cnt.ToString())
        Dim shown As Integer()() = If(Module_Graph.graph_mode = 2, Module_Functions.sgTemp, Module_Functions.sg)
        Assert.NotEqual(-9999, shown(0)(49))                             ' the held pre-trigger trace
    End Sub

    <Fact>
    Public Sub WirelessCommandsCarryChecksumsAndLostRepliesAreCounted()
        wireless = True
        Assert.Empty(Connect())
        Assert.Equal("iCP12 v1.3 (Wireless Mode)", form.lblModel.Text)
        Assert.Equal({"Sec", "Min"}, form.cboSeconds.Items.Cast(Of String)())
        board.Received()
        form.cmdGrnLED.PerformClick()
        Assert.Equal("(RB41+2149)", Sent(1000))
        silent = True
        form.cmdGrnLED.PerformClick()
        Assert.True(BoardPty.Pump(Function() form.lblMissData.Text = "1", 10000))
        Assert.True(form.pbStrength.Value < 100)
        Assert.True(form.SerialPort1.IsOpen)
        silent = False
        form.DataUpdate("<ACMr:a0200+0000>")
        Assert.StartsWith("Err count:1", form.TextBox3.Text)
    End Sub
End Class
