Public Class SerialLinkTests

    <Fact>
    Public Sub ApplyConnectsToTheModuleOnTheChosenPort()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)

            ' The opened port is the module path that the registry copy put into the port combo at
            ' start.
            Assert.Equal(strModulePath, frmTest.lblCOMPort.Text)
            Assert.False(frmTest.ledNotConnected.Value)
            Assert.True(frmTest.ledOut1.Enabled And frmTest.cmdAutoDoubleTapTest.Enabled And frmTest.NewToolStripMenuItem.Enabled)
            Assert.False(frmTest.cmdTTLCalibrationStop.Enabled)

        End Using

    End Sub

    <Theory>
    <InlineData(True, 1, "installed correctly")>
    <InlineData(True, 16, "latency setting longer than 1mS")>
    <InlineData(False, 1, "Cannot find the COM port drivers")>
    Public Sub CheckDriversReportsTheDriversRegistryValues(ByVal booDriverInstalled As Boolean, ByVal intLatencyTimer As Integer, ByVal strExpected As String)

        Using frmTest As frmMain = OpenMain(booDriverInstalled, intLatencyTimer)

            lstMessages.Clear()
            frmTest.cmdCheckRegistry.PerformClick()
            Pump(200)

            Assert.Contains(strExpected, Assert.Single(lstMessages))
            If booDriverInstalled Then
                Assert.Equal(strModulePath, frmTest.cboCOMPort.Text)
                Assert.Equal(CStr(intLatencyTimer), frmTest.cboPollingRate.Text)
                ' The polling rate comes from the registry's LatencyTimer, and the label turns red
                ' only above 1: latency 16 gives red, 1 does not.
                Assert.Equal(intLatencyTimer > 1, frmTest.lblLatencyTimer.ForeColor = Color.Red)
            End If

        End Using

    End Sub

    <Fact>
    Public Sub OutputLedsLatchTheOutputByte()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            frmTest.ledOut1.Value = True
            frmTest.ledOut8.Value = True

            Assert.True(WaitFor(Function() mdlModule.Outputs.Last() = "Outputs: 81"))
            Assert.Equal("81", frmTest.txtPortOutValue.Text)

        End Using

    End Sub

    <Fact>
    Public Sub InputValueLightsTheInputLeds()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            ' A5 is 1010 0101 in binary; reading from bit 0 upward gives on, off, on, off, off,
            ' on, off, on, the order in which InputLeds returns the lines.
            mdlModule.SetInputs("A5")

            Assert.True(WaitFor(Function() frmTest.txtPortInValue.Text = "A5"))
            Assert.Equal({True, False, True, False, False, True, False, True}, InputLeds(frmTest))

        End Using

    End Sub

    <Fact>
    Public Sub ClearOutputsSendsZeroOnceFromToolbarAndMenu()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            For Each tsiClear As ToolStripItem In {frmTest.NewToolStripButton, frmTest.NewToolStripMenuItem}
                frmTest.ledOut2.Value = True
                frmTest.ledOut7.Value = True
                ' ledOut2 and ledOut7 give 02 + 40 = 42; waiting for that line ensures both writes
                ' have arrived before the lines are counted.
                Assert.True(WaitFor(Function() mdlModule.Outputs.Last() = "Outputs: 42"))
                Dim intLinesBefore As Integer = mdlModule.Outputs.Length

                tsiClear.PerformClick()
                Pump(300)

                ' Exactly one new line is expected, so clearing sends 00 once and not once for
                ' each LED turned off.
                Assert.Equal({"Outputs: 00"}, mdlModule.Outputs.Skip(intLinesBefore))
                Assert.False(frmTest.ledOut2.Value Or frmTest.ledOut7.Value)
                Assert.Equal("00", frmTest.txtPortOutValue.Text)
            Next

        End Using

    End Sub

    <Fact>
    Public Sub ResetClosesThePortAndConnectsAgain()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            ' An input value first, so the "XX" of the first connection is not what the monitor sees.
            mdlModule.SetInputs("01")
            Assert.True(WaitFor(Function() frmTest.txtPortInValue.Text = "01"))

            ' The click runs synchronously, so the next assertion sees the port closed before any
            ' message is pumped; WaitFor then pumps until the form reconnects.
            frmTest.ResetCOMPortToolStripMenuItem.PerformClick()

            Assert.False(frmTest.comPort.IsOpen Or frmTest.ledConnected.Value)
            Assert.True(WaitFor(Function() frmTest.ledConnected.Value))
            Assert.True(frmTest.comPort.IsOpen)

        End Using

    End Sub

    <Fact>
    Public Sub DebuggingPanelSendsRawTextAndShowsWhatComesBack()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            frmTest.txtSend.Text = "3C"
            frmTest.cmdSend.PerformClick()
            frmTest.txtSend.Text = "##"
            frmTest.cmdSend.PerformClick()

            Assert.True(WaitFor(Function() frmTest.rtbReceived.Text.EndsWith("XX")))
            Assert.True(WaitFor(Function() mdlModule.Outputs.Last() = "Outputs: 3C"))
            Assert.Equal("", frmTest.txtSend.Text)
            frmTest.cmdClear.PerformClick()
            Assert.Equal("", frmTest.rtbReceived.Text)

        End Using

    End Sub

    <Fact>
    Public Sub ApplyReportsAPortThatCannotBeOpened()

        Using frmTest As frmMain = OpenMain()

            ' Opening fails on a path that does not exist; the form must report it and leave
            ' Apply, the port combo and Check Drivers enabled.
            frmTest.cboCOMPort.Text = "/tmp/no-such-tty"
            frmTest.cmdCheckSettings.PerformClick()

            Assert.True(WaitFor(Function() lstMessages.Any(Function(strMessage) strMessage.StartsWith("Cannot open COM port: /tmp/no-such-tty"))))
            Assert.True(frmTest.cmdCheckSettings.Enabled And frmTest.cboCOMPort.Enabled And frmTest.cmdCheckRegistry.Enabled)
            Assert.False(frmTest.ledConnected.Value)

        End Using

    End Sub

    <Fact>
    Public Sub ApplyReportsAPortWhereNothingAnswersAfterTenProbes()

        Using frmTest As frmMain = OpenMain()

            ' Twice: the probes are counted from 0 again on each Apply.
            For intApply As Integer = 1 To 2
                lstMessages.Clear()
                ' /dev/null opens and accepts writes but never returns data, so no probe is
                ' answered.
                frmTest.cboCOMPort.Text = "/dev/null"
                frmTest.cmdCheckSettings.PerformClick()

                Assert.True(WaitFor(Function() frmTest.tmrReset.Enabled))
                ' tmrReset runs while probing; the failure message is given 6000 ms, more than
                ' WaitFor's 5000 ms default.
                Assert.True(WaitFor(Function() lstMessages.Any(Function(strMessage) strMessage.StartsWith("Cannot detect a JALROTEC USB TTL module on COM port: /dev/null")), 6000))
                Assert.False(frmTest.tmrReset.Enabled Or frmTest.ledConnected.Value)
                Assert.True(frmTest.cmdCheckSettings.Enabled And frmTest.cboCOMPort.Enabled And frmTest.cmdCheckRegistry.Enabled)
            Next

        End Using

    End Sub

End Class
