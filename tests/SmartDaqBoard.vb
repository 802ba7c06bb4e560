Imports SmartDAQ

''' <summary>
''' SmartDAQ's shared Form1 with a board that the test plays on its own pty, answering as the
''' program's code reads the board.
''' </summary>
Public MustInherit Class SmartDaqBoard
    Implements IDisposable

    Protected ReadOnly form As Global.SmartDAQ.Form1 = SmartDaqForm.Shown()
    Protected ReadOnly board As New BoardPty()
    Protected firmware As String = "0130"
    Protected wireless As Boolean
    Protected silent As Boolean

    Public Sub New()
        board.Answer = AddressOf Answer
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        If form.cmdRun.Text = "Stop" Then form.cmdRun.PerformClick()
        For Each box As CheckBox In {form.cbaB2, form.cbaA5, form.cbaA3, form.cbaA2, form.cbaA1, form.cbaA0}
            box.Checked = False
        Next
        form.txtTriggerVolt.Text = "0.000"
        form.cbOnTrigger.Checked = False
        If form.cmdSamplingMode.Text = "Single" Then form.cmdSamplingMode.PerformClick()
        form.txtWidthScale.Text = "2"
        Module_Graph.ZoomDec()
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
    Protected Function Connect() As List(Of String)
        form.cboPort.Text = board.SlaveName
        Dim messages As List(Of String) = Answering(Sub() form.cmdConnect.PerformClick())
        BoardPty.Pump(Function() String.IsNullOrEmpty(Module_Functions.txBufStr), 2000)
        connecting = board.Received(300)
        Return messages
    End Function
    Protected connecting As String

    Protected Sub Disconnect()
        form.cmdConnect.PerformClick()
        Assert.True(BoardPty.Pump(Function() Not form.SerialPort1.IsOpen, 3000))
    End Sub

    Protected Function Sent(ByVal ms As Integer) As String
        Return Text.RegularExpressions.Regex.Replace(board.Received(ms), "\((PCMr|ACMr)[^)]*\)", "")
    End Function

    ' Runs at 50 mSec (the port reads once 4800 / 50 = 96 bytes wait), until the first plot after Run
    ' has cleared the buffers.
    Protected Sub RunAt50mSec()
        form.cboPeriod.SelectedItem = "50"
        form.cmdRun.PerformClick()
        For i As Integer = 1 To 4
            board.Reply("<TT0r:A0000|B0000|C0000|a0000|b0000>")
        Next
        Assert.True(BoardPty.Pump(Function() Not Module_Graph.Run_Start, 3000))
    End Sub

End Class
