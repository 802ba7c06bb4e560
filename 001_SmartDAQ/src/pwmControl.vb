''' <summary>
''' Drives two PWM channels on a connected device by queuing text commands through TxCommandBuffer
''' and keeping the shared pinType table and the C1/C2 pin controls in step. Channel PM1 is tied to
''' pinType(10) and the C2 buttons, and PM2 to pinType(9) and the C1 buttons. The scroll bars set a
''' ratio that is shown as a percentage and as a voltage scaled by Form1's measured Vdd. Switching a
''' channel on sends enable, frequency and ratio in that order, and switching it off sends disable
''' and returns the pin to input. The frequency group stays locked while either channel is on, and
''' closing the form while connected turns both channels off.
''' </summary>
Public Class pwmControl

    ''' <summary>
    ''' Shows the channel names typed on Form1 in square brackets.
    ''' </summary>
    Private Sub pwmControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblRC1.Text = "[" & Form1.txtC1.Text & "]"
        lblRC2.Text = "[" & Form1.txtC2.Text & "]"
    End Sub

    Private Sub main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The connection state is read from the connect button's caption, so commands are queued
        ' only while it reads "Disconnect".
        If Form1.cmdConnect.Text = "Disconnect" Then
            TxCommandBuffer("PM1d")
            TxCommandBuffer("PM2d")

            pinType(10) = "Input"
            cmdTypeC2.Text = "Input"
            cmdTypeC2.Enabled = True
            cmdStatusC2.Text = "Low"
            TxCommandBuffer("RC2i")

            pinType(9) = "Input"
            cmdTypeC1.Text = "Input"
            cmdTypeC1.Enabled = True
            cmdStatusC1.Text = "Low"
            TxCommandBuffer("RC1i")
        End If
    End Sub

    Private Sub HScrollBar_Freq_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_Freq.Scroll
        ' Only updates the text box; the frequency reaches the device when a channel is next
        ' switched on.
        txtPWM_Frequency.Text = HScrollBar_Freq.Value
    End Sub

    Private Sub HScrollBar_PWM1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_PWM1.Scroll
        pwm1Ratio = HScrollBar_PWM1.Value
        txtPWM1_Ratio.Text = HScrollBar_PWM1.Value
        cmdStatusC2.Text = HScrollBar_PWM1.Value
        ' Ratio 512 gives 512/1023*100 = 50.05, shown as "50.0"; with a Vdd of 5.0 the voltage is
        ' 2.50244, shown as "2.502".
        txtPWM1_Percentage.Text = Format((HScrollBar_PWM1.Value / 1023 * 100), "0.0")
        txtPWM1_Volt.Text = Format(HScrollBar_PWM1.Value / 1023 * Form1.txtActualVdd.Text, "0.000")
        ' The ratio is zero-padded to four digits, so 37 is sent as "PM1r:0037".
        TxCommandBuffer("PM1r:" & Format(HScrollBar_PWM1.Value, "0000"))
    End Sub

    Private Sub HScrollBar_PWM2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_PWM2.Scroll
        pwm2Ratio = HScrollBar_PWM2.Value
        txtPWM2_Ratio.Text = HScrollBar_PWM2.Value
        ' Mirrors channel 1 with PM2 commands and the C1 controls.
        cmdStatusC1.Text = HScrollBar_PWM2.Value
        txtPWM2_Percentage.Text = Format((HScrollBar_PWM2.Value / 1023 * 100), "0.0")
        txtPWM2_Volt.Text = Format(HScrollBar_PWM2.Value / 1023 * Form1.txtActualVdd.Text, "0.000")
        TxCommandBuffer("PM2r:" & Format(HScrollBar_PWM2.Value, "0000"))

    End Sub

    Private Sub cmdPWM1_On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPWM1_On.Click
        If cmdPWM1_On.Text = "Off" Then
            cmdPWM1_On.Text = "On"
            cmdPWM1_On.BackColor = Color.Lime
            HScrollBar_PWM1.Enabled = True
            TxCommandBuffer("PM1e")
            ' CInt throws if the frequency box is not numeric; a value of 20 is sent as
            ' "PM1f:020k".
            TxCommandBuffer("PM1f:" & Format(CInt(txtPWM_Frequency.Text), "000") & "k")
            TxCommandBuffer("PM1r:" & Format(HScrollBar_PWM1.Value, "0000"))

            ' Marks the pin as PWM and disables its type and status buttons, so the pin cannot be
            ' reconfigured while it is being driven.
            pinType(10) = "PWM"
            pwm1Ratio = HScrollBar_PWM1.Value
            cmdTypeC2.Text = "PWM"
            cmdTypeC2.Enabled = False
            cmdStatusC2.Text = HScrollBar_PWM1.Value
            cmdStatusC2.Enabled = False
            gbFreq_Setting.Enabled = False
        Else
            cmdPWM1_On.Text = "Off"
            cmdPWM1_On.BackColor = Color.Red
            HScrollBar_PWM1.Enabled = False
            TxCommandBuffer("PM1d")

            ' Resets the pin to input and queues RC2i so the device's pin state matches the
            ' display.
            pinType(10) = "Input"
            cmdTypeC2.Text = "Input"
            cmdTypeC2.Enabled = True
            cmdStatusC2.Text = "Low"
            TxCommandBuffer("RC2i")
        End If

        ' The frequency is shared by both channels, so it becomes editable again only when both
        ' are off.
        If cmdPWM1_On.Text = "Off" And cmdPWM2_On.Text = "Off" Then
            gbFreq_Setting.Enabled = True
        End If
    End Sub


    Private Sub cmdPWM2_On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPWM2_On.Click
        If cmdPWM2_On.Text = "Off" Then
            cmdPWM2_On.Text = "On"
            cmdPWM2_On.BackColor = Color.Lime
            HScrollBar_PWM2.Enabled = True
            TxCommandBuffer("PM2e")
            TxCommandBuffer("PM1f:" & Format(CInt(txtPWM_Frequency.Text), "000") & "k")
            TxCommandBuffer("PM2r:" & Format(HScrollBar_PWM2.Value, "0000"))

            pinType(9) = "PWM"
            pwm2Ratio = HScrollBar_PWM2.Value
            cmdTypeC1.Text = "PWM"
            cmdTypeC1.Enabled = False
            cmdStatusC1.Text = HScrollBar_PWM2.Value
            cmdStatusC1.Enabled = False
            gbFreq_Setting.Enabled = False
        Else
            cmdPWM2_On.Text = "Off"
            cmdPWM2_On.BackColor = Color.Red
            HScrollBar_PWM2.Enabled = False
            TxCommandBuffer("PM2d")

            pinType(9) = "Input"
            cmdTypeC1.Text = "Input"
            cmdTypeC1.Enabled = True
            cmdStatusC1.Text = "Low"
            TxCommandBuffer("RC1i")
        End If

        If cmdPWM1_On.Text = "Off" And cmdPWM2_On.Text = "Off" Then
            gbFreq_Setting.Enabled = True
        End If
    End Sub

    Private Sub cboPWM1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPWM1.CheckedChanged
        If cboPWM1.Checked Then
            ' Setting Value in code does not raise the Scroll event, so this preset neither
            ' updates pwm1Ratio nor sends a ratio command; unchecking the box changes nothing.
            HScrollBar_PWM1.Value = 512
            txtPWM1_Ratio.Text = HScrollBar_PWM1.Value
            txtPWM1_Percentage.Text = Format(HScrollBar_PWM1.Value / 1023 * 100, "0.0")
            txtPWM1_Volt.Text = Format(HScrollBar_PWM1.Value / 1023 * Form1.txtActualVdd.Text, "0.000")

        End If
    End Sub

    Private Sub cboPWM2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPWM2.CheckedChanged
        ' Same preset for channel 2, with the same limits.
        If cboPWM2.Checked Then
            HScrollBar_PWM2.Value = 512
            txtPWM2_Ratio.Text = HScrollBar_PWM2.Value
            txtPWM2_Percentage.Text = Format(HScrollBar_PWM2.Value / 1023 * 100, "0.0")
            txtPWM2_Volt.Text = Format(HScrollBar_PWM2.Value / 1023 * Form1.txtActualVdd.Text, "0.000")

        End If
    End Sub
End Class
