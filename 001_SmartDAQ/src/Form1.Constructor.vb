' Sets up the form's construction and disposal, and gives its fields their starting values: a
' table of 16-bit constants, the current process, two tick-count timestamps, several false flags,
' and fixed-size string and date arrays.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form still disposes even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

    Private crcTable As UInt16() = { _
        &H0, &H1021, &H2042, &H3063, &H4084, &H50A5, &H60C6, &H70E7, _
        &H8108, &H9129, &HA14A, &HB16B, &HC18C, &HD1AD, &HE1CE, &HF1EF, _
        &H1231, &H210, &H3273, &H2252, &H52B5, &H4294, &H72F7, &H62D6, _
        &H9339, &H8318, &HB37B, &HA35A, &HD3BD, &HC39C, &HF3FF, &HE3DE, _
        &H2462, &H3443, &H420, &H1401, &H64E6, &H74C7, &H44A4, &H5485, _
        &HA56A, &HB54B, &H8528, &H9509, &HE5EE, &HF5CF, &HC5AC, &HD58D, _
        &H3653, &H2672, &H1611, &H630 _
    }
    Private myProcess As Process = Process.GetCurrentProcess()
    ''' <summary>
    ''' Both timestamps take the millisecond tick count when the form is constructed.
    ''' </summary>
    Private timer_mSec As Integer = My.Computer.Clock.TickCount
    Private loop_temp As Integer = My.Computer.Clock.TickCount
    Private log_repeat As Boolean = False
    Private powerSavingMode As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds four strings (indices 0–3), and the two log
    ''' arrays below hold eleven each.
    ''' </summary>
    Private sgDig As String() = New String(3) {}
    Private logStr As String() = New String(10) {}
    Private LogTime As DateTime() = New DateTime(10) {}
    Private Log_DataSize As Boolean = False
    Private logMode_endTime As Boolean = False
End Class
