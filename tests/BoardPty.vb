Imports System.Runtime.InteropServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test's own board: a pseudo-terminal whose slave the program opens as its serial port. It
''' keeps what the program writes, answers its commands through Answer when that is set, and
''' writes the replies a test gives it.
''' </summary>
Public NotInheritable Class BoardPty
    Implements IDisposable

    <DllImport("libc")> Private Shared Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function read(ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function write(ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function close(ByVal fd As Integer) As Integer
    End Function

    Private ReadOnly master As Integer
    Public ReadOnly SlaveName As String
    ''' <summary>When set, gives the reply to each "(...)" command the program writes, or Nothing.</summary>
    Public Answer As Func(Of String, String)
    Private ReadOnly log As New Text.StringBuilder()
    Private taken As Integer
    Private running As Boolean = True

    Public Sub New()
        master = posix_openpt(&H2 Or &H100 Or &H800) ' O_RDWR | O_NOCTTY | O_NONBLOCK
        grantpt(master)
        unlockpt(master)
        SlaveName = Marshal.PtrToStringAnsi(ptsname(master))
        Dim reader As New Threading.Thread(AddressOf Listen)
        reader.IsBackground = True
        reader.Start()
    End Sub

    Private Sub Listen()
        Dim buf(4095) As Byte
        Dim pending As String = ""
        While running
            Dim n As Integer = read(master, buf, New IntPtr(buf.Length)).ToInt32()
            If n <= 0 Then
                Threading.Thread.Sleep(1)
                Continue While
            End If
            Dim chunk As String = Text.Encoding.ASCII.GetString(buf, 0, n)
            SyncLock log
                log.Append(chunk)
            End SyncLock
            pending &= chunk
            Dim ending As Integer = pending.IndexOf(")")
            While ending >= 0
                Dim command As String = pending.Substring(0, ending + 1)
                pending = pending.Substring(ending + 1)
                Dim answerer As Func(Of String, String) = Answer
                If answerer IsNot Nothing Then
                    Dim frame As String = answerer(command.Substring(Math.Max(0, command.IndexOf("("))))
                    If frame IsNot Nothing Then Reply(frame)
                End If
                ending = pending.IndexOf(")")
            End While
        End While
    End Sub

    ''' <summary>
    ''' What the program writes from now until it has been quiet for 50 ms, waiting up to ms for it
    ''' to begin and half a second more for it to end.
    ''' </summary>
    Public Function Received(Optional ByVal ms As Integer = 500) As String
        Dim until As Date = Now.AddMilliseconds(ms)
        Dim latest As Date = until.AddMilliseconds(500)
        Dim seen As Integer = taken
        Do
            Pump()
            SyncLock log
                If log.Length > seen Then
                    seen = log.Length
                    until = Now.AddMilliseconds(50)
                End If
            End SyncLock
        Loop While Now < until AndAlso Now < latest
        SyncLock log
            Dim got As String = log.ToString(taken, seen - taken)
            taken = seen
            Return got
        End SyncLock
    End Function

    Public Sub Reply(ByVal frame As String)
        Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(frame)
        write(master, bytes, New IntPtr(bytes.Length))
    End Sub

    ''' <summary>Runs the forms' messages (timers, BeginInvoke) until the condition holds.</summary>
    Public Shared Function Pump(Optional ByVal condition As Func(Of Boolean) = Nothing, Optional ByVal ms As Integer = 20) As Boolean
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            If condition IsNot Nothing AndAlso condition() Then Return True
            Threading.Thread.Sleep(2)
        Loop While Now < until
        Return condition Is Nothing OrElse condition()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        running = False
        Threading.Thread.Sleep(5)
        close(master)
    End Sub
End Class

Public Module FormInput
    Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    ''' <summary>Moves a scroll bar as a user's drag does: the value, then its Scroll event.</summary>
    Public Sub ScrollTo(ByVal bar As ScrollBar, ByVal value As Integer)
        bar.Value = value
        GetType(ScrollBar).GetMethod("OnScroll", Hidden).Invoke(bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, value)})
    End Sub

    ''' <summary>A click as a user's: MouseDown, held for ms while the forms run, Click, MouseUp.</summary>
    Public Sub Press(ByVal target As Control, Optional ByVal ms As Integer = 0)
        Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)
        GetType(Control).GetMethod("OnMouseDown", Hidden).Invoke(target, {mouse})
        BoardPty.Pump(Nothing, ms)
        GetType(Control).GetMethod("OnClick", Hidden).Invoke(target, {EventArgs.Empty})
        GetType(Control).GetMethod("OnMouseUp", Hidden).Invoke(target, {mouse})
    End Sub

    ''' <summary>Runs action, answering every message box it shows with OK; the boxes' texts.</summary>
    Public Function Answering(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", Hidden).GetValue(box)))
                        box.DialogResult = DialogResult.OK
                    End If
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
        End Try
        Return texts
    End Function
End Module
