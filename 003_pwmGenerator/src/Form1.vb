' Drives a PWM generator over a serial port: the user picks a port and connects, and then sliders,
' toggle buttons and free-text lines send parenthesized commands such as "(PM1r:0512)". While
' disconnected, Timer1 rebuilds the port list whenever the number of ports changes; Connect stops
' the timer and Disconnect restarts it. Incoming text is passed to the UI thread and gathered into
' a small frame buffer delimited by "<" and ">". A completed reply whose characters 1–4 spell
' "ZMDr" updates the model label from characters 6–10. Option Strict Off is what lets numbers be
' assigned to Text properties and lets the Vdd text be multiplied directly.
Option Strict Off
Public Class Form1
    Dim txtBuf As String

    Dim tx_step As Short
    ''' <summary>
    ''' Holds the current frame with "&lt;" at index 0, so the payload starts at index 1; only slots
    ''' 0 to 19 are ever written.
    ''' </summary>
    Dim rxBuf(20) As Short
    ''' <summary>
    ''' buf_cnt is the next write index into rxBuf, and rx_set is raised when "&gt;" arrives; both
    ''' persist across reads, so a frame split over several chunks still accumulates.
    ''' </summary>
    Dim buf_cnt As Short
    Dim rx_set As Short
    Dim c As Short
    Dim timer_step As Short
    Dim ComPortCount As Integer

    Public Delegate Sub StringSubPointer(ByVal Buffer As String)

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the list once at startup; Timer1 later replaces it when the port count changes.
        cboPort.Items.AddRange(IO.Ports.SerialPort.GetPortNames())

    End Sub
    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        If SerialPort1.IsOpen = True Then '// disconect com port
            SerialPort1.Close()

            '/ update button caption
            cboPort.Enabled = True
            gbCommandLine.Enabled = False
            gbFreq_Setting.Enabled = False
            gbPWM_Control.Enabled = False

            ' Restarts port polling; ComPortCount keeps its old value, so the list refreshes only
            ' if the count has changed since.
            Timer1.Enabled = True

            cmdConnect.Text = "Connect"
        Else '// connect com port
            ' With no port chosen, or one that is busy or gone, the form stays disconnected.
            Try
                SerialPort1.PortName = cboPort.Text
                SerialPort1.ReadTimeout = 500
                SerialPort1.Open()
            Catch ex As Exception
                MsgBox("Port " & cboPort.Text & " is unavailable", MsgBoxStyle.Critical, "Error Message:")
                Exit Sub
            End Try

            '// update button caption
            cboPort.Enabled = False
            gbCommandLine.Enabled = True
            gbFreq_Setting.Enabled = True
            gbPWM_Control.Enabled = True
            Timer1.Enabled = False
            cmdConnect.Text = "Disconnect"

            'Send
            SerialPort1.Write("(ZMDr)")
            ' These send what the window shows: at the first Connect the form's starting state, 10k
            ' frequency, both outputs "Off", and both duty sliders at 0.
            SerialPort1.Write("(PM1f:" & Format(HScrollBar_Freq.Value, "000") & "k)")
            SerialPort1.Write(If(cmdPWM1_On.Text = "On", "(PM1e)", "(PM1d)"))
            SerialPort1.Write(If(cmdPWM2_On.Text = "On", "(PM2e)", "(PM2d)"))
            ' "0000" pads the duty value, so 512 is sent as "(PM1r:0512)".
            SerialPort1.Write("(PM1r:" & Format(HScrollBar_PWM1.Value, "0000") & ")")
            SerialPort1.Write("(PM2r:" & Format(HScrollBar_PWM2.Value, "0000") & ")")


        End If
    End Sub
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' DataReceived runs off the UI thread, so the text read here is handed to the form thread
        ' before any control is touched. A port that Disconnect has just closed has nothing left
        ' to read.
        Try
            Me.BeginInvoke(New StringSubPointer(AddressOf dataUpdate), SerialPort1.ReadExisting)
        Catch ex As InvalidOperationException
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread through BeginInvoke and consumes one chunk at a time.
    ''' </summary>
    Sub dataUpdate(ByVal Buffer As String)

        Dim i As Short
        For i = 1 To Len(Buffer)
            c = Asc(Mid(Buffer, i, 1))
            ' Only codes 1 to 125 are kept; anything else is skipped without touching the buffer.
            If (c > 0) And (c < 126) Then


                ' The reset comes before the store below, so "<" itself lands at index 0.
                If (Chr(c) = "<") Then
                    buf_cnt = 0
                End If

                ' The flag is only checked after the whole chunk is processed, so characters after
                ' ">" in the same chunk are still appended.
                If (Chr(c) = ">") Then
                    rx_set = 1
                End If


                ' Once 20 characters are held, further input is dropped until the next "<".
                If (buf_cnt < 20) Then
                    rxBuf(buf_cnt) = c
                    buf_cnt = buf_cnt + 1
                End If
            End If

        Next i


        ' For "<ZMDr:ABCDE>", indices 1–4 hold "ZMDr", index 5 is skipped, and indices 6–10 give
        ' "ABCDE".
        If rx_set = 1 Then
            rx_set = 0
            'END
            'this is to detect the return command from MCU
            If Chr(rxBuf(1)) = "Z" And Chr(rxBuf(2)) = "M" And Chr(rxBuf(3)) = "D" And Chr(rxBuf(4)) = "r" Then
                lblModel.Text = "Model: " & Chr(rxBuf(6)) & Chr(rxBuf(7)) & Chr(rxBuf(8)) & Chr(rxBuf(9)) & Chr(rxBuf(10))

            End If


        End If

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If cmdConnect.Text = "Connect" Then '//<-- Looking for serial ports
            ' Only a change in the number of ports triggers a refresh.
            If ComPortCount <> IO.Ports.SerialPort.GetPortNames().Length Then
                ComPortCount = IO.Ports.SerialPort.GetPortNames().Length
                cboPort.Items.Clear()
                cboPort.Items.AddRange(IO.Ports.SerialPort.GetPortNames()) '// Add all the discovered serial ports
                ' Sorting happens before index 0 is chosen, so the first port in sorted order is
                ' preselected.
                cboPort.Sorted = True
                'Update the ComboBox to show the first available serial port.
                If ComPortCount <> 0 Then
                    cboPort.SelectedIndex = 0
                End If
            End If

        End If
    End Sub

    Private Sub HScrollBar_Freq_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_Freq.Scroll
        txtPWM_Frequency.Text = HScrollBar_Freq.Value
        ' After a frequency change both duty ratios are sent again, in the order frequency, PWM1,
        ' PWM2.
        SerialPort1.Write("(PM1f:" & Format(CInt(txtPWM_Frequency.Text), "000") & "k)")
        SerialPort1.Write("(PM1r:" & Format(HScrollBar_PWM1.Value, "0000") & ")")
        SerialPort1.Write("(PM2r:" & Format(HScrollBar_PWM2.Value, "0000") & ")")
    End Sub

    Private Sub HScrollBar_PWM1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_PWM1.Scroll
        txtPWM1_Ratio.Text = HScrollBar_PWM1.Value
        ' Values are scaled to a 0–1023 range: 512 gives 50.0 %, and with Vdd text "5" gives 2.502
        ' V.
        txtPWM1_Percentage.Text = Format((HScrollBar_PWM1.Value / 1023 * 100), "0.0")
        txtPWM1_Volt.Text = Format((HScrollBar_PWM1.Value / 1023 * txtActualVdd.Text), "0.000")
        SerialPort1.Write("(PM1r:" & Format(HScrollBar_PWM1.Value, "0000") & ")")
    End Sub

    Private Sub HScrollBar_PWM2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_PWM2.Scroll
        txtPWM2_Ratio.Text = HScrollBar_PWM2.Value
        txtPWM2_Percentage.Text = Format((HScrollBar_PWM2.Value / 1023 * 100), "0.0")
        txtPWM2_Volt.Text = Format((HScrollBar_PWM2.Value / 1023 * txtActualVdd.Text), "0.000")
        SerialPort1.Write("(PM2r:" & Format(HScrollBar_PWM2.Value, "0000") & ")")
    End Sub

    Private Sub cmdPWM1_On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPWM1_On.Click
        If cmdPWM1_On.Text = "Off" Then
            cmdPWM1_On.Text = "On"
            cmdPWM1_On.BackColor = Color.Lime
            SerialPort1.Write("(PM1e)")
        Else
            cmdPWM1_On.Text = "Off"
            cmdPWM1_On.BackColor = Color.Red
            SerialPort1.Write("(PM1d)")
        End If
    End Sub

    Private Sub cmdPWM2_On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPWM2_On.Click
        If cmdPWM2_On.Text = "Off" Then
            cmdPWM2_On.Text = "On"
            cmdPWM2_On.BackColor = Color.Lime
            SerialPort1.Write("(PM2e)")
        Else
            cmdPWM2_On.Text = "Off"
            cmdPWM2_On.BackColor = Color.Red
            SerialPort1.Write("(PM2d)")
        End If
    End Sub

    Private Sub btnSend1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend1.Click
        ' Text goes out exactly as typed, so the user must supply the full parenthesized command.
        SerialPort1.Write(txtLine1.Text)
    End Sub

    Private Sub btnSend2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend2.Click
        SerialPort1.Write(txtLine2.Text)
    End Sub

    Private Sub btnSend3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend3.Click
        SerialPort1.Write(txtLine3.Text)
    End Sub

    Private Sub cboPWM1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPWM1.CheckedChanged
        ' Only checking the box acts; it sets the midpoint 512. Setting Value in code does not
        ' raise Scroll, so the displays and the command are updated here.
        If cboPWM1.Checked = True Then
            HScrollBar_PWM1.Value = 512
            txtPWM1_Ratio.Text = HScrollBar_PWM1.Value
            txtPWM1_Percentage.Text = Format((HScrollBar_PWM1.Value / 1023 * 100), "0.0")
            txtPWM1_Volt.Text = Format((HScrollBar_PWM1.Value / 1023 * txtActualVdd.Text), "0.000")
            SerialPort1.Write("(PM1r:" & Format(HScrollBar_PWM1.Value, "0000") & ")")
        End If
    End Sub

    Private Sub cboPWM2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPWM2.CheckedChanged
        If cboPWM2.Checked = True Then
            HScrollBar_PWM2.Value = 512
            txtPWM2_Ratio.Text = HScrollBar_PWM2.Value
            txtPWM2_Percentage.Text = Format((HScrollBar_PWM2.Value / 1023 * 100), "0.0")
            txtPWM2_Volt.Text = Format((HScrollBar_PWM2.Value / 1023 * txtActualVdd.Text), "0.000")
            SerialPort1.Write("(PM2r:" & Format(HScrollBar_PWM2.Value, "0000") & ")")
        End If
    End Sub
End Class
