' Runs a serial-port panel that sets pin directions and levels on the device at the other end of
' the port, and shows the levels and voltages the device reports back. Each button and check box
' writes a short command wrapped in parentheses. Timer1 alternates between querying the three
' digital ports and querying the pins marked analog. Replies arrive on the port's worker thread
' and are passed to the UI thread by BeginInvoke. dataUpdate then assembles them into '<...>'
' frames in the shared rxBuf and repaints the same buttons the user clicks. The analog check boxes
' form a chain that is checked in the order A0, A1, A2, A3, A5, B2 and unchecked in reverse, and
' the bulk port buttons depend on the CheckedChanged handlers firing when code changes Checked.
Imports System.IO.Ports
Public Class Form1
    Dim txtBuf As String
    Dim tx_step As Int16
    ''' <summary>
    ''' Holds character codes, not characters, of the frame being assembled. '&lt;' lands at index
    ''' 0, and writes stop at index 19 because buf_cnt must stay below 20.
    ''' </summary>
    Dim rxBuf(20) As Int16
    ''' <summary>
    ''' Next write index into rxBuf. Each '&lt;' resets it to 0. It keeps its value between calls,
    ''' so a frame split across two reads continues where the first read stopped.
    ''' </summary>
    Dim buf_cnt As Int16
    ''' <summary>
    ''' Set to 1 when a '&gt;' is stored, and cleared back to 0 before the frame is decoded in the
    ''' same call, so it never carries over from one chunk to the next.
    ''' </summary>
    Dim rx_set As Int16
    ''' <summary>
    ''' Code of the character being scanned. Only dataUpdate reads or writes it, and each call
    ''' finishes its scan before it recurses.
    ''' </summary>
    Dim c As Int16
    ''' <summary>
    ''' Phase counter for Timer1. It starts at 0 by default and then alternates between 1 and 2.
    ''' </summary>
    Dim timer_step As Int16
    ''' <summary>
    ''' Count of port names seen at the last rebuild of cboPort. It starts at 0, so the first Timer2
    ''' tick that sees any port rebuilds the list.
    ''' </summary>
    Dim ComPortCount As Integer
    ''' <summary>
    ''' Matches dataUpdate's signature, so BeginInvoke can carry the received text to the UI thread
    ''' as its single argument.
    ''' </summary>
    Delegate Sub StringSubPointer(ByVal Buffer As String)
    Private Sub Form1_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Me.Load

            'Should find out what serial ports are available, and
            'place their names in a ComboBox for the user to select from.
            cboPort.Items.AddRange(SerialPort.GetPortNames())
            ' Only cbaA0 starts enabled. Checking a box enables the next one and disables the
            ' previous one, and unchecking does the reverse. So the boxes can only be checked in
            ' order and only unchecked from the last checked box back.
            cbaA0.Enabled = True
            cbaA1.Enabled = False
            cbaA2.Enabled = False
            cbaA3.Enabled = False
            cbaA5.Enabled = False
            cbaB2.Enabled = False

    End Sub

    Private Sub cmdConnect_Click(ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles cmdConnect.Click
        ' Disconnect path. Write on a closed SerialPort throws InvalidOperationException, so
        ' Timer1's polling is stopped together with the port.
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
            cboPort.Enabled = True
            gbPin.Enabled = False
            gbPort.Enabled = False
            Timer1.Enabled = False
            ' Timer2 runs only while disconnected, keeping the port list current for the next
            ' connect.
            Timer2.Enabled = True
            cmdConnect.Text = "Connect"

        Else
            ' PortName has to be set before Open. SerialPort refuses a new name while the port is
            ' open. With no port chosen, or one that is busy or gone, the form stays disconnected.
            Try
                SerialPort1.PortName = cboPort.Text
                SerialPort1.ReadTimeout = 500
                SerialPort1.Open()
            Catch ex As Exception
                MsgBox("Port " & cboPort.Text & " is unavailable", MsgBoxStyle.Critical, "Error Message:")
                Exit Sub
            End Try
            ' Reached only after Open succeeded. From here the pin controls are live and Timer1
            ' starts polling.
            cboPort.Enabled = False
            gbPin.Enabled = True
            gbPort.Enabled = True
            Timer1.Enabled = True
            Timer2.Enabled = False
            cmdConnect.Text = "Disconnect"
            ' Sent once per connect. The reply with "ZMDr" in slots 1 to 4 fills lblModel from its
            ' five data characters.
            SerialPort1.Write("(ZMDr)")
        End If

    End Sub
 Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, _
  ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        ' ReadExisting takes the bytes here on the worker thread. BeginInvoke then queues
        ' dataUpdate on the UI thread, so all the parse fields and controls are touched from one
        ' thread only, in arrival order. A port that Disconnect has just closed has nothing left to
        ' read.
        Try
            Me.BeginInvoke(New StringSubPointer(AddressOf dataUpdate), New Object() {SerialPort1.ReadExisting()})
        Catch ex As InvalidOperationException
        End Try

    End Sub
    ''' <summary>
    ''' Collects characters into rxBuf from '&lt;' to '&gt;' and then decodes the frame. rxBuf(0) is
    ''' '&lt;', indices 1 to 4 are the command, and data starts at index 6. When one chunk holds
    ''' several frames, each is decoded at its '&gt;' and the rest of the chunk is read after it.
    ''' </summary>
    Public Sub dataUpdate(ByVal Buffer As String)
        ' Holds the text after the first '>' in this chunk. It stays empty when no frame
        ' completes, which ends the recursion at the bottom.
        Dim rest As String = ""
        ' Mid is 1-based, so i runs from 1 to Len. An empty Buffer skips the loop and decodes
        ' nothing.
        For i As Int16 = 1 To Len(Buffer)
            c = Asc(Mid(Buffer, i, 1))
            ' Only codes 1 to 125 are kept. NUL, '~' and higher codes are skipped without moving
            ' buf_cnt.
            If c > 0 And c < 126 Then   ' Collecting valid characters
                If Chr(c) = "<" Then
                    ' A '<' restarts the frame and drops any partial frame that never got its '>'.
                    ' Stray characters that arrived before any '<' are overwritten from index 0 in
                    ' the same way.
                    buf_cnt = 0
                End If
                ' The '>' is stored too, and the frame is decoded before the rest of the chunk is
                ' read.
                If Chr(c) = ">" Then
                    rx_set = 1
                End If
                ' Characters past slot 19 are dropped, but a '>' still completes the frame, so an
                ' overlong frame is decoded from its first 20 characters.
                If buf_cnt < 20 Then
                    rxBuf(buf_cnt) = c
                    buf_cnt += 1
                End If
                If rx_set = 1 Then
                    ' Example: in the chunk "<ZMDr:abcde><PPBr:110>", the first '>' is character
                    ' 12, so rest becomes Mid(Buffer, 13), which is "<PPBr:110>". The recursive
                    ' call at the end then handles it.
                    rest = Mid(Buffer, i + 1)
                    Exit For
                End If
            End If
        Next

        ' A frame still missing its '>' waits for the next read.
        If rx_set = 1 Then            ' We have a complete data set

            ' Cleared before any branch runs, so a decoding branch that matches nothing still
            ' leaves the flag ready for the next frame.
            rx_set = 0
            ' With '<' at index 0, slots 1 to 4 hold the command, slot 5 is never read, and data
            ' starts at slot 6. lblModel takes the five characters in slots 6 to 10.
            If Chr(rxBuf(1)) = "Z" And Chr(rxBuf(2)) = "M" And Chr(rxBuf(3)) = "D" And Chr(rxBuf(4)) = "r" Then
                lblModel.Text = "Model: " & Chr(rxBuf(6)) & Chr(rxBuf(7)) & Chr(rxBuf(8)) & Chr(rxBuf(9)) & Chr(rxBuf(10))
            End If


            ' Port A levels: the data character in slot 6 plus n is pin An. So A0 to A3 read slots
            ' 6 to 9 and A5 reads slot 11, and slot 10 is skipped. Only "1" shows High. Any other
            ' character, "0" included, shows Low.
            If Chr(rxBuf(1)) = "P" And Chr(rxBuf(2)) = "P" And Chr(rxBuf(3)) = "A" And Chr(rxBuf(4)) = "r" Then
                '     <PPARr1xx1xx>
                If cbaA0.Checked = False Then
                    If Chr(rxBuf(6)) = "1" Then
                        cmdStatusA0.Text = "High"
                        cmdStatusA0.BackColor = Color.Red
                    Else
                        cmdStatusA0.Text = "Low"
                        cmdStatusA0.BackColor = Color.Lime
                    End If
                End If
                If cbaA1.Checked = False Then
                    If Chr(rxBuf(7)) = "1" Then
                        cmdStatusA1.Text = "High"
                        cmdStatusA1.BackColor = Color.Red
                    Else
                        cmdStatusA1.Text = "Low"
                        cmdStatusA1.BackColor = Color.Lime
                    End If
                End If
                If cbaA2.Checked = False Then
                    If Chr(rxBuf(8)) = "1" Then
                        cmdStatusA2.Text = "High"
                        cmdStatusA2.BackColor = Color.Red
                    Else
                        cmdStatusA2.Text = "Low"
                        cmdStatusA2.BackColor = Color.Lime
                    End If
                End If

                If cbaA3.Checked = False Then
                    If Chr(rxBuf(9)) = "1" Then
                        cmdStatusA3.Text = "High"
                        cmdStatusA3.BackColor = Color.Red
                    Else
                        cmdStatusA3.Text = "Low"
                        cmdStatusA3.BackColor = Color.Lime
                    End If
                End If

                If cbaA5.Checked = False Then
                    If Chr(rxBuf(11)) = "1" Then
                        cmdStatusA5.Text = "High"
                        cmdStatusA5.BackColor = Color.Red
                    Else
                        cmdStatusA5.Text = "Low"
                        cmdStatusA5.BackColor = Color.Lime
                    End If
                End If

            ElseIf Chr(rxBuf(1)) = "P" And Chr(rxBuf(2)) = "P" And Chr(rxBuf(3)) = "B" And Chr(rxBuf(4)) = "r" Then
                ' Example "<PPBr:101>": slot 6 '1' paints B0 High in red, slot 7 '0' paints B1 Low
                ' in lime, and slot 8 '1' paints B2 High unless cbaB2 is checked.
                If Chr(rxBuf(6)) = "1" Then
                    cmdStatusB0.Text = "High"
                    cmdStatusB0.BackColor = Color.Red
                Else
                    cmdStatusB0.Text = "Low"
                    cmdStatusB0.BackColor = Color.Lime
                End If

                If Chr(rxBuf(7)) = "1" Then
                    cmdStatusB1.Text = "High"
                    cmdStatusB1.BackColor = Color.Red
                Else
                    cmdStatusB1.Text = "Low"
                    cmdStatusB1.BackColor = Color.Lime
                End If

                ' B2 is the only port B pin in the analog chain, so it alone is guarded by its
                ' check box.
                If cbaB2.Checked = False Then
                    If Chr(rxBuf(8)) = "1" Then
                        cmdStatusB2.Text = "High"
                        cmdStatusB2.BackColor = Color.Red
                    Else
                        cmdStatusB2.Text = "Low"
                        cmdStatusB2.BackColor = Color.Lime
                    End If
                End If

            ElseIf Chr(rxBuf(1)) = "P" And Chr(rxBuf(2)) = "P" And Chr(rxBuf(3)) = "C" And Chr(rxBuf(4)) = "r" Then
                ' Port C uses the same layout: C0 to C2 in slots 6 to 8, and C6 and C7 in slots 12
                ' and 13. No analog box covers port C, so all five pins are always repainted.
                If Chr(rxBuf(6)) = "1" Then
                    cmdStatusC0.Text = "High"
                    cmdStatusC0.BackColor = Color.Red
                Else
                    cmdStatusC0.Text = "Low"
                    cmdStatusC0.BackColor = Color.Lime
                End If

                If Chr(rxBuf(7)) = "1" Then
                    cmdStatusC1.Text = "High"
                    cmdStatusC1.BackColor = Color.Red
                Else
                    cmdStatusC1.Text = "Low"
                    cmdStatusC1.BackColor = Color.Lime
                End If

                If Chr(rxBuf(8)) = "1" Then
                    cmdStatusC2.Text = "High"
                    cmdStatusC2.BackColor = Color.Red
                Else
                    cmdStatusC2.Text = "Low"
                    cmdStatusC2.BackColor = Color.Lime
                End If

                If Chr(rxBuf(12)) = "1" Then
                    cmdStatusC6.Text = "High"
                    cmdStatusC6.BackColor = Color.Red
                Else
                    cmdStatusC6.Text = "Low"
                    cmdStatusC6.BackColor = Color.Lime
                End If

                If Chr(rxBuf(13)) = "1" Then
                    cmdStatusC7.Text = "High"
                    cmdStatusC7.BackColor = Color.Red
                Else
                    cmdStatusC7.Text = "Low"
                    cmdStatusC7.BackColor = Color.Lime
                End If

            ElseIf Chr(rxBuf(1)) = "A" And Chr(rxBuf(2)) = "A" And Chr(rxBuf(4)) = "r" And IsNumeric(Chr(rxBuf(8)) & Chr(rxBuf(9)) & Chr(rxBuf(10)) & Chr(rxBuf(11))) Then
                ' The four digits at indices 8 to 11 are joined into a string and converted to
                ' Int16 implicitly. A reply whose four slots are no number is passed over.
                Dim value As Int16
                value = Chr(rxBuf(8)) & Chr(rxBuf(9)) & Chr(rxBuf(10)) & Chr(rxBuf(11))
                ' Slot 3 carries the pin digit. '0', '1', '2', '3' and '5' each pick one A label,
                ' and any other digit updates nothing. Example: slots "0512" give 512 * 5 / 1024 =
                ' 2.5, shown as "2.50V". "1023" gives 4.995..., which Format rounds to "5.00V".
                ' Four decimal digits are at most 9999, which fits in Int16.
                If Chr(rxBuf(3)) = "0" Then
                    ' Only Text changes here. The yellow color comes from the check box handler
                    ' and stays until the box is unchecked and a port reply repaints it.
                    cmdStatusA0.Text = Format(value * 5 / 1024, "0.00") & "V"

                End If
                If Chr(rxBuf(3)) = "1" Then
                    cmdStatusA1.Text = Format(value * 5 / 1024, "0.00") & "V"

                End If
                If Chr(rxBuf(3)) = "2" Then
                    cmdStatusA2.Text = Format(value * 5 / 1024, "0.00") & "V"
                End If
                If Chr(rxBuf(3)) = "3" Then
                    cmdStatusA3.Text = Format(value * 5 / 1024, "0.00") & "V"
                End If
                If Chr(rxBuf(3)) = "5" Then
                    cmdStatusA5.Text = Format(value * 5 / 1024, "0.00") & "V"
                End If

            ElseIf Chr(rxBuf(1)) = "A" And Chr(rxBuf(2)) = "B" And Chr(rxBuf(3)) = "2" And Chr(rxBuf(4)) = "r" And IsNumeric(Chr(rxBuf(8)) & Chr(rxBuf(9)) & Chr(rxBuf(10)) & Chr(rxBuf(11))) Then
                Dim value As Int16
                ' Same conversion as the AA branch, but the pin is fixed to B2 by the command
                ' letters, so slot 3 is matched as part of the command.
                value = Chr(rxBuf(8)) & Chr(rxBuf(9)) & Chr(rxBuf(10)) & Chr(rxBuf(11))
                cmdStatusB2.Text = Format(value * 5 / 1024, "0.00") & "V"
            End If
        End If
        ' The rest is decoded only after this frame, so frames in one chunk update the controls in
        ' the order they arrived. Each level of recursion consumes at least one complete frame. A
        ' rest with no '>' is stored in rxBuf and waits for the next read.
        If rest <> "" Then dataUpdate(rest)
    End Sub

    '=============================================================================================
    '                                   PORT-A
    '=============================================================================================
    Private Sub cmdTypeA0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeA0.Click
        ' The button text is the pin's state. Commands take the form "(R", port letter, pin digit,
        ' then 'o' or 'i', closed by ")". Text "Analog" matches neither branch, so the click does
        ' nothing while the pin is analog. The status button is enabled only for outputs, since it
        ' sets a level.
        If cmdTypeA0.Text = "Input" Then
            cmdTypeA0.Text = "Output"
            cmdStatusA0.Enabled = True
            SerialPort1.Write("(RA0o)")
        ElseIf cmdTypeA0.Text = "Output" Then
            cmdTypeA0.Text = "Input"
            cmdStatusA0.Enabled = False
            SerialPort1.Write("(RA0i)")
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for A1; its "(RA1?)" commands differ only in the pin digit.
    ''' </summary>
    Private Sub cmdTypeA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeA1.Click
        If cmdTypeA1.Text = "Input" Then
            cmdTypeA1.Text = "Output"
            cmdStatusA1.Enabled = True
            SerialPort1.Write("(RA1o)")
        ElseIf cmdTypeA1.Text = "Output" Then
            cmdTypeA1.Text = "Input"
            cmdStatusA1.Enabled = False
            SerialPort1.Write("(RA1i)")
        End If
    End Sub

    Private Sub cmdTypeA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeA2.Click
        If cmdTypeA2.Text = "Input" Then
            cmdTypeA2.Text = "Output"
            cmdStatusA2.Enabled = True
            SerialPort1.Write("(RA2o)")
        ElseIf cmdTypeA2.Text = "Output" Then
            cmdTypeA2.Text = "Input"
            cmdStatusA2.Enabled = False
            SerialPort1.Write("(RA2i)")
        End If
    End Sub

    Private Sub cmdTypeA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeA3.Click
        If cmdTypeA3.Text = "Input" Then
            cmdTypeA3.Text = "Output"
            cmdStatusA3.Enabled = True
            SerialPort1.Write("(RA3o)")
        ElseIf cmdTypeA3.Text = "Output" Then
            cmdTypeA3.Text = "Input"
            cmdStatusA3.Enabled = False
            SerialPort1.Write("(RA3i)")
        End If
    End Sub

    ''' <summary>
    ''' A5 follows the same pattern. There is no A4 control on this form.
    ''' </summary>
    Private Sub cmdTypeA5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeA5.Click
        If cmdTypeA5.Text = "Input" Then
            cmdTypeA5.Text = "Output"
            cmdStatusA5.Enabled = True
            SerialPort1.Write("(RA5o)")
        ElseIf cmdTypeA5.Text = "Output" Then
            cmdTypeA5.Text = "Input"
            cmdStatusA5.Enabled = False
            SerialPort1.Write("(RA5i)")
        End If
    End Sub

    '=============================================================================================
    '                                   PORT-B
    '=============================================================================================
 
    Private Sub cmdTypeB0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeB0.Click
        ' B0 and B1 have no analog box, so their type text is only ever "Input" or "Output".
        If cmdTypeB0.Text = "Input" Then
            cmdTypeB0.Text = "Output"
            cmdStatusB0.Enabled = True
            SerialPort1.Write("(RB0o)")
        ElseIf cmdTypeB0.Text = "Output" Then
            cmdTypeB0.Text = "Input"
            cmdStatusB0.Enabled = False
            SerialPort1.Write("(RB0i)")
        End If
    End Sub

    Private Sub cmdTypeB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeB1.Click
        If cmdTypeB1.Text = "Input" Then
            cmdTypeB1.Text = "Output"
            cmdStatusB1.Enabled = True
            SerialPort1.Write("(RB1o)")
        ElseIf cmdTypeB1.Text = "Output" Then
            cmdTypeB1.Text = "Input"
            cmdStatusB1.Enabled = False
            SerialPort1.Write("(RB1i)")
        End If
    End Sub

    ''' <summary>
    ''' B2 is the last box in the analog chain, so its type button can also read "Analog" and be
    ''' disabled.
    ''' </summary>
    Private Sub cmdTypeB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeB2.Click
        If cmdTypeB2.Text = "Input" Then
            cmdTypeB2.Text = "Output"
            cmdStatusB2.Enabled = True
            SerialPort1.Write("(RB2o)")
        ElseIf cmdTypeB2.Text = "Output" Then
            cmdTypeB2.Text = "Input"
            cmdStatusB2.Enabled = False
            SerialPort1.Write("(RB2i)")
        End If
    End Sub

    '=============================================================================================
    '                                   PORT-C
    '=============================================================================================
    Private Sub cmdTypeC0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeC0.Click
        ' Port C pins have no analog option, so these toggles always flip between the two states.
        If cmdTypeC0.Text = "Input" Then
            cmdTypeC0.Text = "Output"
            cmdStatusC0.Enabled = True
            SerialPort1.Write("(RC0o)")
        ElseIf cmdTypeC0.Text = "Output" Then
            cmdTypeC0.Text = "Input"
            cmdStatusC0.Enabled = False
            SerialPort1.Write("(RC0i)")
        End If
    End Sub

    Private Sub cmdTypeC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeC1.Click
        If cmdTypeC1.Text = "Input" Then
            cmdTypeC1.Text = "Output"
            cmdStatusC1.Enabled = True
            SerialPort1.Write("(RC1o)")
        ElseIf cmdTypeC1.Text = "Output" Then
            cmdTypeC1.Text = "Input"
            cmdStatusC1.Enabled = False
            SerialPort1.Write("(RC1i)")
        End If
    End Sub

    Private Sub cmdTypeC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeC2.Click
        If cmdTypeC2.Text = "Input" Then
            cmdTypeC2.Text = "Output"
            cmdStatusC2.Enabled = True
            SerialPort1.Write("(RC2o)")
        ElseIf cmdTypeC2.Text = "Output" Then
            cmdTypeC2.Text = "Input"
            cmdStatusC2.Enabled = False
            SerialPort1.Write("(RC2i)")
        End If
    End Sub

    ''' <summary>
    ''' C6 and C7 sit at pin positions 6 and 7, which is why their reply slots are 12 and 13.
    ''' </summary>
    Private Sub cmdTypeC6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeC6.Click
        If cmdTypeC6.Text = "Input" Then
            cmdTypeC6.Text = "Output"
            cmdStatusC6.Enabled = True
            SerialPort1.Write("(RC6o)")
        ElseIf cmdTypeC6.Text = "Output" Then
            cmdTypeC6.Text = "Input"
            cmdStatusC6.Enabled = False
            SerialPort1.Write("(RC6i)")
        End If
    End Sub

    Private Sub cmdTypeC7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeC7.Click
        If cmdTypeC7.Text = "Input" Then
            cmdTypeC7.Text = "Output"
            cmdStatusC7.Enabled = True
            SerialPort1.Write("(RC7o)")
        ElseIf cmdTypeC7.Text = "Output" Then
            cmdTypeC7.Text = "Input"
            cmdStatusC7.Enabled = False
            SerialPort1.Write("(RC7i)")
        End If
    End Sub

    '=============================================================================================
    '                                   PORT-A STATUS
    '=============================================================================================
    Private Sub cmdStatusA0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusA0.Click
        ' Any text other than "Low" counts as High, so the click drives the pin low. The label
        ' changes at once without waiting for the device, and the next "PPA" reply repaints it
        ' with the level the device reports.
        If cmdStatusA0.Text = "Low" Then
            cmdStatusA0.Text = "High"
            cmdStatusA0.BackColor = Color.Red
            SerialPort1.Write("(RA01)")
        Else
            cmdStatusA0.Text = "Low"
            cmdStatusA0.BackColor = Color.Lime
            SerialPort1.Write("(RA00)")
        End If
    End Sub

    ''' <summary>
    ''' Same level toggle for A1, with the last character of the command, '1' or '0', giving the
    ''' level.
    ''' </summary>
    Private Sub cmdStatusA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusA1.Click
        If cmdStatusA1.Text = "Low" Then
            cmdStatusA1.Text = "High"
            cmdStatusA1.BackColor = Color.Red
            SerialPort1.Write("(RA11)")
        Else
            cmdStatusA1.Text = "Low"
            cmdStatusA1.BackColor = Color.Lime
            SerialPort1.Write("(RA10)")
        End If
    End Sub

    Private Sub cmdStatusA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusA2.Click
        If cmdStatusA2.Text = "Low" Then
            cmdStatusA2.Text = "High"
            cmdStatusA2.BackColor = Color.Red
            SerialPort1.Write("(RA21)")
        Else
            cmdStatusA2.Text = "Low"
            cmdStatusA2.BackColor = Color.Lime
            SerialPort1.Write("(RA20)")
        End If
    End Sub

    Private Sub cmdStatusA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusA3.Click
        If cmdStatusA3.Text = "Low" Then
            cmdStatusA3.Text = "High"
            cmdStatusA3.BackColor = Color.Red
            SerialPort1.Write("(RA31)")
        Else
            cmdStatusA3.Text = "Low"
            cmdStatusA3.BackColor = Color.Lime
            SerialPort1.Write("(RA30)")
        End If
    End Sub

    Private Sub cmdStatusA5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusA5.Click
        If cmdStatusA5.Text = "Low" Then
            cmdStatusA5.Text = "High"
            cmdStatusA5.BackColor = Color.Red
            SerialPort1.Write("(RA51)")
        Else
            cmdStatusA5.Text = "Low"
            cmdStatusA5.BackColor = Color.Lime
            SerialPort1.Write("(RA50)")
        End If
    End Sub
    '=============================================================================================
    '                                   PORT-B STATUS
    '=============================================================================================
    Private Sub cmdStatusB0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusB0.Click
        ' Port B level toggles send "(RB", pin digit, '1' or '0', closed by ")".
        If cmdStatusB0.Text = "Low" Then
            cmdStatusB0.Text = "High"
            cmdStatusB0.BackColor = Color.Red
            SerialPort1.Write("(RB01)")
        Else
            cmdStatusB0.Text = "Low"
            cmdStatusB0.BackColor = Color.Lime
            SerialPort1.Write("(RB00)")
        End If
    End Sub

    Private Sub cmdStatusB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusB1.Click
        If cmdStatusB1.Text = "Low" Then
            cmdStatusB1.Text = "High"
            cmdStatusB1.BackColor = Color.Red
            SerialPort1.Write("(RB11)")
        Else
            cmdStatusB1.Text = "Low"
            cmdStatusB1.BackColor = Color.Lime
            SerialPort1.Write("(RB10)")
        End If
    End Sub


    ''' <summary>
    ''' If cbaB2 is checked, this button is disabled and port replies leave it alone.
    ''' </summary>
    Private Sub cmdStatusB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusB2.Click
        If cmdStatusB2.Text = "Low" Then
            cmdStatusB2.Text = "High"
            cmdStatusB2.BackColor = Color.Red
            SerialPort1.Write("(RB21)")
        Else
            cmdStatusB2.Text = "Low"
            cmdStatusB2.BackColor = Color.Lime
            SerialPort1.Write("(RB20)")
        End If
    End Sub

    ''' <summary>
    ''' Port C level toggles work the same way. No analog mode can turn these yellow.
    ''' </summary>
    Private Sub cmdStatusC0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusC0.Click
        If cmdStatusC0.Text = "Low" Then
            cmdStatusC0.Text = "High"
            cmdStatusC0.BackColor = Color.Red
            SerialPort1.Write("(RC01)")
        Else
            cmdStatusC0.Text = "Low"
            cmdStatusC0.BackColor = Color.Lime
            SerialPort1.Write("(RC00)")
        End If
    End Sub

    Private Sub cmdStatusC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusC1.Click
        If cmdStatusC1.Text = "Low" Then
            cmdStatusC1.Text = "High"
            cmdStatusC1.BackColor = Color.Red
            SerialPort1.Write("(RC11)")
        Else
            cmdStatusC1.Text = "Low"
            cmdStatusC1.BackColor = Color.Lime
            SerialPort1.Write("(RC10)")
        End If
    End Sub

    Private Sub cmdStatusC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusC2.Click
        If cmdStatusC2.Text = "Low" Then
            cmdStatusC2.Text = "High"
            cmdStatusC2.BackColor = Color.Red
            SerialPort1.Write("(RC21)")
        Else
            cmdStatusC2.Text = "Low"
            cmdStatusC2.BackColor = Color.Lime
            SerialPort1.Write("(RC20)")
        End If
    End Sub

    Private Sub cmdStatusC6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusC6.Click
        If cmdStatusC6.Text = "Low" Then
            cmdStatusC6.Text = "High"
            cmdStatusC6.BackColor = Color.Red
            SerialPort1.Write("(RC61)")
        Else
            cmdStatusC6.Text = "Low"
            cmdStatusC6.BackColor = Color.Lime
            SerialPort1.Write("(RC60)")
        End If
    End Sub

    Private Sub cmdStatusC7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatusC7.Click
        If cmdStatusC7.Text = "Low" Then
            cmdStatusC7.Text = "High"
            cmdStatusC7.BackColor = Color.Red
            SerialPort1.Write("(RC71)")
        Else
            cmdStatusC7.Text = "Low"
            cmdStatusC7.BackColor = Color.Lime
            SerialPort1.Write("(RC70)")
        End If
    End Sub

'=============================================================================================
'                                       ANALOG
'=============================================================================================
    Private Sub cbaA0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbaA0.CheckedChanged
        ' Fires also when code sets Checked, as cmdAll_Click does. Checking opens the next box,
        ' cbaA1, locks the type button and sends the analog command. Unchecking sends the input
        ' command and leaves the yellow color until the next "PPA" reply, which covers A0 again,
        ' repaints it.
        If cbaA0.Checked = True Then
            cbaA1.Enabled = True
            cmdTypeA0.Text = "Analog"
            cmdTypeA0.Enabled = False
            cmdStatusA0.Enabled = False
            cmdStatusA0.BackColor = Color.Yellow
            SerialPort1.Write("(RA0a)")
        Else
            cbaA1.Enabled = False
            cmdTypeA0.Text = "Input"
            cmdTypeA0.Enabled = True
            cmdStatusA0.Enabled = False
            SerialPort1.Write("(RA0i)")
        End If
    End Sub

    ''' <summary>
    ''' Checking A1 disables cbaA0, so an earlier box cannot be unchecked while a later one is still
    ''' checked. Unchecking A1 re-enables cbaA0.
    ''' </summary>
    Private Sub cbaA1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbaA1.CheckedChanged
        If cbaA1.Checked = True Then
            cbaA0.Enabled = False
            cbaA2.Enabled = True
            cmdTypeA1.Text = "Analog"
            cmdTypeA1.Enabled = False
            cmdStatusA1.Enabled = False
            cmdStatusA1.BackColor = Color.Yellow
            SerialPort1.Write("(RA1a)")
        Else
            cbaA0.Enabled = True
            cbaA2.Enabled = False
            cmdTypeA1.Text = "Input"
            cmdTypeA1.Enabled = True
            cmdStatusA1.Enabled = False
            SerialPort1.Write("(RA1i)")
        End If
    End Sub

    ''' <summary>
    ''' Middle link of the chain: checking locks cbaA1 and opens cbaA3, and unchecking reverses
    ''' both.
    ''' </summary>
    Private Sub cbaA2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbaA2.CheckedChanged
        If cbaA2.Checked = True Then
            cbaA1.Enabled = False
            cbaA3.Enabled = True
            cmdTypeA2.Text = "Analog"
            cmdTypeA2.Enabled = False
            cmdStatusA2.Enabled = False
            cmdStatusA2.BackColor = Color.Yellow
            SerialPort1.Write("(RA2a)")
        Else
            cbaA1.Enabled = True
            cbaA3.Enabled = False
            cmdTypeA2.Text = "Input"
            cmdTypeA2.Enabled = True
            cmdStatusA2.Enabled = False
            SerialPort1.Write("(RA2i)")
        End If
    End Sub

    ''' <summary>
    ''' The next link after A3 is A5, since A4 has no control here.
    ''' </summary>
    Private Sub cbaA3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbaA3.CheckedChanged
        If cbaA3.Checked = True Then
            cbaA2.Enabled = False
            cbaA5.Enabled = True
            cmdTypeA3.Text = "Analog"
            cmdTypeA3.Enabled = False
            cmdStatusA3.Enabled = False
            cmdStatusA3.BackColor = Color.Yellow
            SerialPort1.Write("(RA3a)")
        Else
            cbaA2.Enabled = True
            cbaA5.Enabled = False
            cmdTypeA3.Text = "Input"
            cmdTypeA3.Enabled = True
            cmdStatusA3.Enabled = False
            SerialPort1.Write("(RA3i)")
        End If
    End Sub

    ''' <summary>
    ''' The chain crosses from port A to port B: checking A5 opens cbaB2.
    ''' </summary>
    Private Sub cbaA5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbaA5.CheckedChanged
        If cbaA5.Checked = True Then
            cbaA3.Enabled = False
            cbaB2.Enabled = True
            cmdTypeA5.Text = "Analog"
            cmdTypeA5.Enabled = False
            cmdStatusA5.Enabled = False
            cmdStatusA5.BackColor = Color.Yellow
            SerialPort1.Write("(RA5a)")
        Else
            cbaA3.Enabled = True
            cbaB2.Enabled = False
            cmdTypeA5.Text = "Input"
            cmdTypeA5.Enabled = True
            cmdStatusA5.Enabled = False
            SerialPort1.Write("(RA5i)")
        End If
    End Sub

    ''' <summary>
    ''' End of the chain. No box follows B2, so checking only locks cbaA5.
    ''' </summary>
    Private Sub cbaB2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbaB2.CheckedChanged
        If cbaB2.Checked = True Then
            cbaA5.Enabled = False
            cmdTypeB2.Text = "Analog"
            cmdTypeB2.Enabled = False
            cmdStatusB2.Enabled = False
            cmdStatusB2.BackColor = Color.Yellow
            SerialPort1.Write("(RB2a)")
        Else
            cbaA5.Enabled = True
            cmdTypeB2.Text = "Input"
            cmdTypeB2.Enabled = True
            cmdStatusB2.Enabled = False
            SerialPort1.Write("(RB2i)")
        End If
    End Sub

    '=============================================================================================
    '                                       LED
    '=============================================================================================
    Private Sub cmdGrnLED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrnLED.Click
        ' Drives B4 in the same "(RB<pin><level>)" form as the status buttons. The button text is
        ' the only record of the LED's state, and no port reply updates it.
        If cmdGrnLED.Text = "Off" Then
            cmdGrnLED.Text = "On"
            SerialPort1.Write("(RB41)")
        Else
            cmdGrnLED.Text = "Off"
            SerialPort1.Write("(RB40)")
        End If
    End Sub

    ''' <summary>
    ''' Same on/off toggle for B5.
    ''' </summary>
    Private Sub cmdRedLED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRedLED.Click
        If cmdRedLED.Text = "Off" Then
            cmdRedLED.Text = "On"
            SerialPort1.Write("(RB51)")
        Else
            cmdRedLED.Text = "Off"
            SerialPort1.Write("(RB50)")
        End If
    End Sub
'=============================================================================================
'                                       REFRESH PIN STATUS
'=============================================================================================
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Example: the first tick finds 0 and only increments to 1. The next tick queries ports A,
        ' B and C and moves to 2. The tick after that sends the analog queries, resets to 0 and
        ' ends at 1. So each kind of query goes out on every other tick.
        If timer_step = 1 Then
            SerialPort1.Write("(PPAr)")
            SerialPort1.Write("(PPBr)")
            SerialPort1.Write("(PPCr)")
        ElseIf timer_step = 2 Then
            ' Only checked boxes are polled. With none checked, this phase writes nothing and only
            ' advances the counter.
            If cbaA0.Checked = True Then
                SerialPort1.Write("(AA0r)")
            End If
            If cbaA1.Checked = True Then
                SerialPort1.Write("(AA1r)")
            End If
            If cbaA2.Checked = True Then
                SerialPort1.Write("(AA2r)")
            End If
            If cbaA3.Checked = True Then
                SerialPort1.Write("(AA3r)")
            End If
            If cbaA5.Checked = True Then
                SerialPort1.Write("(AA5r)")
            End If
            If cbaB2.Checked = True Then
                SerialPort1.Write("(AB2r)")
            End If

            timer_step = 0

        End If

        timer_step += 1
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The button text serves as the connection flag here, and Timer2 is also disabled while
        ' connected.
        If cmdConnect.Text = "Connect" Then
            ' Only the count of names is compared, so a change that keeps the same number of ports
            ' leaves the list as it was.
            If ComPortCount <> SerialPort.GetPortNames().Length Then
                ComPortCount = SerialPort.GetPortNames().Length
                cboPort.Items.Clear()
                'Should find out what serial ports are available, and
                'place their names in a ComboBox for the user to select from.
                cboPort.Items.AddRange(SerialPort.GetPortNames())
                ' Setting Sorted sorts the items already added, so index 0 below is the first name
                ' in sorted order.
                cboPort.Sorted = True
                ' SelectedIndex 0 on an empty list would throw ArgumentOutOfRangeException, so the
                ' selection is skipped when there are no ports.
                If ComPortCount <> 0 Then
                    cboPort.SelectedIndex = 0
                End If
            End If
        End If
    End Sub
'=============================================================================================
'                                       PORT CONTROL
'=============================================================================================
    Private Sub cmdAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAll_Input.Click, cmdAll_High.Click, cmdAll_Output.Click, cmdAll_Low.Click, cmdAll_Analog.Click
        ' The branch below sets Value, and Value chooses which block of UI updates runs
        ' afterwards. If the sender matched none of the five names, Value stays empty and no block
        ' runs.
        Dim Value As String = ""
        Dim statusEnabled As Boolean = True
        ' The buttons are told apart by Name. The cast fits because only the five buttons are
        ' wired to this handler.
        Dim senderName As String = CType(sender, System.Windows.Forms.Button).Name
        ' Assigned only in the Low and High branches, and read only in the Low/High block.
        Dim pinColor As Color
        If senderName = cmdAll_Input.Name Or senderName = cmdAll_Output.Name Then
            ' Each box that was checked fires its CheckedChanged handler here. That handler sends
            ' its own input command, flips neighboring boxes' Enabled, and sets the type text to
            ' "Input". The port writes below come after it, so the pins end as the buttons say.
            cbaA0.Checked = False
            cbaA1.Checked = False
            cbaA2.Checked = False
            cbaA3.Checked = False
            cbaA5.Checked = False
            cbaB2.Checked = False
        End If
        If senderName = cmdAll_Input.Name Then
            ' The eight characters after the colon map to pins 0 to 7 by position. A0 to A3 and A5
            ' get the letter, and 'x' fills A4, A6 and A7, which have no control here. Port B uses
            ' positions 0 to 2, and port C uses 0 to 2, 6 and 7.
            SerialPort1.Write("(PPAw:iiiixixx)")
            SerialPort1.Write("(PPBw:iiixxxxx)")
            SerialPort1.Write("(PPCw:iiixxxii)")
            Value = "Input"
            statusEnabled = False
            ' Inputs get no level buttons, which follows the per-pin rule that a status button is
            ' enabled only for outputs.
            cmdAll_Low.Enabled = False
            cmdAll_High.Enabled = False
        ElseIf senderName = cmdAll_Output.Name Then
            SerialPort1.Write("(PPAw:ooooxoxx)")
            SerialPort1.Write("(PPBw:oooxxxxx)")
            SerialPort1.Write("(PPCw:oooxxxoo)")
            Value = "Output"
            statusEnabled = True
            cmdAll_Low.Enabled = True
            cmdAll_High.Enabled = True
        ElseIf senderName = cmdAll_Low.Name Then
            ' Levels are written to every listed pin whatever its current type. Type texts and
            ' Enabled states are left untouched.
            SerialPort1.Write("(PPAw:0000x0xx)")
            SerialPort1.Write("(PPBw:000xxxxx)")
            SerialPort1.Write("(PPCw:000xxx00)")
            Value = "Low"
            pinColor = Color.Lime
        ElseIf senderName = cmdAll_High.Name Then
            SerialPort1.Write("(PPAw:1111x1xx)")
            SerialPort1.Write("(PPBw:111xxxxx)")
            SerialPort1.Write("(PPCw:111xxx11)")
            Value = "High"
            pinColor = Color.Red
        ElseIf senderName = cmdAll_Analog.Name Then
            ' Only A0 to A3, A5 and B2 take an 'a', and port C gets no command. The per-pin analog
            ' commands follow when the boxes are checked below.
            SerialPort1.Write("(PPAw:aaaaxaxx)")
            SerialPort1.Write("(PPBw:xxaxxxxx)")
            Value = "Analog"
            cmdAll_Low.Enabled = False
            cmdAll_High.Enabled = False
        End If

        If Value = "Input" Or Value = "Output" Then
            ' Analog mode disables only these six type buttons, so only they need re-enabling.
            cmdTypeA0.Enabled = True
            cmdTypeA1.Enabled = True
            cmdTypeA2.Enabled = True
            cmdTypeA3.Enabled = True
            cmdTypeA5.Enabled = True
            cmdTypeB2.Enabled = True

            ' After the unchecking handlers have shuffled Enabled, every box but cbaA0 is
            ' disabled, which returns the chain to its load-time state.
            cbaA1.Enabled = False
            cbaA2.Enabled = False
            cbaA3.Enabled = False
            cbaA5.Enabled = False
            cbaB2.Enabled = False

            ' These must come after the unchecks at the top, or the handlers would overwrite the
            ' type text with "Input".
            cmdTypeA0.Text = Value
            cmdStatusA0.Enabled = statusEnabled
            cmdTypeA1.Text = Value
            cmdStatusA1.Enabled = statusEnabled
            cmdTypeA2.Text = Value
            cmdStatusA2.Enabled = statusEnabled
            cmdTypeA3.Text = Value
            cmdStatusA3.Enabled = statusEnabled
            cmdTypeA5.Text = Value
            cmdStatusA5.Enabled = statusEnabled

            cmdTypeB0.Text = Value
            cmdStatusB0.Enabled = statusEnabled
            cmdTypeB1.Text = Value
            cmdStatusB1.Enabled = statusEnabled
            cmdTypeB2.Text = Value
            cmdStatusB2.Enabled = statusEnabled

            cmdTypeC0.Text = Value
            cmdStatusC0.Enabled = statusEnabled
            cmdTypeC1.Text = Value
            cmdStatusC1.Enabled = statusEnabled
            cmdTypeC2.Text = Value
            cmdStatusC2.Enabled = statusEnabled
            cmdTypeC6.Text = Value
            cmdStatusC6.Enabled = statusEnabled
            cmdTypeC7.Text = Value
            cmdStatusC7.Enabled = statusEnabled
        ElseIf Value = "Low" Or Value = "High" Then

            ' Every status button is repainted, including pins currently set as inputs. The next
            ' port reply overwrites each non-analog pin with the level the device reports.
            cmdStatusA0.Text = Value
            cmdStatusA0.BackColor = pinColor
            cmdStatusA1.Text = Value
            cmdStatusA1.BackColor = pinColor
            cmdStatusA2.Text = Value
            cmdStatusA2.BackColor = pinColor
            cmdStatusA3.Text = Value
            cmdStatusA3.BackColor = pinColor
            cmdStatusA5.Text = Value
            cmdStatusA5.BackColor = pinColor

            cmdStatusB0.Text = Value
            cmdStatusB0.BackColor = pinColor
            cmdStatusB1.Text = Value
            cmdStatusB1.BackColor = pinColor
            cmdStatusB2.Text = Value
            cmdStatusB2.BackColor = pinColor

            cmdStatusC0.Text = Value
            cmdStatusC0.BackColor = pinColor
            cmdStatusC1.Text = Value
            cmdStatusC1.BackColor = pinColor
            cmdStatusC2.Text = Value
            cmdStatusC2.BackColor = pinColor
            cmdStatusC6.Text = Value
            cmdStatusC6.BackColor = pinColor
            cmdStatusC7.Text = Value
            cmdStatusC7.BackColor = pinColor
        ElseIf Value = "Analog" Then

            ' Only the six analog-capable pins are locked. The B0, B1 and port C controls keep
            ' whatever state they had.
            cmdTypeA0.Enabled = False
            cmdTypeA1.Enabled = False
            cmdTypeA2.Enabled = False
            cmdTypeA3.Enabled = False
            cmdTypeA5.Enabled = False
            cmdTypeB2.Enabled = False

            cmdStatusA0.Enabled = False
            cmdStatusA1.Enabled = False
            cmdStatusA2.Enabled = False
            cmdStatusA3.Enabled = False
            cmdStatusA5.Enabled = False
            cmdStatusB2.Enabled = False

            cmdStatusA0.BackColor = Color.Yellow
            cmdStatusA1.BackColor = Color.Yellow
            cmdStatusA2.BackColor = Color.Yellow
            cmdStatusA3.BackColor = Color.Yellow
            cmdStatusA5.BackColor = Color.Yellow
            cmdStatusB2.BackColor = Color.Yellow

            ' Checking in chain order fires each handler in turn. Each one sends its per-pin
            ' analog command, sets its type text and opens the next box. So these pins receive
            ' both the bulk and the per-pin commands.
            cbaA0.Checked = True
            cbaA1.Checked = True
            cbaA2.Checked = True
            cbaA3.Checked = True
            cbaA5.Checked = True
            cbaB2.Checked = True

            ' These override what the handlers left. Only cbaB2, the last box, stays enabled, so
            ' unchecking starts from the end and each handler then re-enables the box before it.
            cbaA0.Enabled = False
            cbaA1.Enabled = False
            cbaA2.Enabled = False
            cbaA3.Enabled = False
            cbaA5.Enabled = False
            cbaB2.Enabled = True

        End If

    End Sub
'=============================================================================================
'                                           PULL UP
'=============================================================================================
    Private Sub cmdPullUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPullUp.Click
        ' Enabling sends two commands in order: "(PUBe)", then an all-ones value over the eight
        ' port B pin positions. Disabling sends only "(PUBd)". The button text holds the state.
        If cmdPullUp.Text = "Enable" Then
            cmdPullUp.Text = "Disable"
            SerialPort1.Write("(PUBe)")
            SerialPort1.Write("(PUBw:11111111)")
        Else
            cmdPullUp.Text = "Enable"
            SerialPort1.Write("(PUBd)")
        End If
    End Sub
End Class
