Imports SmartDAQ

' SmartDAQ's PWM window, pin names, hide panel, debug panels and power saving.
Public Class SmartDaqPanelTests
    Inherits SmartDaqBoard

    <Fact>
    Public Sub PwmWindowDrivesBothOutputsAndGivesThePinsBackOnClosing()
        ' Opening the PWM window from the main form is expected to leave it visible, with its
        ' first output labelled for pin C1.
        Connect()
        form.cmdPWMcontrol.PerformClick()
        Dim pwm As pwmControl = Global.SmartDAQ.My.MyProject.Forms.pwmControl
        Assert.True(pwm.Visible)
        Assert.Equal("[C1]", pwm.lblRC1.Text)
        pwm.cmdPWM1_On.PerformClick()
        ScrollTo(pwm.HScrollBar_PWM1, 512)
        pwm.cmdPWM2_On.PerformClick()
        ' The expected text follows the clicks in order. Enabling PWM1 sends
        ' (PM1e)(PM1f:010k)(PM1r:0000). Scrolling to 512 sends (PM1r:0512). Enabling PWM2 sends
        ' (PM2e), then (PM1f:010k), then (PM2r:0000).
        Assert.Equal("(PM1e)(PM1f:010k)(PM1r:0000)(PM1r:0512)(PM2e)(PM1f:010k)(PM2r:0000)", Sent(1000))
        ' The percentage and volt boxes follow the scroll position: 512 is expected to read as
        ' 50.0 and 2.502.
        Assert.Equal("50.0", pwm.txtPWM1_Percentage.Text)
        Assert.Equal("2.502", pwm.txtPWM1_Volt.Text)
        ' While the outputs run, the main form's C2 status button is expected to show the ratio
        ' and C1's type button to read PWM.
        Assert.Equal("512", form.cmdStatusC2.Text)
        Assert.Equal("PWM", form.cmdTypeC1.Text)
        ' The frequency group is expected to be locked once an output is on.
        Assert.False(pwm.gbFreq_Setting.Enabled)
        pwm.Close()
        ' Closing is expected to disable both outputs and then put RC2 and RC1 back to input, in
        ' that order.
        Assert.Equal("(PM1d)(PM2d)(RC2i)(RC1i)", Sent(1000))
        Assert.Equal("Input", form.cmdTypeC2.Text)
        ' Entry 9 of the module's pin type table is expected to read Input again as well.
        Assert.Equal("Input", Module_Ports.pinType(9))
    End Sub

    <Fact>
    Public Sub PinNamesAreSavedToSettingsAndLoadedAtStart()
        ' Settings.xml is looked for in the directory the SmartDAQ application reports as its own.
        Dim settings As String = IO.Path.Combine(Global.SmartDAQ.My.MyProject.Application.Info.DirectoryPath, "Settings.xml")
        Connect()
        Try
            ' btnPortEdit toggles edit mode. The first click unlocks the name boxes, and the
            ' second saves them to the settings file.
            form.btnPortEdit.PerformClick()
            Assert.False(form.txtA0.ReadOnly)
            form.txtA0.Text = "Temp"
            form.txtC7.Text = "Door"
            form.btnPortEdit.PerformClick()
            Assert.Equal("Temp", form.txtA0_Graph.Text)
            Dim saved As New Xml.XmlDocument()
            saved.Load(settings)
            ' Thirteen Pin elements are expected, and C7's name is expected in the thirteenth
            ' Pin_name.
            Assert.Equal(13, saved.GetElementsByTagName("Pin").Count)
            Assert.Equal("Door", saved.GetElementsByTagName("Pin_name")(12).InnerText)
            form.btnPortEdit.PerformClick()
            form.btnPortReset.PerformClick()
            ' Reset only rewrites the boxes, so the file still holds Temp and Door for the next
            ' load.
            Assert.Equal("A0", form.txtA0.Text)                          ' on screen only
            Module_Ports.PortName_initialize()                           ' as the next start does
            Assert.Equal("Temp", form.txtA0.Text)
            Assert.Equal("Door", form.txtC7.Text)
            ' A truncated file is expected to leave the names already shown in place.
            IO.File.WriteAllText(settings, "<Table><Pin>")                ' a damaged file
            Module_Ports.PortName_initialize()
            Assert.Equal("Temp", form.txtA0.Text)
        Finally
            ' The cleanup deletes the file and restores every box from the pinName table. The
            ' button caption is put back because the third click left edit mode on.
            IO.File.Delete(settings)
            For i As Integer = 0 To 12
                Module_Ports.txtPinName(i).Text = Module_Ports.pinName(i)
            Next
            form.btnPortEdit.Text = "Edit"
        End Try
    End Sub

    <Fact>
    Public Sub HidePanelShrinksToTheGraphAndBack()
        ' The start position is kept so the restore can be compared with it.
        Dim place As Point = form.gbGraph.Location
        FormInput.Press(form.lbHidePanel)
        Assert.Equal("[<<>>]", form.lbHidePanel.Text)
        Assert.False(form.gbPort.Visible)
        ' With the port panel hidden, the graph is expected to move to the top-left corner at (10,
        ' 4).
        Assert.Equal(New Point(10, 4), form.gbGraph.Location)
        FormInput.Press(form.lbHidePanel)
        Assert.True(form.gbPort.Visible)
        Assert.Equal(place, form.gbGraph.Location)
    End Sub

    <Fact>
    Public Sub DebugPortOpensThePanelsThatFeedAndEchoTheProgram()
        ' The port name Dbg12 is expected to open the debug group on connecting.
        form.cboPort.Text = "Dbg12"
        form.cmdConnect.PerformClick()
        Try
            Assert.True(form.gbDebug.Visible)
            form.cmdDbgUnlock.PerformClick()
            Assert.True(form.gbPort.Enabled)
            form.cbaA0.Checked = True
            form.cmdRun.PerformClick()
            ' After one pump, Run_Start is cleared so that only the two stimulate clicks can
            ' change data_cnt.
            BoardPty.Pump(Nothing, 100)
            Module_Graph.Run_Start = False
            Dim before As Integer = Module_Functions.data_cnt
            form.cmdDbgStimulate.PerformClick()
            form.cmdDbgStimulate.PerformClick()
            Assert.Equal(before + 2, Module_Functions.data_cnt)
            ' A frame typed into the debug transmit box is handled like a board reply. This model
            ' reply is expected to set the model label.
            form.txtTxCommand.Text = "<ZMDr:iCP12As>"
            form.cmdDebugTx.PerformClick()
            Assert.Equal("iCP12A SubG", form.lblModel.Text)
            form.rtbData.Clear()
            ' The text is expected to be wrapped in parentheses, echoed into rtbData and added to
            ' txBufStr.
            form.TextBox2.Text = "RB41"
            form.btnSend2.PerformClick()
            Assert.Equal("(RB41)", form.rtbData.Text)
            Assert.Contains("(RB41)", Module_Functions.txBufStr)
            ' The first stop click pauses the echo and the second resumes it, so the later send
            ' leaves rtbData unchanged.
            form.cmdRtbStop.PerformClick()
            form.btnSend2.PerformClick()
            Assert.Equal("(RB41)", form.rtbData.Text)                    ' the echo is stopped
            form.cmdRtbStop.PerformClick()
            form.btnClear.PerformClick()
            Assert.Equal("", form.rtbData.Text)
            form.DataUpdate("<ACMr:a0200+0000>")
            form.cmdResetErr.PerformClick()
            Assert.Equal("", form.TextBox3.Text)
        Finally
            ' The second Run click ends the run, and the debug state is reset so later tests see a
            ' normally connected form.
            form.cmdRun.PerformClick()
            Module_Functions.txBufStr = ""
            Module_Debug.debugMode = False
            form.gbDebug.Visible = False
            form.cmdConnect.Enabled = True
            form.cboPort.Text = ""
        End Try
    End Sub

    ' In a domain of its own, patched as the launcher patches the programs' domain, SmartDAQ starts
    ' afresh: its frames are read on the scale it starts with.
    <Fact>
    Public Sub DebugPortReadsATypedFrameInVoltsFromTheStart()
        ' The new domain gets the current setup information, so it resolves assemblies from the
        ' same base directory.
        Dim fresh As AppDomain = AppDomain.CreateDomain("SmartDAQ", Nothing, AppDomain.CurrentDomain.SetupInformation)
        ' First throws if no assembly named Launcher is loaded.
        Dim launcher As String = AppDomain.CurrentDomain.GetAssemblies().First(Function(a) a.GetName().Name = "Launcher").Location
        Try
            ' The patch class is created inside the fresh domain, so only that domain's serial
            ' handling is patched.
            fresh.CreateInstanceFromAndUnwrap(launcher, "Launcher.SerialPatches").Install(IO.Path.GetDirectoryName(launcher))
            ' DoCallBack needs a shared method. The reading comes back through the domain's data
            ' slot because objects in the fresh domain cannot be read directly.
            fresh.DoCallBack(AddressOf TypeAFrameOnTheDebugPort)
            ' The reading is compared to three decimal places.
            Assert.Equal(2.502, CDbl(fresh.GetData("volts")), 3)
        Finally
            AppDomain.Unload(fresh)
        End Try
    End Sub

    Private Shared Sub TypeAFrameOnTheDebugPort()
        Dim form As Global.SmartDAQ.Form1 = SmartDaqForm.Shown()
        form.cboPort.Text = "Dbg12"
        form.cmdConnect.PerformClick()
        form.cmdDbgUnlock.PerformClick()
        form.cbaA0.Checked = True
        form.cmdRun.PerformClick()
        form.txtTxCommand.Text = "<TT0r:a0200>"
        form.cmdDebugTx.PerformClick()
        ' The latest reading of channel A0 is stored under the key that the test reads back.
        AppDomain.CurrentDomain.SetData("volts", Module_Functions.sgLatestADC(0))
    End Sub

    <Fact>
    Public Sub PowerSavingGoesThroughKernel32()
        ' Turning power saving off first gives a known starting state. Each call is then expected
        ' to return the flags it requests.
        PowerManager.PowerSaveOff()
        Assert.Equal(PowerManager.EXECUTION_STATE.ES_CONTINUOUS Or PowerManager.EXECUTION_STATE.ES_DISPLAY_REQUIRED Or PowerManager.EXECUTION_STATE.ES_SYSTEM_REQUIRED,
                     PowerManager.PowerSaveOn())
        Assert.Equal(PowerManager.EXECUTION_STATE.ES_CONTINUOUS, PowerManager.PowerSaveOff())
    End Sub
End Class
