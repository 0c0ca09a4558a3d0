Public Class TimingTests

    ''' <summary>The trial column of the results grid, and the row that DisplayDoubleTapData labels strLabel.</summary>
    Private Shared Function GridValue(ByVal frmTest As frmMain, ByVal strLabel As String) As String
        ' Column 0 holds the row label and column 1 the trial value; First throws
        ' InvalidOperationException when no row has that label, so a missing row fails the test
        ' rather than returning Nothing.
        Return CStr(frmTest.sprTimingData.Rows.Cast(Of DataGridViewRow)().First(Function(rowGrid) CStr(rowGrid.Cells(0).Value) = strLabel).Cells(1).Value)
    End Function

    Private Shared Sub SendPulses(ByVal mdlModule As ModuleStandIn, ByVal intPulses As Integer)
        For intPulse As Integer = 1 To intPulses
            ' The input is held between these two SetInputs calls for one Pump(50), which is why
            ' the duration tests expect lblElapsed between 40 and 1000.
            mdlModule.SetInputs("01")
            Pump(50)
            mdlModule.SetInputs("00")
            ' The second Pump leaves the input low before the next pulse, so consecutive pulses
            ' stay separate.
            Pump(50)
        Next
    End Sub

    <Fact>
    Public Sub LatencyAutoTestFillsTheResultsAndPasses()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            frmTest.numTTCycles.Value = 10
            frmTest.cmdAutoDoubleTapTest.PerformClick()

            Assert.True(WaitFor(Function() lstMessages.Contains("USB TTL Auto Test latency validation check passed.")))
            ' The labels must show the same formatted text as the grid's Mean and SD rows, plus
            ' the "mS" suffix.
            Assert.Equal("Mean: " & GridValue(frmTest, "Mean") & "mS", frmTest.lblMean.Text)
            Assert.Equal("SD: " & GridValue(frmTest, "SD") & "mS", frmTest.lblSD.Text)
            Assert.InRange(CDbl(GridValue(frmTest, "Min")), 0.14, 1)
            ' One chart point per cycle, matching the 10 set on numTTCycles.
            Assert.Equal(10, frmTest.chtTimingTestData.Series(0).Points.Count)
            Assert.True(frmTest.cmdAutoDoubleTapTest.Enabled)
            ' The module's timer counts are no input values: the input LEDs end all off.
            Assert.Equal("00", frmTest.txtPortInValue.Text)
            Assert.DoesNotContain(True, InputLeds(frmTest))

        End Using

    End Sub

    <Fact>
    Public Sub LatencyAutoTestWithNoAnswersReportsNoCommunication()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            ' Suspended after Connect, so the connection succeeds and only the test's own requests
            ' go unanswered.
            mdlModule.Suspend()
            frmTest.numTTCycles.Value = 3
            frmTest.cmdAutoDoubleTapTest.PerformClick()

            Assert.True(WaitFor(Function() lstMessages.Any(Function(strMessage) strMessage.Contains("cannot communicate with the USB TTL Module"))))
            ' With no replies, the summary rows hold zero values, not stale or missing ones.
            Assert.Equal("0.00", GridValue(frmTest, "Max"))
            Assert.DoesNotContain(lstMessages, Function(strMessage) strMessage.Contains("check passed.") Or strMessage.Contains("longer than 1mS"))

        End Using

    End Sub

    <Fact>
    Public Sub InputDurationShowsTheLengthOfEachPulseOnLine1()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            frmTest.cmdTTLCalibrationOn.PerformClick()
            ' Starting calibration swaps which of the two buttons is enabled, and Stop at 72 swaps
            ' them back.
            Assert.True(frmTest.cmdTTLCalibrationStop.Enabled And Not frmTest.cmdTTLCalibrationOn.Enabled)

            SendPulses(mdlModule, 1)

            Assert.True(WaitFor(Function() frmTest.lblElapsed.Text <> "-"))
            Assert.InRange(Val(frmTest.lblElapsed.Text), 40, 1000)
            frmTest.cmdTTLCalibrationStop.PerformClick()
            Assert.Equal("-", frmTest.lblElapsed.Text)
            Assert.True(frmTest.cmdTTLCalibrationOn.Enabled And Not frmTest.cmdTTLCalibrationStop.Enabled)

        End Using

    End Sub

    <Fact>
    Public Sub RoundTripTimingShowsThePcClockTime()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            frmTest.cmdAPITime.PerformClick()

            Assert.True(WaitFor(Function() frmTest.lblElapsed.Text <> "-"))
            Assert.InRange(Val(frmTest.lblElapsed.Text), 0.001, 1000)

        End Using

    End Sub

    <Fact>
    Public Sub DoubleTapLatencyShowsTheModulesCountOverThePicFactor()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            frmTest.cmdPICLatencyTest.PerformClick()

            Assert.True(WaitFor(Function() frmTest.lblElapsed.Text <> "-"))
            ' The last two characters of the received text are read as a hex count, so "1C" gives
            ' 28.
            Dim intCount As Integer = Convert.ToInt32(frmTest.rtbReceived.Text.Substring(frmTest.rtbReceived.Text.Length - 2), 16)
            ' With 28, 28 / 13.832 gives 2.024, shown as "2.024mS".
            Assert.Equal(FormatNumber(intCount / 13.832, 3) & "mS", frmTest.lblElapsed.Text)
            Assert.InRange(intCount, 2, 255)

        End Using

    End Sub

    <Fact>
    Public Sub RoundTripAutoTestFillsTheResults()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            frmTest.numTTCycles.Value = 3
            frmTest.cmdAutoRoundTripTest.PerformClick()

            Assert.True(WaitFor(Function() lstMessages.Any(Function(strMessage) strMessage.Contains("latency validation check"))))
            ' The DataGridView indexer takes (column, row), so this checks column 1 of rows 0 to
            ' 2, the three trial times.
            Assert.All({1, 2, 3}, Sub(intTrial) Assert.True(CDbl(frmTest.sprTimingData(1, intTrial - 1).Value) > 0))

            ' A run whose trials get no reply shows no times left from the run before.
            mdlModule.Suspend()
            ' Cleared so that the wait below matches only the second run's message, not the first.
            lstMessages.Clear()
            frmTest.cmdAutoRoundTripTest.PerformClick()
            Assert.True(WaitFor(Function() lstMessages.Any(Function(strMessage) strMessage.Contains("latency validation check"))))
            Assert.Equal("0.00", GridValue(frmTest, "Max"))

        End Using

    End Sub

    <Fact>
    Public Sub TtlDurationAutoTestEndsAfterItsTrialsAndFailsPulsesOver1ms()

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            frmTest.numTTCycles.Value = 2
            frmTest.cmdAutoCalibrationTest.PerformClick()

            SendPulses(mdlModule, 2)

            Assert.True(WaitFor(Function() lstMessages.Any(Function(strMessage) strMessage.Contains("mean event marking time longer than 1mS"))))
            Assert.InRange(CDbl(GridValue(frmTest, "Min")), 40, 1000)
            ' Two trial rows plus seven labelled rows; IsNewRow excludes the grid's empty entry
            ' row.
            Assert.Equal(2 + 7, frmTest.sprTimingData.Rows.Cast(Of DataGridViewRow)().Count(Function(rowGrid) Not rowGrid.IsNewRow))

            ' The test has ended and its flags are cleared: a further pulse is not timed.
            Dim strLastElapsed As String = frmTest.lblElapsed.Text
            SendPulses(mdlModule, 1)
            ' Gives the UI time to handle the pulse, so an unchanged label shows that no timing
            ' took place.
            Pump(300)
            Assert.Equal(strLastElapsed, frmTest.lblElapsed.Text)

        End Using

    End Sub

End Class
