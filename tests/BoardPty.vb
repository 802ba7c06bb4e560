Imports System.Runtime.InteropServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test's own board: a pseudo-terminal whose slave the program opens as its serial port. The
''' test reads what the program wrote and writes the board's replies.
''' </summary>
Public NotInheritable Class BoardPty
    Implements IDisposable

    <DllImport("libc", SetLastError:=True)> Private Shared Function posix_openpt(ByVal flags As Integer) As Integer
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

    Public Sub New()
        master = posix_openpt(&H2 Or &H100 Or &H800) ' O_RDWR | O_NOCTTY | O_NONBLOCK
        grantpt(master)
        unlockpt(master)
        SlaveName = Marshal.PtrToStringAnsi(ptsname(master))
    End Sub

    ''' <summary>
    ''' What the program writes from now until it has been quiet for 50 ms, waiting up to ms for it to
    ''' begin and half a second more for it to end.
    ''' </summary>
    Public Function Received(Optional ByVal ms As Integer = 500) As String
        Dim got As New Text.StringBuilder()
        Dim buf(4095) As Byte
        Dim until As Date = Now.AddMilliseconds(ms)
        Dim latest As Date = until.AddMilliseconds(500)
        Do
            Pump()
            Dim n As Integer = read(master, buf, New IntPtr(buf.Length)).ToInt32()
            If n > 0 Then
                got.Append(Text.Encoding.ASCII.GetString(buf, 0, n))
                until = Now.AddMilliseconds(50)
            End If
        Loop While Now < until AndAlso Now < latest
        Return got.ToString()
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
        close(master)
    End Sub
End Class

Public Module FormInput
    ''' <summary>Moves a scroll bar as a user's drag does: the value, then its Scroll event.</summary>
    Public Sub ScrollTo(ByVal bar As ScrollBar, ByVal value As Integer)
        bar.Value = value
        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, value)})
    End Sub
End Module
