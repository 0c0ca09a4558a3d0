' Drives a USB serial TTL module from the main form: eight output switches are packed into one
' byte and written as two hex characters, and each two-character reply is shown, decoded onto
' eight input lamps, or used as a timing result. Connecting runs in a fixed order: ResetCOMPort
' starts tmrOpenCOMPort, which opens the port and starts tmrReset to send "#" pings and
' tmrSerialMonitor to watch for the "XX" reply. The flags booSingleTap, booDoubleTap,
' booTTLCalibration and booAutoTest are shared between the buttons and timers that start a test
' and ShowBytesReceived, which reads the flags to decide what a reply means. Timed trials store
' results in strTimingTestData, indexed by intTimingTestCounter, and DisplayDoubleTapData turns
' those results into a table, a chart and a pass or warning message.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the typed text to the port as it stands, with no terminator added, and then clears the
    ''' box.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click

        comPort.Write("" & txtSend.Text)
        txtSend.Text = ""

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        rtbReceived.Text = ""

    End Sub

    ''' <summary>
    ''' Builds the output byte by adding each lit switch's bit weight: ledOut8 is 128 and ledOut1 is
    ''' 1. For example, with only ledOut8 and ledOut1 lit the total is 129, which "X2" formats as
    ''' "81". The two hex characters are then written to the port.
    ''' </summary>
    Sub CheckOutLEDs()

        intOutputPortValue = 0
        If ledOut8.Value = True Then
            intOutputPortValue = intOutputPortValue + 128
        End If
        If ledOut7.Value = True Then
            intOutputPortValue = intOutputPortValue + 64
        End If
        If ledOut6.Value = True Then
            intOutputPortValue = intOutputPortValue + 32
        End If
        If ledOut5.Value = True Then
            intOutputPortValue = intOutputPortValue + 16
        End If
        If ledOut4.Value = True Then
            intOutputPortValue = intOutputPortValue + 8
        End If
        If ledOut3.Value = True Then
            intOutputPortValue = intOutputPortValue + 4
        End If
        If ledOut2.Value = True Then
            intOutputPortValue = intOutputPortValue + 2
        End If
        If ledOut1.Value = True Then
            intOutputPortValue = intOutputPortValue + 1
        End If

        strHex = intOutputPortValue.ToString("X2")
        txtPortOutValue.Text = strHex

        comPort.Write("" & txtPortOutValue.Text)

    End Sub

    ''' <summary>
    ''' Decodes a two-character hex reply onto ledIn1 to ledIn8 by taking off bit weights from 128
    ''' down to 1. For example, "A5" is 165: 128 lights ledIn8 and leaves 37, 32 lights ledIn6 and
    ''' leaves 5, 4 lights ledIn3 and leaves 1, and 1 lights ledIn1. The "XX" reply and values of
    ''' 256 or more leave the lamps unchanged. Text that is not hex throws inside the Try and is
    ''' ignored.
    ''' </summary>
    Sub CheckInLEDs()

        Try

            If strBytesReceived <> "XX" Then

                intRemainder = 0
                intInputPortValue = Convert.ToInt32(strBytesReceived, 16)

                If intInputPortValue < 256 Then

                    intRemainder = intInputPortValue \ 128
                    If intRemainder = 1 Then
                        ledIn8.Value = True
                        intInputPortValue = intInputPortValue - 128
                    Else
                        ledIn8.Value = False
                    End If

                    intRemainder = intInputPortValue \ 64
                    If intRemainder = 1 Then
                        ledIn7.Value = True
                        intInputPortValue = intInputPortValue - 64
                    Else
                        ledIn7.Value = False
                    End If

                    intRemainder = intInputPortValue \ 32
                    If intRemainder = 1 Then
                        ledIn6.Value = True
                        intInputPortValue = intInputPortValue - 32
                    Else
                        ledIn6.Value = False
                    End If

                    intRemainder = intInputPortValue \ 16
                    If intRemainder = 1 Then
                        ledIn5.Value = True
                        intInputPortValue = intInputPortValue - 16
                    Else
                        ledIn5.Value = False
                    End If

                    intRemainder = intInputPortValue \ 8
                    If intRemainder = 1 Then
                        ledIn4.Value = True
                        intInputPortValue = intInputPortValue - 8
                    Else
                        ledIn4.Value = False
                    End If

                    intRemainder = intInputPortValue \ 4
                    If intRemainder = 1 Then
                        ledIn3.Value = True
                        intInputPortValue = intInputPortValue - 4
                    Else
                        ledIn3.Value = False
                    End If

                    intRemainder = intInputPortValue \ 2
                    If intRemainder = 1 Then
                        ledIn2.Value = True
                        intInputPortValue = intInputPortValue - 2
                    Else
                        ledIn2.Value = False
                    End If

                    intRemainder = intInputPortValue \ 1
                    If intRemainder = 1 Then
                        ledIn1.Value = True
                        intInputPortValue = intInputPortValue - 1
                    Else
                        ledIn1.Value = False
                    End If

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Starts one manual round-trip timing. The counter is read before the write, so the measured
    ''' time includes sending "##". ShowBytesReceived reads the second counter value when "XX" comes
    ''' back.
    ''' </summary>
    Private Sub cmdAPITime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAPITime.Click

        booSingleTap = True

        QueryPerformanceCounter(Ctr1)
        comPort.Write("##")

    End Sub

    Private Sub cmdTTLCalibrationOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTTLCalibrationOn.Click

        Cursor = Cursors.AppStarting
        DisableInterface()
        booAutoTest = False
        ' This must come after DisableInterface, because DisableInterface always turns the stop
        ' button off.
        cmdTTLCalibrationStop.Enabled = True
        booTTLCalibration = True

    End Sub

    Private Sub cmdTTLCalibrationStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTTLCalibrationStop.Click

        EnableInterface()
        lblElapsed.Text = "-"
        Cursor = Cursors.Default
        ShowCursor()

        booTTLCalibration = False

    End Sub

    Private Sub cmdPICLatencyTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPICLatencyTest.Click

        ' Starts one manual double-tap timing. The module's hex reply is converted to milliseconds
        ' in ShowBytesReceived using dblPICFactor.
        txtPortInValue.Text = "00"
        booDoubleTap = True
        comPort.Write(">>")
        ' DiscardOutBuffer drops any of these bytes that are still waiting in the output buffer.
        comPort.DiscardOutBuffer()
        comPort.Write("<<")
        comPort.DiscardOutBuffer()

    End Sub

    Private Sub ResetCOMPortToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCOMPortToolStripMenuItem.Click

        ' The port is only closed here. Opening happens later on the tmrOpenCOMPort tick, so this
        ' handler returns and the wait cursor can appear first.
        Cursor = Cursors.WaitCursor
        ShowWaitCursor()
        DisableInterface()
        ResetCOMPort()

    End Sub

    ''' <summary>
    ''' Each tick adds 250 to intResetCounter and sends a "#" ping. tmrSerialMonitor stops this
    ''' timer when "XX" arrives. Otherwise, on the tenth tick the counter reaches exactly 2500 and
    ''' the timer gives up. ResetCOMPort sets the counter back to 0, so each reset gets ten pings.
    ''' </summary>
    Private Sub tmrReset_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReset.Tick

        intResetCounter = intResetCounter + 250

        comPort.Write("#")

        If intResetCounter = 2500 Then

            tmrReset.Enabled = False

            strMessageText = ""
            strMessageText = "Cannot detect a JALROTEC USB TTL module on COM port: " & strCOMPort & vbNewLine & vbNewLine
            strMessageText = strMessageText & "Confirm that the JALROTEC USB TTL module is connected or choose another COM port."
            MessageBox.Show(strMessageText, "Communications Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' This puts the cursor back and re-enables only the controls needed to pick another
            ' port and try again.
            ShowCursor()
            UseWaitCursor = False
            Cursor = Cursors.Default
            cmdCheckRegistry.Enabled = True
            cmdCheckSettings.Enabled = True
            cboCOMPort.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Fills the grid with one row per trial and then summary rows, plots the trials, and shows a
    ''' verdict. A trial that got no reply has an empty string, which Val reads as 0, so it counts
    ''' as 0 mS.
    ''' </summary>
    Sub DisplayDoubleTapData()

        Dim dblMeanMS As Double
        Dim dblSDVariance As Double
        Dim dblSDMS As Double

        Dim dblTotalMS As Double
        Dim dblCurrentData As Double
        Dim dblAllDeviation2 As Double

        Dim dblMax As Double
        Dim dblMin As Double

        ' dblTimingData uses slots 1 to intTTCycles, and slot 0 stays 0. The deviation arrays stop
        ' at index 1001, so a cycle count above that would throw.
        Dim dblTimingData(intTTCycles) As Double
        Dim dbDeviationFromMean(1000 + 1) As Double
        Dim dbDeviation2(1000 + 1) As Double

        Dim dt As New DataTable

        Dim MyDialogResult1 As DialogResult
        Dim MyDialogResult2 As DialogResult

        sprTimingData.Columns.Clear()
        sprTimingData.Rows.Clear()

        sprTimingData.Columns.Add("Trial No", "Trial")
        sprTimingData.Columns.Add("Data", "Data")

        sprTimingData.Columns(0).Width = 60
        sprTimingData.Columns(1).Width = 60

        sprTimingData.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        sprTimingData.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        sprTimingData.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        sprTimingData.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

        For intTrialCounter = 1 To intTTCycles

            ' FormatNumber with -1 rounds to the regional default number of decimal places, and
            ' the result is converted back to a Double for the grid row. The stored timing and the
            ' total use the unrounded Val result.
            dblCurrentData = FormatNumber(Val(strTimingTestData(intTrialCounter)), -1)
            sprTimingData.Rows.Add(intTrialCounter, FormatNumber(dblCurrentData, 2))
            dblTimingData(intTrialCounter) = Val(strTimingTestData(intTrialCounter))
            dblTotalMS = dblTotalMS + Val(strTimingTestData(intTrialCounter))

        Next

        ' The minimum search starts from the maximum and looks only at slots 1 to intTTCycles.
        dblMax = dblTimingData.Max
        dblMin = dblMax

        For intTrialCounter = 1 To intTTCycles

            dblCurrentData = dblTimingData(intTrialCounter)

            If dblCurrentData < dblMin Then
                dblMin = dblCurrentData
            End If

        Next

        ' Trial rows take grid indices 0 to intTTCycles-1. The seven added rows are intTTCycles to
        ' intTTCycles+6. Index intTTCycles is left blank as a spacer, Total is at +1, and Max is
        ' at +6. With 10 trials, Total is row 11 and Max is row 16.
        For intTrialCounter = 1 To 7
            sprTimingData.Rows.Add("", "")
        Next

        sprTimingData.Item(0, intTTCycles + 1).Value = "Total"
        sprTimingData.Item(1, intTTCycles + 1).Value = FormatNumber(dblTotalMS, 2)
        dblMeanMS = dblTotalMS / intTTCycles
        sprTimingData.Item(0, intTTCycles + 2).Value = "Mean"
        sprTimingData.Item(1, intTTCycles + 2).Value = FormatNumber(dblMeanMS, 2)
        lblMean.Text = "Mean: " & FormatNumber(dblMeanMS, 2) & "mS"

        For intTrialCounter = 1 To intTTCycles
            dbDeviationFromMean(intTrialCounter) = Val(strTimingTestData(intTrialCounter)) - dblMeanMS
        Next

        ' Adds up the squared deviations from the mean. Dividing by intTTCycles - 1 gives the
        ' sample variance. With one trial the sum is 0 and the divisor is 0, so the Double result
        ' is NaN.
        For intTrialCounter = 1 To intTTCycles

            dbDeviationFromMean(intTrialCounter) = Val(strTimingTestData(intTrialCounter)) - dblMeanMS
            dbDeviation2(intTrialCounter) = dbDeviationFromMean(intTrialCounter) * dbDeviationFromMean(intTrialCounter)
            dblAllDeviation2 = dblAllDeviation2 + dbDeviation2(intTrialCounter)
        Next

        dblSDVariance = dblAllDeviation2 / (intTTCycles - 1)

        sprTimingData.Item(0, intTTCycles + 4).Value = "Variance"
        sprTimingData.Item(1, intTTCycles + 4).Value = FormatNumber(dblSDVariance, 2)

        dblSDMS = Math.Sqrt(dblSDVariance)

        sprTimingData.Item(0, intTTCycles + 3).Value = "SD"
        sprTimingData.Item(1, intTTCycles + 3).Value = FormatNumber(dblSDMS, 2)
        lblSD.Text = "SD: " & FormatNumber(dblSDMS, 2) & "mS"

        sprTimingData.Item(0, intTTCycles + 5).Value = "Min"
        sprTimingData.Item(1, intTTCycles + 5).Value = FormatNumber(dblMin, 2)
        sprTimingData.Item(0, intTTCycles + 6).Value = "Max"
        sprTimingData.Item(1, intTTCycles + 6).Value = FormatNumber(dblMax, 2)

        ' A one-column DataTable is bound so that each trial becomes one chart point in order.
        dt.Columns.Add("Timings", GetType(Double))
        For intTrialCounter = 1 To intTTCycles
            dt.Rows.Add(dblTimingData(intTrialCounter))
        Next

        With chtTimingTestData.Series(0)
            .Points.DataBindY(dt.DefaultView, "Timings")
            .ChartType = SeriesChartType.Line
        End With

        With chtTimingTestData.ChartAreas(0)
            .AxisX.Title = "Sample"
            .AxisY.Title = "Milliseconds (mS)"
        End With

        ' At most one message box appears. An all-zero run has a mean of 0, so it cannot trigger
        ' the latency warning. A mean above 1 means dblMax is above 0, so it goes to the Else
        ' branch, where the pass box needs a mean of 1 or less.
        If dblMeanMS > 1 Then

            strMessageText = "The JALROTEC USB TTL Auto Test latency validation check mean event marking time longer than 1mS." & vbNewLine & vbNewLine

            strMessageText = strMessageText & "Please check that the USB COM port driver is set to a latency of 1mS. " & _
                "Once set to 1mS you should rerun this test." & vbNewLine & vbNewLine

            strMessageText = strMessageText & "You are advised not to use the JALROTEC USB TTL module for event marking until this test has been passed." & vbNewLine & vbNewLine

            strMessageText = strMessageText & "Would like help on checking the latency of the USB COM port driver?"

            MyDialogResult1 = MessageBox.Show(strMessageText, "Latency Validation Check", MessageBoxButtons.YesNo, MessageBoxIcon.Error)

            If MyDialogResult1 = Windows.Forms.DialogResult.Yes Then

                strRTFFile = Application.StartupPath & "\Documentation\USB TTL Manual.pdf"
                frmHelp.Show()

            End If

        End If

        ' If dblMax is 0, every trial read as 0 or empty, which is treated as no reply.
        If dblMax = 0 Then

            strMessageText = "The JALROTEC USB TTL Auto Test latency validation check cannot communicate with the USB TTL Module to obtain accurate timings." & vbNewLine & vbNewLine

            strMessageText = strMessageText & "Quit this utility, unplug the USB TTL Module, wait 5 seconds, replug and then retest." & vbNewLine & vbNewLine

            strMessageText = strMessageText & "You are advised not to use the JALROTEC USB TTL module for event marking until this test has been passed." & vbNewLine & vbNewLine

            strMessageText = strMessageText & "Would like help on checking the latency of the USB COM port driver?"

            MyDialogResult2 = MessageBox.Show(strMessageText, "Latency Validation Check", MessageBoxButtons.YesNo, MessageBoxIcon.Error)

            If MyDialogResult2 = Windows.Forms.DialogResult.Yes Then

                strRTFFile = Application.StartupPath & "\Documentation\USB TTL Manual.pdf"
                frmHelp.Show()

            End If

        Else

            If dblMeanMS <= 1 Then
                MessageBox.Show("USB TTL Auto Test latency validation check passed.", "Latency Validation Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each tick is one trial. Ticks 1 to intTTCycles send "&gt;&gt;" then "&lt;&lt;", and
    ''' ShowBytesReceived stores the reply at the current counter value. Tick intTTCycles+1 stops
    ''' the run. It clears the input lamps by passing "00" through CheckInLEDs, restores the
    ''' interface and shows the results.
    ''' </summary>
    Private Sub tmrAutoDoubleTapTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoDoubleTapTest.Tick

        intTimingTestCounter = intTimingTestCounter + 1

        If intTimingTestCounter = intTTCycles + 1 Then

            txtPortInValue.Text = "00"
            strBytesReceived = "00"
            CheckInLEDs()

            tmrAutoDoubleTapTest.Enabled = False
            booDoubleTap = False
            booAutoTest = False
            EnableInterface()
            ShowCursor()

            DisplayDoubleTapData()

        Else

            ' booDoubleTap is set again for every trial because ShowBytesReceived clears it after
            ' each reply.
            booDoubleTap = True
            comPort.Write(">>")
            comPort.DiscardOutBuffer()
            comPort.Write("<<")
            comPort.DiscardOutBuffer()
            txtPortInValue.Text = "00"

        End If

    End Sub

    ''' <summary>
    ''' Clears old results, reads the factor and the cycle settings, sets the flags and then starts
    ''' the timer. The first trial is sent on the first tick, one interval later. CDbl throws if
    ''' txtPICFactor does not hold a number.
    ''' </summary>
    Private Sub cmdAutoDoubleTapTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoDoubleTapTest.Click

        For intCounter As Integer = 1 To 1000
            strTimingTestData(intCounter) = ""
        Next

        strBytesReceived = "00"
        CheckInLEDs()
        dblPICFactor = CDbl(txtPICFactor.Text)
        ShowWaitCursor()

        DisableInterface()
        booTTLCalibration = False

        intTimingTestCounter = 0

        intTTCycles = Convert.ToInt32(numTTCycles.Value)
        intCycleMS = Convert.ToInt32(numCycleMS.Value)

        booAutoTest = True
        booDoubleTap = True
        booPICLatencyTest = True

        intTimingTestCounter = 0
        tmrAutoDoubleTapTest.Interval = intCycleMS
        tmrAutoDoubleTapTest.Enabled = True

    End Sub

    Private Sub cmdAutoRoundTripTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoRoundTripTest.Click

        ' Clears slots 1 to 1000 so a trial that gets no reply shows no value from an earlier run.
        For intCounter As Integer = 1 To 1000
            strTimingTestData(intCounter) = ""
        Next

        intTimingTestCounter = 0

        intTTCycles = Convert.ToInt32(numTTCycles.Value)
        intCycleMS = Convert.ToInt32(numCycleMS.Value)

        booAutoTest = True
        booSingleTap = True
        booPICLatencyTest = True

        tmrAutoRoundTripTest.Interval = intCycleMS
        tmrAutoRoundTripTest.Enabled = True

    End Sub

    ''' <summary>
    ''' Each tick times one "##" to "XX" round trip. Because booAutoTest is set, ShowBytesReceived
    ''' stores each result at intTimingTestCounter and leaves booSingleTap set. Tick intTTCycles+1
    ''' clears the flags and shows the results.
    ''' </summary>
    Private Sub tmrAutoRoundTripTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoRoundTripTest.Tick

        intTimingTestCounter = intTimingTestCounter + 1

        If intTimingTestCounter = intTTCycles + 1 Then

            tmrAutoRoundTripTest.Enabled = False
            booSingleTap = False
            booAutoTest = False

            DisplayDoubleTapData()

        Else

            booSingleTap = True
            QueryPerformanceCounter(Ctr1)
            comPort.Write("##")
        End If

    End Sub

    Private Sub cmdAutoCalibrationTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoCalibrationTest.Click

        intTimingTestCounter = 0

        intTTCycles = Convert.ToInt32(numTTCycles.Value)
        intCycleMS = Convert.ToInt32(numCycleMS.Value)


        booAutoTest = True
        booTTLCalibration = True
        booPICLatencyTest = True

    End Sub

    Private Sub ResetCOMPortToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCOMPortToolStripButton.Click

        Cursor = Cursors.WaitCursor
        ShowWaitCursor()
        DisableInterface()
        ResetCOMPort()

    End Sub

    ''' <summary>
    ''' booReset is True while NewClear turns the switches off, so each switch change does not send
    ''' its own byte. NewClear then sends a single byte afterwards.
    ''' </summary>
    Private Sub ledOut1_StateChanged(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles ledOut1.StateChanged
        If Not booReset Then
            CheckOutLEDs()
        End If
    End Sub

    Private Sub ledOut2_StateChanged(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles ledOut2.StateChanged
        If Not booReset Then
            CheckOutLEDs()
        End If
    End Sub

    Private Sub ledOut3_StateChanged(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles ledOut3.StateChanged
        If Not booReset Then
            CheckOutLEDs()
        End If
    End Sub

    Private Sub ledOut4_StateChanged(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles ledOut4.StateChanged
        If Not booReset Then
            CheckOutLEDs()
        End If
    End Sub

    Private Sub ledOut5_StateChanged(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles ledOut5.StateChanged
        If Not booReset Then
            CheckOutLEDs()
        End If
    End Sub

    Private Sub ledOut6_StateChanged(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles ledOut6.StateChanged
        If Not booReset Then
            CheckOutLEDs()
        End If
    End Sub

    Private Sub ledOut7_StateChanged(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles ledOut7.StateChanged
        If Not booReset Then
            CheckOutLEDs()
        End If
    End Sub

    Private Sub ledOut8_StateChanged(ByVal sender As System.Object, ByVal e As NationalInstruments.UI.ActionEventArgs) Handles ledOut8.StateChanged
        If Not booReset Then
            CheckOutLEDs()
        End If
    End Sub

    ''' <summary>
    ''' When the "XX" reply to the "#" pings has arrived, both timers stop and the interface is
    ''' enabled. Until then this tick only marks the module as not connected and keeps waiting.
    ''' </summary>
    Private Sub tmrSerialMonitor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSerialMonitor.Tick
        If strBytesReceived = "XX" Then

            tmrReset.Enabled = False
            tmrSerialMonitor.Enabled = False

            ledConnected.Value = True
            ledNotConnected.Value = False

            txtPortInValue.Text = "00"

            lblCOMPort.Text = strCOMPort

            ShowCursor()

            Cursor = Cursors.Default

            EnableInterface()

        Else

            ShowCursor()

            ledNotConnected.Value = True

        End If

    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, NewToolStripMenuItem.Click

        NewClear()

    End Sub

    ''' <summary>
    ''' Refills the port list from the names the system reports and fills the polling list with 1 to
    ''' 255. Any exception leaves the lists as far as they got.
    ''' </summary>
    Sub CheckCOMPorts()

        Dim strSerialPorts As Array
        Dim intPollingCounter As Integer

        Try

            cboCOMPort.Items.Clear()

            strSerialPorts = IO.Ports.SerialPort.GetPortNames()
            For intCounter As Integer = 0 To UBound(strSerialPorts)
                Wait(100)
                cboCOMPort.Items.Add(strSerialPorts(intCounter))
            Next

            cboPollingRate.Items.Clear()

            For intPollingCounter = 1 To 255
                cboPollingRate.Items.Add(intPollingCounter)
            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdCheckRegistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckRegistry.Click

        CheckDrivers()

    End Sub

    ''' <summary>
    ''' Reads the port name and latency timer from the driver's registry entry. The local strCOMPort
    ''' hides the form field of the same name, so only cboCOMPort.Text changes here.
    ''' cmdCheckSettings later copies that text into the field.
    ''' </summary>
    Sub CheckDrivers()

        Dim strCOMPort As String
        Dim MyDialogResult As DialogResult
        Dim intLatencyTimer As Integer

        intLatencyTimer = 0
        strCOMPort = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Enum\FTDIBUS\VID_0403+PID_6001+BBTKUSBTTLA\0000\Device Parameters", "PortName", Nothing)
        ' A missing value comes back as Nothing, which converts to 0 for an Integer.
        intLatencyTimer = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Enum\FTDIBUS\VID_0403+PID_6001+BBTKUSBTTLA\0000\Device Parameters", "LatencyTimer", Nothing)

        If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Enum\FTDIBUS\VID_0403+PID_6001+BBTKUSBTTLA\0000\Device Parameters", "PortName", Nothing) Is Nothing Then
            strMessageText = "Cannot find the COM port drivers for the JALROTEC USB TTL Module installed on this PC."

            MessageBox.Show(strMessageText, "Driver Status", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            cboCOMPort.Text = strCOMPort
            cboPollingRate.Text = "" & intLatencyTimer

            ' The label turns red only above 1. The warning at the next check also fires for 0,
            ' because any value other than 1 counts.
            If intLatencyTimer > 1 Then
                lblLatencyTimer.ForeColor = Color.Red
            Else
                lblLatencyTimer.ForeColor = lblSerialSpeed.ForeColor
            End If

            If intLatencyTimer <> 1 Then
                strMessageText = ""
                strMessageText = "The current driver settings on this PC indicate a default latency setting longer than 1mS." & vbNewLine & vbNewLine
                strMessageText = strMessageText & "Please set the USB COM port driver to a latency of 1mS." & vbNewLine & vbNewLine
                strMessageText = strMessageText & "You are advised not to use the JALROTEC USB TTL module for event marking until the latency is set to 1mS." & vbNewLine & vbNewLine
                strMessageText = strMessageText & "Would like help on setting the latency of the USB COM port driver?"

                MyDialogResult = MessageBox.Show(strMessageText, "Driver Status", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                If MyDialogResult = Windows.Forms.DialogResult.Yes Then
                    strRTFFile = Application.StartupPath & "\Documentation\USB TTL Manual.pdf"
                    frmHelp.Show()
                End If

            Else

                ' When booFirstRun is True the success box is skipped. The flag is cleared at the
                ' end of every call, so only the first call after it is set stays silent.
                If booFirstRun = False Then

                    strMessageText = "The JALROTEC USB TTL module COM port drivers are installed correctly." & vbNewLine & vbNewLine
                    strMessageText = strMessageText & "If you have not already done so select the correct COM Port and click on Apply."

                    MessageBox.Show(strMessageText, "Driver Status", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If

        End If

        booFirstRun = False

    End Sub

    ''' <summary>
    ''' The timer runs once because it disables itself first. The tick opens the port at 8 data
    ''' bits, no parity and one stop bit, using the field strCOMPort and the baud rate in
    ''' strBaudRate. CheckDrivers runs at the end whether the port opened or not.
    ''' </summary>
    Private Sub tmrOpenCOMPort_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOpenCOMPort.Tick

        tmrOpenCOMPort.Enabled = False

        CheckCOMPorts()

        Try

            comPort.PortName = strCOMPort
            comPort.BaudRate = strBaudRate
            comPort.Parity = IO.Ports.Parity.None
            comPort.StopBits = IO.Ports.StopBits.One
            comPort.DataBits = 8
            comPort.DiscardNull = True

            comPort.RtsEnable = True
            comPort.DtrEnable = True

            ' Replies are two characters, so DataReceived waits until at least two bytes are in
            ' the buffer.
            comPort.ReceivedBytesThreshold = 2

            comPort.Open()

            booCOMPortOrJALROTECConnected = True

        Catch ex As Exception

            booCOMPortOrJALROTECConnected = False

        End Try

        If booCOMPortOrJALROTECConnected Then

            comPort.BreakState = True
            comPort.BreakState = False

            Wait(250)
            comPort.BreakState = True
            comPort.BreakState = False

            Wait(250)
            txtPortOutValue.Text = "00"

            ' Clearing the input here discards anything that arrived during the break pulses, so
            ' that tmrSerialMonitor only sees replies to the "#" pings.
            comPort.ReadExisting()
            comPort.DiscardInBuffer()

            dblPICFactor = CDbl(txtPICFactor.Text)
            tmrReset.Enabled = True
            tmrSerialMonitor.Enabled = True
        Else

            strMessageText = ""
            strMessageText = "Cannot open COM port: " & strCOMPort & vbNewLine & vbNewLine

            strMessageText = strMessageText & "Confirm that the JALROTEC USB TTL module is connected or choose another COM port."

            MessageBox.Show(strMessageText, "Communications Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ShowCursor()
            UseWaitCursor = False
            Cursor = Cursors.Default
            cmdCheckRegistry.Enabled = True
            cmdCheckSettings.Enabled = True
            cboCOMPort.Enabled = True

        End If

        CheckDrivers()

    End Sub

    Private Sub cmdCheckSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckSettings.Click

        ' tmrOpenCOMPort reads the field strCOMPort, so the chosen port must be copied into it
        ' before the reset starts.
        strCOMPort = cboCOMPort.Text
        ResetCOMPortToolStripMenuItem_Click(sender, e)

    End Sub

    ''' <summary>
    ''' SerialPort raises this event on a worker thread. Reading the counter here, before Invoke,
    ''' timestamps the arrival. Invoke then runs ShowBytesReceived on the UI thread and waits for it
    ''' to finish. If more than two characters are waiting, ReadExisting returns all of them, so the
    ''' string will not equal "XX".
    ''' </summary>
    Private Sub comPort_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles comPort.DataReceived

        ' The PC clock is read first, so the time of arrival does not wait for the UI thread.
        QueryPerformanceCounter(Ctr2)
        strBytesReceived = comPort.ReadExisting()
        Invoke(New MethodInvoker(AddressOf ShowBytesReceived))

    End Sub

    ''' <summary>
    ''' The flags choose what a reply means. If booSingleTap is set and the reply is "XX", it is a
    ''' round-trip result. Otherwise, if booDoubleTap is set, it is a hex count from the module.
    ''' Otherwise it is the state of the input port.
    ''' </summary>
    Sub ShowBytesReceived()

        rtbReceived.AppendText(strBytesReceived)

        If booSingleTap And strBytesReceived = "XX" Then

            ' Divides the counter difference by the counts per second and multiplies by 1000 to
            ' get milliseconds. For example, 25,000 counts at a frequency of 10,000,000 gives 2.5
            ' mS.
            dblElapsedTime = (Ctr2 - Ctr1) / Freq * 1000
            lblElapsed.Text = FormatNumber(dblElapsedTime, 3) & "mS"
            If booAutoTest Then
                strTimingTestData(intTimingTestCounter) = Str(dblElapsedTime)
            Else
                ' In a manual run, one reply ends the measurement. In an auto run the flag stays
                ' set, and the timer tick sets it again for every trial anyway.
                booSingleTap = False
            End If

        ElseIf booDoubleTap Then

            ' The reply is a hex count scaled by dblPICFactor. For example, "64" is 100, and with
            ' a factor of 100 that gives 1.000 mS.
            dblElapsedTime = Val("&H" & strBytesReceived) / dblPICFactor
            lblElapsed.Text = FormatNumber(dblElapsedTime, 3) & "mS"
            If booAutoTest Then
                strTimingTestData(intTimingTestCounter) = Str(dblElapsedTime)
            End If
            booDoubleTap = False

        Else

            txtPortInValue.Text = strBytesReceived
            CheckInLEDs()

            ' Line 1 is bit 0: going high starts the timing, going low ends it.
            Dim intLine1 As Integer = Val("&H" & strBytesReceived) And 1
            ' Only a change in bit 0 since the last input reply counts as an edge. For example,
            ' going from "02" to "03" is a rising edge and going from "03" to "02" is a falling
            ' edge. An empty previous value reads as 0.
            If booTTLCalibration And intLine1 <> (Val("&H" & strLastInputHexValue) And 1) Then
                If intLine1 = 1 Then
                    Ctr1 = Ctr2
                Else
                    dblElapsedTime = (Ctr2 - Ctr1) / Freq * 1000
                    lblElapsed.Text = FormatNumber(dblElapsedTime, 3) & "mS"
                    If booAutoTest Then
                        ' The counter is incremented before the result is stored, so results fill
                        ' slots 1 to intTTCycles, and the run ends at the last one.
                        intTimingTestCounter = intTimingTestCounter + 1
                        strTimingTestData(intTimingTestCounter) = Str(dblElapsedTime)
                        If intTimingTestCounter = intTTCycles Then
                            booAutoTest = False
                            booTTLCalibration = False
                            EnableInterface()
                            DisplayDoubleTapData()
                        End If
                    End If
                End If
            End If

            ' The previous value is updated only in this input-port branch, so timing replies
            ' never affect edge detection.
            strLastInputHexValue = strBytesReceived

        End If

    End Sub

    Private Sub HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem.Click

        strRTFFile = Application.StartupPath & "\Documentation\USB TTL Manual.pdf"
        frmHelp.Show()

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        MessageBox.Show(My.Application.Info.Title & vbNewLine & "Version " & My.Application.Info.Version.ToString(), "About Software", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click, ExitToolStripMenuItem.Click

        ' Closing disposes the form's components, and with them the port.
        Close()

    End Sub

    ''' <summary>
    ''' Freq must be set before any elapsed time is worked out, because every timing result divides
    ''' by it.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        QueryPerformanceFrequency(Freq)
        strBaudRate = "115200"

        CheckCOMPorts()
        CheckDrivers()

    End Sub

    Sub ShowWaitCursor()

        UseWaitCursor = True

    End Sub

    Sub ShowCursor()

        UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Sets Enabled on each listed control through late binding on Object. The stop button is
    ''' turned off in both directions, so callers that need it must turn it on afterwards.
    ''' </summary>
    Sub EnableInterface(Optional ByVal booEnabled As Boolean = True)

        For Each objControl As Object In New Object() {ledOut1, ledOut2, ledOut3, ledOut4, ledOut5, ledOut6, ledOut7, ledOut8, _
                cmdAutoDoubleTapTest, cmdTTLCalibrationOn, NewToolStripButton, ResetCOMPortToolStripButton, NewToolStripMenuItem, _
                cmdCheckRegistry, cmdCheckSettings, cboCOMPort}
            objControl.Enabled = booEnabled
        Next

        cmdTTLCalibrationStop.Enabled = False

    End Sub

    Sub DisableInterface()

        EnableInterface(False)

    End Sub

    ''' <summary>
    ''' intResetCounter is reset so that tmrReset's check for exactly 2500 counts from zero for this
    ''' attempt.
    ''' </summary>
    Sub ResetCOMPort()

        If comPort.IsOpen Then
            comPort.Close()
        End If

        ledConnected.Value = False
        ledNotConnected.Value = True

        intResetCounter = 0
        tmrOpenCOMPort.Enabled = True

    End Sub

    ''' <summary>
    ''' Turns off every output switch while booReset blocks the switch handlers, then sends one "00"
    ''' byte through CheckOutLEDs.
    ''' </summary>
    Sub NewClear()

        booReset = True
        For Each ledOut As NationalInstruments.UI.WindowsForms.Led In New NationalInstruments.UI.WindowsForms.Led() {ledOut1, ledOut2, ledOut3, ledOut4, ledOut5, ledOut6, ledOut7, ledOut8}
            ledOut.Value = False
        Next
        booReset = False

        CheckOutLEDs()

    End Sub

End Class
