' Keeps per-pin arrays of Form1's pin controls and settings for 13 digital pins, and turns clicks
' on those controls into text commands passed to TxCommandBuffer. SetControlArray must run first:
' it fills the arrays that every handler and helper indexes, and it resets the controls. The
' arrays share one index order: 0–5 are A0, A1, A2, A3, A5 and B2, which can also be analog
' channels; 6–7 are B0 and B1; 8–12 are C0, C1, C2, C6 and C7. The analog checkboxes decide which
' pins are sampled and send the channel list to the device. Pin names can be loaded from
' Settings.xml.
Option Strict On
Option Explicit On
Imports System.Xml
Imports System.IO

Module Module_Ports

    ''' <summary>
    ''' Sized 0–20, but only indices 0–12 are filled and used. Index order matches pinName.
    ''' </summary>
    Public cmdPinType(20) As Button
    Public cmdPinStatus(20) As Button
    ''' <summary>
    ''' Analog-enable checkboxes, filled only for indices 0–5, the analog-capable pins.
    ''' </summary>
    Public cbaPinAnalog(20) As CheckBox
    Public inputcheck(20) As CheckBox

    Public txtPinName(20) As TextBox
    ''' <summary>
    ''' Graph legend labels for the six analog channels, indices 0–5. They are shown only while that
    ''' channel's analog box is checked.
    ''' </summary>
    Public txtPinName_Graph(6) As TextBox
    ''' <summary>
    ''' Colour swatches beside the graph legends. Each takes the channel's status-button colour when
    ''' shown.
    ''' </summary>
    Public txtPinName_BackColor(6) As TextBox


    ''' <summary>
    ''' Short pin labels used to build device commands, for example "R" &amp; "A0" &amp; "o".
    ''' </summary>
    Public pinName(20) As String
    ''' <summary>
    ''' Mirrors the type button's text: "Input", "Output", "On" or "Off". pin_update only refreshes
    ''' pins whose entry is "Input".
    ''' </summary>
    Public pinType(20) As String
    ''' <summary>
    ''' pin_update reads this per pin. "1" shows High and "0" shows Low; any other value leaves the
    ''' button unchanged.
    ''' </summary>
    Public pinStatus(20) As String
    ''' <summary>
    ''' Index of the highest checked analog box, from 0 to 5, or -1 when none is checked.
    ''' cba_CheckedChanged recomputes it.
    ''' </summary>
    Public AnalogMaxChannel As Integer

    Public pwm1Ratio As Integer
    Public pwm2Ratio As Integer

#Region "Form controls"
    ''' <summary>
    ''' Each field holds the control from Form1's default instance when the module is first used.
    ''' WithEvents is what lets the Handles clauses below attach to them.
    ''' </summary>
    Public WithEvents txtA0 As TextBox = Form1.txtA0
    Public WithEvents txtA1 As TextBox = Form1.txtA1
    Public WithEvents txtA2 As TextBox = Form1.txtA2
    Public WithEvents txtA3 As TextBox = Form1.txtA3
    Public WithEvents txtA5 As TextBox = Form1.txtA5
    Public WithEvents txtB2 As TextBox = Form1.txtB2

    Public WithEvents txtB0 As TextBox = Form1.txtB0
    Public WithEvents txtB1 As TextBox = Form1.txtB1

    Public WithEvents txtC0 As TextBox = Form1.txtC0
    Public WithEvents txtC1 As TextBox = Form1.txtC1
    Public WithEvents txtC2 As TextBox = Form1.txtC2
    Public WithEvents txtC6 As TextBox = Form1.txtC6
    Public WithEvents txtC7 As TextBox = Form1.txtC7

    Public WithEvents txtA0_Graph As TextBox = Form1.txtA0_Graph
    Public WithEvents txtA1_Graph As TextBox = Form1.txtA1_Graph
    Public WithEvents txtA2_Graph As TextBox = Form1.txtA2_Graph
    Public WithEvents txtA3_Graph As TextBox = Form1.txtA3_Graph
    Public WithEvents txtA5_Graph As TextBox = Form1.txtA5_Graph
    Public WithEvents txtB2_Graph As TextBox = Form1.txtB2_Graph

    Public WithEvents txtA0_BackColor As TextBox = Form1.txtA0_BackColor
    Public WithEvents txtA1_BackColor As TextBox = Form1.txtA1_BackColor
    Public WithEvents txtA2_BackColor As TextBox = Form1.txtA2_BackColor
    Public WithEvents txtA3_BackColor As TextBox = Form1.txtA3_BackColor
    Public WithEvents txtA5_BackColor As TextBox = Form1.txtA5_BackColor
    Public WithEvents txtB2_BackColor As TextBox = Form1.txtB2_BackColor

    Public WithEvents cmdTypeA0 As Button = Form1.cmdTypeA0
    Public WithEvents cmdTypeA1 As Button = Form1.cmdTypeA1
    Public WithEvents cmdTypeA2 As Button = Form1.cmdTypeA2
    Public WithEvents cmdTypeA3 As Button = Form1.cmdTypeA3
    Public WithEvents cmdTypeA5 As Button = Form1.cmdTypeA5
    Public WithEvents cmdTypeB2 As Button = Form1.cmdTypeB2

    Public WithEvents cmdTypeB0 As Button = Form1.cmdTypeB0
    Public WithEvents cmdTypeB1 As Button = Form1.cmdTypeB1

    Public WithEvents cmdTypeC0 As Button = Form1.cmdTypeC0
    Public WithEvents cmdTypeC1 As Button = Form1.cmdTypeC1
    Public WithEvents cmdTypeC2 As Button = Form1.cmdTypeC2
    Public WithEvents cmdTypeC6 As Button = Form1.cmdTypeC6
    Public WithEvents cmdTypeC7 As Button = Form1.cmdTypeC7

    Public WithEvents cmdStatusA0 As Button = Form1.cmdStatusA0
    Public WithEvents cmdStatusA1 As Button = Form1.cmdStatusA1
    Public WithEvents cmdStatusA2 As Button = Form1.cmdStatusA2
    Public WithEvents cmdStatusA3 As Button = Form1.cmdStatusA3
    Public WithEvents cmdStatusA5 As Button = Form1.cmdStatusA5
    Public WithEvents cmdStatusB2 As Button = Form1.cmdStatusB2

    Public WithEvents cmdStatusB0 As Button = Form1.cmdStatusB0
    Public WithEvents cmdStatusB1 As Button = Form1.cmdStatusB1

    Public WithEvents cmdStatusC0 As Button = Form1.cmdStatusC0
    Public WithEvents cmdStatusC1 As Button = Form1.cmdStatusC1
    Public WithEvents cmdStatusC2 As Button = Form1.cmdStatusC2
    Public WithEvents cmdStatusC6 As Button = Form1.cmdStatusC6
    Public WithEvents cmdStatusC7 As Button = Form1.cmdStatusC7

    Public WithEvents cbA0 As CheckBox = Form1.cbA0
    Public WithEvents cbA1 As CheckBox = Form1.cbA1
    Public WithEvents cbA2 As CheckBox = Form1.cbA2
    Public WithEvents cbA3 As CheckBox = Form1.cbA3
    Public WithEvents cbA5 As CheckBox = Form1.cbA5
    Public WithEvents cbB2 As CheckBox = Form1.cbB2

    Public WithEvents cbB0 As CheckBox = Form1.cbB0
    Public WithEvents cbB1 As CheckBox = Form1.cbB1

    Public WithEvents cbC0 As CheckBox = Form1.cbC0
    Public WithEvents cbC1 As CheckBox = Form1.cbC1
    Public WithEvents cbC2 As CheckBox = Form1.cbC2
    Public WithEvents cbC6 As CheckBox = Form1.cbC6
    Public WithEvents cbC7 As CheckBox = Form1.cbC7

    Public WithEvents cbaA0 As CheckBox = Form1.cbaA0
    Public WithEvents cbaA1 As CheckBox = Form1.cbaA1
    Public WithEvents cbaA2 As CheckBox = Form1.cbaA2
    Public WithEvents cbaA3 As CheckBox = Form1.cbaA3
    Public WithEvents cbaA5 As CheckBox = Form1.cbaA5
    Public WithEvents cbaB2 As CheckBox = Form1.cbaB2
    Public WithEvents txtChannel As TextBox = Form1.txtChannel
    Public WithEvents cboTriggerChannel As ComboBox = Form1.cboTriggerChannel
    Public WithEvents cbVref As CheckBox = Form1.cbVref
#End Region


    ''' <summary>
    ''' Fills the control arrays in the shared index order and puts every pin back to Input/Low,
    ''' with analog off. It must be called before any click handler, pin_update or
    ''' PortName_initialize, since those index these arrays.
    ''' </summary>
    Public Sub SetControlArray()
        pinName(0) = "A0"
        pinName(1) = "A1"
        pinName(2) = "A2"
        pinName(3) = "A3"
        pinName(4) = "A5"
        pinName(5) = "B2"

        pinName(6) = "B0"
        pinName(7) = "B1"

        pinName(8) = "C0"
        pinName(9) = "C1"
        pinName(10) = "C2"
        pinName(11) = "C6"
        pinName(12) = "C7"

        txtPinName(0) = txtA0
        txtPinName(1) = txtA1
        txtPinName(2) = txtA2
        txtPinName(3) = txtA3
        txtPinName(4) = txtA5
        txtPinName(5) = txtB2

        txtPinName(6) = txtB0
        txtPinName(7) = txtB1

        txtPinName(8) = txtC0
        txtPinName(9) = txtC1
        txtPinName(10) = txtC2
        txtPinName(11) = txtC6
        txtPinName(12) = txtC7

        txtPinName_Graph(0) = txtA0_Graph
        txtPinName_Graph(1) = txtA1_Graph
        txtPinName_Graph(2) = txtA2_Graph
        txtPinName_Graph(3) = txtA3_Graph
        txtPinName_Graph(4) = txtA5_Graph
        txtPinName_Graph(5) = txtB2_Graph

        txtPinName_BackColor(0) = txtA0_BackColor
        txtPinName_BackColor(1) = txtA1_BackColor
        txtPinName_BackColor(2) = txtA2_BackColor
        txtPinName_BackColor(3) = txtA3_BackColor
        txtPinName_BackColor(4) = txtA5_BackColor
        txtPinName_BackColor(5) = txtB2_BackColor

        cmdPinType(0) = cmdTypeA0
        cmdPinType(1) = cmdTypeA1
        cmdPinType(2) = cmdTypeA2
        cmdPinType(3) = cmdTypeA3
        cmdPinType(4) = cmdTypeA5
        cmdPinType(5) = cmdTypeB2

        cmdPinType(6) = cmdTypeB0
        cmdPinType(7) = cmdTypeB1

        cmdPinType(8) = cmdTypeC0
        cmdPinType(9) = cmdTypeC1
        cmdPinType(10) = cmdTypeC2
        cmdPinType(11) = cmdTypeC6
        cmdPinType(12) = cmdTypeC7

        cmdPinStatus(0) = cmdStatusA0
        cmdPinStatus(1) = cmdStatusA1
        cmdPinStatus(2) = cmdStatusA2
        cmdPinStatus(3) = cmdStatusA3
        cmdPinStatus(4) = cmdStatusA5
        cmdPinStatus(5) = cmdStatusB2

        cmdPinStatus(6) = cmdStatusB0
        cmdPinStatus(7) = cmdStatusB1

        cmdPinStatus(8) = cmdStatusC0
        cmdPinStatus(9) = cmdStatusC1
        cmdPinStatus(10) = cmdStatusC2
        cmdPinStatus(11) = cmdStatusC6
        cmdPinStatus(12) = cmdStatusC7

        Dim i As Integer
        ' Every digital pin starts as an input. Its status button is disabled because the state of
        ' an input is only displayed, not set.
        For i = 0 To 12
            cmdPinType(i).Enabled = True
            cmdPinType(i).Text = "Input"
            pinType(i) = "Input"

            cmdPinStatus(i).Enabled = False
            cmdPinStatus(i).Text = "Low"
        Next i

        inputcheck(0) = cbA0
        inputcheck(1) = cbA1
        inputcheck(2) = cbA2
        inputcheck(3) = cbA3
        inputcheck(4) = cbA5
        inputcheck(5) = cbB2

        inputcheck(6) = cbB0
        inputcheck(7) = cbB1

        inputcheck(8) = cbC0
        inputcheck(9) = cbC1
        inputcheck(10) = cbC2
        inputcheck(11) = cbC6
        inputcheck(12) = cbC7

        ' Clears all digital selection boxes and enables them.
        For i = 0 To 12
            inputcheck(i).Checked = False
            inputcheck(i).Enabled = True
        Next i

        cbaPinAnalog(0) = cbaA0
        cbaPinAnalog(1) = cbaA1
        cbaPinAnalog(2) = cbaA2
        cbaPinAnalog(3) = cbaA3
        cbaPinAnalog(4) = cbaA5
        cbaPinAnalog(5) = cbaB2

        ' All six analog channels start unselected. Checking one later raises cba_CheckedChanged.
        For i = 0 To 5
            cbaPinAnalog(i).Checked = False
            cbaPinAnalog(i).Enabled = True
        Next i

        'LED indicators on Form1
        Form1.cmdGrnLED.Enabled = True
        Form1.cmdGrnLED.Text = "Off"
        Form1.cmdRedLED.Enabled = True
        Form1.cmdRedLED.Text = "Off"

        'Model differences
        If model = "iCP12As" Then
            ' For this model, the type buttons for C6, C7 and B0 are disabled and show "Disable",
            ' so they cannot be clicked. Their pinType entries stay "Input" from the loop above.
            cmdTypeC6.Text = "Disable"
            cmdTypeC6.Enabled = False

            cmdTypeC7.Text = "Disable"
            cmdTypeC7.Enabled = False

            cmdTypeB0.Text = "Disable"
            cmdTypeB0.Enabled = False

        End If

        'For debug purpose only. 
        If debugMode = True Then
            'Set digital pin as input and select all of them on Form1
            For i = 0 To 12
                ' Debug mode pre-selects every digital pin and leaves the analog channels off.
                inputcheck(i).Checked = True
                inputcheck(i).Enabled = True
            Next i

            For i = 0 To 5
                cbaPinAnalog(i).Checked = False
            Next i
        End If


    End Sub

    ''' <summary>
    ''' Shared handler for all 13 type buttons. It toggles the pin between Input and Output and
    ''' tells the device.
    ''' </summary>
    Public Sub cmdPinType_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdTypeA0.Click, cmdTypeA1.Click, cmdTypeA2.Click, cmdTypeA3.Click, cmdTypeA5.Click, cmdTypeB2.Click, _
    cmdTypeB0.Click, cmdTypeB1.Click, cmdTypeC0.Click, cmdTypeC1.Click, cmdTypeC2.Click, cmdTypeC6.Click, cmdTypeC7.Click

        Dim pinNum As Integer

        ' Select Case True picks the first Case whose expression is True. This maps the sender
        ' button to its array index.
        Select Case True
            Case sender Is cmdTypeA0 : pinNum = 0
            Case sender Is cmdTypeA1 : pinNum = 1
            Case sender Is cmdTypeA2 : pinNum = 2
            Case sender Is cmdTypeA3 : pinNum = 3
            Case sender Is cmdTypeA5 : pinNum = 4
            Case sender Is cmdTypeB2 : pinNum = 5

            Case sender Is cmdTypeB0 : pinNum = 6
            Case sender Is cmdTypeB1 : pinNum = 7

            Case sender Is cmdTypeC0 : pinNum = 8
            Case sender Is cmdTypeC1 : pinNum = 9
            Case sender Is cmdTypeC2 : pinNum = 10
            Case sender Is cmdTypeC6 : pinNum = 11
            Case sender Is cmdTypeC7 : pinNum = 12
            ' A sender that is none of the known buttons is ignored.
            Case Else
                Exit Sub
        End Select

        ' Pins 0–5 can be in analog mode, where the button shows "On" or "Off" instead of a
        ' direction.
        If pinNum < 6 Then
            If cmdPinType(pinNum).Text = "Input" Then
                cmdPinType(pinNum).Text = "Output"
                cmdPinStatus(pinNum).Enabled = True
                ' Example: A0 switched to output sends "RA0o". The status button is reset to Low
                ' and green to match.
                TxCommandBuffer("R" & pinName(pinNum) & "o")
                cmdPinStatus(pinNum).Text = "Low"
                cmdPinStatus(pinNum).BackColor = Color.Lime
            ElseIf cmdPinType(pinNum).Text = "Output" Then
                cmdPinType(pinNum).Text = "Input"
                cmdPinStatus(pinNum).Enabled = False
                ' Going back to input sends, for example, "RA0i". The status button is disabled;
                ' pin_update then drives its text.
                TxCommandBuffer("R" & pinName(pinNum) & "i")

            ElseIf cmdPinType(pinNum).Text = "Off" Then
                ' The On/Off toggle only changes the text and sends no command to the device.
                cmdPinType(pinNum).Text = "On"
            ElseIf cmdPinType(pinNum).Text = "On" Then
                cmdPinType(pinNum).Text = "Off"
            End If
        Else
            ' Pins 6–12 have no analog mode, so only Input and Output toggle. Any other text, such
            ' as "Disable", leaves the button untouched.
            If cmdPinType(pinNum).Text = "Input" Then
                cmdPinType(pinNum).Text = "Output"
                cmdPinStatus(pinNum).Enabled = True
                TxCommandBuffer("R" & pinName(pinNum) & "o")
                cmdPinStatus(pinNum).Text = "Low"
                cmdPinStatus(pinNum).BackColor = Color.Lime
            ElseIf cmdPinType(pinNum).Text = "Output" Then
                cmdPinType(pinNum).Text = "Input"
                cmdPinStatus(pinNum).Enabled = False
                TxCommandBuffer("R" & pinName(pinNum) & "i")
            End If
        End If
        ' Keeps pinType in step with whatever the button now shows, including an unchanged text.
        pinType(pinNum) = cmdPinType(pinNum).Text

    End Sub
    ''' <summary>
    ''' Shared handler for the 13 status buttons. These are enabled only by the paths that make a
    ''' pin an output, so a click sets the level of an output pin.
    ''' </summary>
    Public Sub cmdPinStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdStatusA0.Click, cmdStatusA1.Click, cmdStatusA2.Click, cmdStatusA3.Click, cmdStatusA5.Click, cmdStatusB2.Click, cmdStatusB0.Click, _
    cmdStatusB1.Click, cmdStatusC0.Click, cmdStatusC1.Click, cmdStatusC2.Click, cmdStatusC6.Click, cmdStatusC7.Click

        Dim pinNum As Integer

        Select Case True
            Case sender Is cmdStatusA0 : pinNum = 0
            Case sender Is cmdStatusA1 : pinNum = 1
            Case sender Is cmdStatusA2 : pinNum = 2
            Case sender Is cmdStatusA3 : pinNum = 3
            Case sender Is cmdStatusA5 : pinNum = 4
            Case sender Is cmdStatusB2 : pinNum = 5

            Case sender Is cmdStatusB0 : pinNum = 6
            Case sender Is cmdStatusB1 : pinNum = 7

            Case sender Is cmdStatusC0 : pinNum = 8
            Case sender Is cmdStatusC1 : pinNum = 9
            Case sender Is cmdStatusC2 : pinNum = 10
            Case sender Is cmdStatusC6 : pinNum = 11
            Case sender Is cmdStatusC7 : pinNum = 12
            Case Else
                Exit Sub
        End Select

        'Send to the device

        If cmdPinStatus(pinNum).Text = "Low" Then
            ' Low becomes High (red), sending, for example, "RC11" for C1.
            cmdPinStatus(pinNum).Text = "High"
            cmdPinStatus(pinNum).BackColor = Color.Red
            TxCommandBuffer("R" & pinName(pinNum) & "1")

        Else
            ' Any text other than "Low", normally "High", drives the pin low (green) and sends,
            ' for example, "RC10".
            cmdPinStatus(pinNum).Text = "Low"
            cmdPinStatus(pinNum).BackColor = Color.Lime
            TxCommandBuffer("R" & pinName(pinNum) & "0")

        End If

    End Sub

    ''' <summary>
    ''' Runs when an analog box is checked or unchecked. It reconfigures pins 0–5, rebuilds the
    ''' channel list and sends it to the device.
    ''' </summary>
    Public Sub cba_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbaA0.CheckedChanged, cbaA1.CheckedChanged, cbaA2.CheckedChanged, cbaA3.CheckedChanged, cbaA5.CheckedChanged, cbaB2.CheckedChanged

        Dim i As Integer

        Dim pinNum As Integer

        Select Case True
            Case sender Is cbaA0 : pinNum = 0
            Case sender Is cbaA1 : pinNum = 1
            Case sender Is cbaA2 : pinNum = 2
            Case sender Is cbaA3 : pinNum = 3
            Case sender Is cbaA5 : pinNum = 4
            Case sender Is cbaB2 : pinNum = 5
            Case Else
                Exit Sub
        End Select

        ' A newly checked channel shows "On". Its status button becomes a read-only value display
        ' with a fixed colour per channel, which the graph legend copies below.
        If cbaPinAnalog(pinNum).Checked = True Then
            cmdPinType(pinNum).Enabled = True
            cmdPinType(pinNum).Text = "On"
            pinType(pinNum) = cmdPinType(pinNum).Text

            cmdPinStatus(pinNum).Enabled = False
            cmdPinStatus(pinNum).Text = "0"
            ' Colours by index: A0 red, A1 orange, A2 yellow, A3 lime, A5 blue, B2 magenta.
            Select Case pinNum
                Case 0 : cmdPinStatus(pinNum).BackColor = Color.Red
                Case 1 : cmdPinStatus(pinNum).BackColor = Color.Orange
                Case 2 : cmdPinStatus(pinNum).BackColor = Color.Yellow
                Case 3 : cmdPinStatus(pinNum).BackColor = Color.Lime
                Case 4 : cmdPinStatus(pinNum).BackColor = Color.Blue
                Case 5 : cmdPinStatus(pinNum).BackColor = Color.Magenta
            End Select

        End If

        ' Legend text is copied from the pin's name box, so renamed pins keep their names on the
        ' graph.
        If cbaPinAnalog(pinNum).Checked = True Then
            txtPinName_Graph(pinNum).Visible = True
            txtPinName_Graph(pinNum).Text = txtPinName(pinNum).Text

            txtPinName_BackColor(pinNum).Visible = True
            txtPinName_BackColor(pinNum).BackColor = cmdPinStatus(pinNum).BackColor

        Else
            txtPinName_Graph(pinNum).Visible = False
            txtPinName_BackColor(pinNum).Visible = False
        End If

        'Find the top analog channel enabled
        AnalogMaxChannel = -1
        ' The loop ascends, so the last checked index wins. If nothing is checked,
        ' AnalogMaxChannel stays -1.
        For i = 0 To 5
            If cbaPinAnalog(i).Checked = True And AnalogMaxChannel < i Then
                AnalogMaxChannel = i
            End If
        Next i

        'Reset digital pins above top analog channel
        If AnalogMaxChannel < 5 Then
            ' Pins above the top channel leave analog mode and return to digital Input. With
            ' AnalogMaxChannel = -1 this covers all of 0–5.
            For i = AnalogMaxChannel + 1 To 5
                ' An output pin is set back to input on the device too.
                If cmdPinType(i).Text = "Output" Then TxCommandBuffer("R" & pinName(i) & "i")
                cmdPinType(i).Text = "Input"
                pinType(i) = cmdPinType(i).Text
                cmdPinType(i).Enabled = True
                cmdPinStatus(i).Enabled = False
                cmdPinStatus(i).Text = "Low"
                cmdPinStatus(i).BackColor = Color.Lime
            Next i
        End If

        ' The channel string and trigger list are rebuilt from scratch on every change. This keeps
        ' their order ascending, whichever box was clicked.
        txtChannel.Text = ""
        cboTriggerChannel.Items.Clear()

        ' Unchecked pins at or below the top channel are shown as "Off" and locked, because they
        ' lie inside the sampled range. Example: with A0 and A3 checked, AnalogMaxChannel is 3. A1
        ' and A2 become Off, A5 and B2 return to Input, txtChannel is "ad", and the trigger list
        ' is A0, A3.
        For i = 0 To AnalogMaxChannel
            If cbaPinAnalog(i).Checked = False Then
                cmdPinType(i).Enabled = False
                cmdPinType(i).Text = "Off"
                pinType(i) = cmdPinType(i).Text

                cmdPinStatus(i).Enabled = False
                cmdPinStatus(i).Text = "0"
                cmdPinStatus(i).BackColor = Color.LightGray
            Else
                ' Channel letters sent to the device are a–e for indices 0–4 and i for B2, index
                ' 5.
                Select Case i
                    Case 0
                        txtChannel.Text = txtChannel.Text & "a"
                        cboTriggerChannel.Items.Add("A0")
                    Case 1
                        txtChannel.Text = txtChannel.Text & "b"
                        cboTriggerChannel.Items.Add("A1")
                    Case 2
                        txtChannel.Text = txtChannel.Text & "c"
                        cboTriggerChannel.Items.Add("A2")
                    Case 3
                        txtChannel.Text = txtChannel.Text & "d"
                        cboTriggerChannel.Items.Add("A3")
                    Case 4
                        txtChannel.Text = txtChannel.Text & "e"
                        cboTriggerChannel.Items.Add("A5")

                    Case 5
                        txtChannel.Text = txtChannel.Text & "i"
                        cboTriggerChannel.Items.Add("B2")

                End Select
            End If
        Next i

        ' With no channel selected, nothing is sent and the logging, signal, scale, trigger,
        ' display and graph-menu groups are disabled.
        If txtChannel.Text = "" Then
            Form1.gbLogging.Enabled = False
            Form1.gbSignal.Enabled = False
            Form1.gbScale.Enabled = False
            Form1.gbTrigger.Enabled = False
            Form1.gbDisplay.Enabled = False

            Form1.gbGraphMenu.Enabled = False
        Else
            ' Example: A0 and A3 checked sends "ACMe:ad". The first listed channel becomes the
            ' trigger source.
            TxCommandBuffer("ACMe:" & txtChannel.Text)
            cboTriggerChannel.SelectedIndex = 0

            Form1.gbLogging.Enabled = True
            Form1.gbSignal.Enabled = True
            Form1.gbScale.Enabled = True
            Form1.gbTrigger.Enabled = True
            Form1.gbDisplay.Enabled = True

            Form1.gbGraphMenu.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows incoming levels on the status buttons, for input pins only. Outputs keep the state the
    ''' user set, and analog pins keep their value display.
    ''' </summary>
    Public Sub pin_update()
        Dim i As Integer
        For i = 0 To 12
            If pinType(i) = "Input" Then
                If pinStatus(i) = "1" Then
                    cmdPinStatus(i).Text = "High"
                    cmdPinStatus(i).BackColor = Color.Red
                ElseIf pinStatus(i) = "0" Then
                    cmdPinStatus(i).Text = "Low"
                    cmdPinStatus(i).BackColor = Color.Lime
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Locks the 13 name boxes and fills them from Settings.xml in the application folder when it
    ''' exists. It then copies the names of pins 0–5 to the graph legends. SetControlArray must have
    ''' run first.
    ''' </summary>
    Public Sub PortName_initialize()
        Dim i As Integer
        For i = 0 To 12
            txtPinName(i).BackColor = SystemColors.Control
            txtPinName(i).ReadOnly = True
        Next i

        ' Without the file, the name boxes keep whatever text they already had.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Settings.xml") Then
            UpdatePinName()
        End If

        For i = 0 To 5
            txtPinName_Graph(i).Text = txtPinName(i).Text
        Next i
    End Sub

    ''' <summary>
    ''' Reads pin names from Settings.xml into txtPinName. It is called only after the file's
    ''' existence has been checked.
    ''' </summary>
    Public Sub UpdatePinName()
        'Load settings to txtPinName()s
        Dim doc As New XmlDataDocument
        ' With no resolver, the document loads without fetching external DTDs or entities.
        doc.XmlResolver = Nothing
        ' The stream is opened before the Try, so a failure to open it reaches the caller rather
        ' than the Catch.
        Dim fs As New FileStream(My.Application.Info.DirectoryPath & "\Settings.xml", FileMode.Open, FileAccess.Read)
        Dim n As Integer
        Try
            doc.Load(fs)
            Dim xmlnode As XmlNodeList
            ' Pin elements are matched in document order to indices 0–12. The file needs at least
            ' 13 Pin elements, each with two or more child nodes.
            xmlnode = doc.GetElementsByTagName("Pin")

            For n = 0 To 12
                xmlnode(n).ChildNodes.Item(0).InnerText.Trim()
                ' The second child of each Pin element, trimmed, becomes the displayed name of pin
                ' n.
                txtPinName(n).Text = xmlnode(n).ChildNodes.Item(1).InnerText.Trim()
            Next
        Catch ex As Exception
            ' A damaged file, or one with fewer pins, leaves the names it does not give as they are.
        Finally
            ' The stream is closed in Finally, whether loading succeeded or not.
            fs.Close()
            fs.Dispose()
        End Try


    End Sub

End Module
