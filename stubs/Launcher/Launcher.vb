' Stand-in for the Windows serial behaviour that Mono lacks (see README): runs a program's exe in
' a new AppDomain based in the exe's folder, after patching SerialPort there with Harmony.
'   mono Launcher.exe <Program.exe> [arguments]
Module Launcher

    Function Main(ByVal args As String()) As Integer
        Dim exe As String = IO.Path.GetFullPath(args(0))
        Dim setup As New AppDomainSetup()
        setup.ApplicationBase = IO.Path.GetDirectoryName(exe)
        setup.ConfigurationFile = exe & ".config"
        Dim domain As AppDomain = AppDomain.CreateDomain(IO.Path.GetFileNameWithoutExtension(exe), Nothing, setup)
        Dim patches As SerialPatches = CType(domain.CreateInstanceFromAndUnwrap(GetType(SerialPatches).Assembly.Location, GetType(SerialPatches).FullName), SerialPatches)
        patches.Install(IO.Path.GetDirectoryName(GetType(SerialPatches).Assembly.Location))
        Return domain.ExecuteAssembly(exe, args.Skip(1).ToArray())
    End Function

End Module

''' <summary>Lives in the program's domain: patches SerialPort there and raises DataReceived.</summary>
Public Class SerialPatches
    Inherits MarshalByRefObject

    Private Shared ReadOnly parityReplace As New ConditionalWeakTable(Of SerialPort, StrongBox(Of Byte))
    Private Shared ReadOnly threshold As New ConditionalWeakTable(Of SerialPort, StrongBox(Of Integer))
    ' A pty holds about 4 KB unread: a threshold above that counts as reached when it is full.
    Private Const PtyFull As Integer = 4000

    Public Sub Install(ByVal launcherFolder As String)
        AddHandler AppDomain.CurrentDomain.AssemblyResolve,
            Function(sender, e)
                Dim path As String = IO.Path.Combine(launcherFolder, New AssemblyName(e.Name).Name & ".dll")
                Return If(IO.File.Exists(path), Assembly.LoadFrom(path), Nothing)
            End Function
        Patch()
        Dim raiser As New Threading.Thread(AddressOf RaiseDataReceived)
        raiser.IsBackground = True
        raiser.Start()
    End Sub

    Private Sub Patch()
        Dim harmony As New HarmonyLib.Harmony("stubs.launcher")
        Dim port As Type = GetType(SerialPort)
        Dim prefix = Function(name As String) New HarmonyLib.HarmonyMethod(GetType(SerialPatches).GetMethod(name, BindingFlags.Static Or BindingFlags.NonPublic))
        harmony.Patch(port.GetProperty("ParityReplace").GetSetMethod(), prefix("SetParityReplace"))
        harmony.Patch(port.GetProperty("ParityReplace").GetGetMethod(), prefix("GetParityReplace"))
        harmony.Patch(port.GetProperty("ReceivedBytesThreshold").GetSetMethod(), prefix("SetThreshold"))
        harmony.Patch(port.GetProperty("ReceivedBytesThreshold").GetGetMethod(), prefix("GetThreshold"))
        harmony.Patch(port.GetMethod("ReadExisting"), prefix("ReadExisting"))
        harmony.Patch(GetType(Process).GetMethod("Start", {GetType(String)}), prefix("StartAddress"))
        harmony.Patch(GetType(Drawing.Image).GetMethod("Save", {GetType(String), GetType(Drawing.Imaging.ImageFormat)}), prefix("SaveImage"))
    End Sub

    Private Shared Function SetParityReplace(ByVal __instance As SerialPort, ByVal value As Byte) As Boolean
        parityReplace.GetOrCreateValue(__instance).Value = value
        Return False
    End Function

    Private Shared Function GetParityReplace(ByVal __instance As SerialPort, ByRef __result As Byte) As Boolean
        Dim box As StrongBox(Of Byte) = Nothing
        __result = If(parityReplace.TryGetValue(__instance, box), box.Value, CByte(63))
        Return False
    End Function

    Private Shared Function SetThreshold(ByVal __instance As SerialPort, ByVal value As Integer) As Boolean
        If value <= 0 Then Throw New ArgumentOutOfRangeException("value")
        threshold.GetOrCreateValue(__instance).Value = value
        Return False
    End Function

    Private Shared Function GetThreshold(ByVal __instance As SerialPort, ByRef __result As Integer) As Boolean
        Dim box As StrongBox(Of Integer) = Nothing
        __result = If(threshold.TryGetValue(__instance, box), box.Value, 1)
        Return False
    End Function

    ' Windows returns "" when nothing waits; Mono would block for ReadTimeout and throw.
    Private Shared Function ReadExisting(ByVal __instance As SerialPort, ByRef __result As String) As Boolean
        If __instance.IsOpen AndAlso __instance.BytesToRead = 0 Then
            __result = ""
            Return False
        End If
        Return True
    End Function

    ' A web address goes to the desktop's browser through xdg-open.
    Private Shared Function StartAddress(ByVal fileName As String, ByRef __result As Process) As Boolean
        If fileName.StartsWith("http://") OrElse fileName.StartsWith("https://") Then
            __result = Process.Start("xdg-open", fileName)
            Return False
        End If
        Return True
    End Function

    ' MONO_IOMAP maps the programs' "folder\name" paths for streams but not for Image.Save.
    Private Shared Sub SaveImage(ByRef __0 As String)
        __0 = __0.Replace("\"c, "/"c)
    End Sub

    ' Mono never raises DataReceived: raise it for each open SerialPort field of each open form
    ' when new bytes have come and BytesToRead has reached the port's threshold.
    Private Sub RaiseDataReceived()
        Dim onDataReceived As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim argsCtor As ConstructorInfo = GetType(SerialDataReceivedEventArgs).GetConstructors(BindingFlags.Instance Or BindingFlags.NonPublic)(0)
        Dim chars As Object = argsCtor.Invoke({SerialData.Chars})
        Dim seen As New Dictionary(Of SerialPort, Integer)
        Do
            Threading.Thread.Sleep(2)
            Try
                For Each port As SerialPort In OpenPorts()
                    Dim waiting As Integer = port.BytesToRead
                    Dim before As Integer = 0
                    seen.TryGetValue(port, before)
                    If waiting > 0 AndAlso waiting <> before AndAlso waiting >= Math.Min(port.ReceivedBytesThreshold, PtyFull) Then
                        onDataReceived.Invoke(port, {chars})
                        waiting = If(port.IsOpen, port.BytesToRead, 0)
                    End If
                    seen(port) = waiting
                Next
            Catch ex As Exception
                ' A port closed or a form opened meanwhile: look again.
            End Try
        Loop
    End Sub

    Private Shared Function OpenPorts() As List(Of SerialPort)
        Dim ports As New List(Of SerialPort)
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Dim t As Type = form.GetType()
            While t IsNot Nothing
                For Each field As FieldInfo In t.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    Dim port As SerialPort = TryCast(field.GetValue(form), SerialPort)
                    If port IsNot Nothing AndAlso port.IsOpen AndAlso Not ports.Contains(port) Then ports.Add(port)
                Next
                t = t.BaseType
            End While
        Next
        Return ports
    End Function

End Class
