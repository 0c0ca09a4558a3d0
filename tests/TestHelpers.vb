Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens frmMain as the program does, pumps its messages, and reads and answers the message
''' boxes it shows, which are modal and would otherwise hang a test.
''' </summary>
Module TestHelpers

    Friend Const strDriverKey As String = "HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Enum\FTDIBUS\VID_0403+PID_6001+BBTKUSBTTLA\0000\Device Parameters"
    ''' <summary>
    ''' The process id keeps the link path apart from that of any other test run on the same
    ''' machine.
    ''' </summary>
    Friend ReadOnly strModulePath As String = "/tmp/ttyUSBTTL-test-" & Process.GetCurrentProcess().Id

    Friend lstMessages As New List(Of String)
    Friend diaAnswer As DialogResult = DialogResult.No

    ''' <summary>Points Mono's registry at a copy of stubs/registry, never at the tracked one.</summary>
    Sub UseRegistryCopy(ByVal strPortName As String, ByVal intLatencyTimer As Integer)

        Dim strRegistry As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "registry")

        ' Once the variable is set, later calls reuse the same copy and only rewrite the two
        ' values.
        If Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH") Is Nothing Then
            Dim strCopy As String = Path.Combine(Path.GetTempPath(), "usbttl-registry-" & Process.GetCurrentProcess().Id)
            For Each strFile As String In Directory.GetFiles(strRegistry, "*", SearchOption.AllDirectories)
                ' Substring keeps the part after the registry folder, separator included, so a
                ' file at registry/a/b lands at the copy's a/b.
                Dim strTarget As String = strCopy & strFile.Substring(strRegistry.Length)
                Directory.CreateDirectory(Path.GetDirectoryName(strTarget))
                File.Copy(strFile, strTarget, True)
            Next
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", strCopy)
        End If

        ' SetValue creates the key if it is missing, so the OpenSubKey call below finds it.
        Registry.SetValue(strDriverKey, "LatencyTimer", intLatencyTimer)
        If strPortName Is Nothing Then
            ' OpenSubKey on LocalMachine needs the path without the HKEY_LOCAL_MACHINE root, hence
            ' the cut after the first backslash; passing False makes a missing value no error.
            Registry.LocalMachine.OpenSubKey(strDriverKey.Substring(strDriverKey.IndexOf("\") + 1), True).DeleteValue("PortName", False)
        Else
            Registry.SetValue(strDriverKey, "PortName", strPortName)
        End If

    End Sub

    Function OpenMain(Optional ByVal booDriverInstalled As Boolean = True, Optional ByVal intLatencyTimer As Integer = 1) As frmMain

        UseRegistryCopy(If(booDriverInstalled, strModulePath, Nothing), intLatencyTimer)
        lstMessages.Clear()
        diaAnswer = DialogResult.No

        Dim frmTest As New frmMain()
        ' A Windows Forms timer ticks on the UI thread, also inside the nested loop that a modal
        ' message box runs, so it can answer boxes that would otherwise block the test.
        Dim tmrMessageWatch As New Timer With {.Interval = 50}
        AddHandler tmrMessageWatch.Tick, AddressOf AnswerMessageBoxes
        ' Disposing the form stops the timer, so it does not answer boxes in later tests.
        AddHandler frmTest.Disposed, Sub() tmrMessageWatch.Dispose()
        tmrMessageWatch.Start()
        frmTest.Show()
        Pump(200)
        Return frmTest

    End Function

    ''' <summary>Apply, as a user clicks it, then waits until Status shows the module connected.</summary>
    Sub Connect(ByVal frmTest As frmMain)

        frmTest.cmdCheckSettings.PerformClick()
        ' A module that does not connect within WaitFor's 5000 ms fails the calling test here.
        Assert.True(WaitFor(Function() frmTest.ledConnected.Value))

    End Sub

    ''' <summary>The input LEDs' states, line 1 first.</summary>
    Function InputLeds(ByVal frmTest As frmMain) As Boolean()

        Return {frmTest.ledIn1, frmTest.ledIn2, frmTest.ledIn3, frmTest.ledIn4, frmTest.ledIn5, frmTest.ledIn6, frmTest.ledIn7, frmTest.ledIn8}.Select(Function(ledIn) ledIn.Value).ToArray()

    End Function

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)

        ' The list is copied first because clicking a button closes its form and changes
        ' OpenForms.
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Mono's message box is recognised by its type name, and its text is read from its
            ' non-public msgbox_text field.
            If frmOpen.GetType().Name = "MessageBoxForm" AndAlso frmOpen.Visible Then
                Dim fldText As FieldInfo = frmOpen.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim cmdButtons As Button() = frmOpen.Controls.OfType(Of Button)().ToArray()
                ' A box without a diaAnswer button gets its first button clicked; for example, an
                ' OK-only box is confirmed while diaAnswer is No.
                Dim cmdAnswer As Button = If(cmdButtons.FirstOrDefault(Function(cmdButton) cmdButton.DialogResult = diaAnswer), cmdButtons.First())
                lstMessages.Add(CStr(fldText.GetValue(frmOpen)))
                cmdAnswer.PerformClick()
            End If
        Next

    End Sub

    Sub Pump(ByVal intMilliseconds As Integer)

        ' The condition never holds, so this pumps for the full time and then returns False.
        WaitFor(Function() False, intMilliseconds)

    End Sub

    Function WaitFor(ByVal fnDone As Func(Of Boolean), Optional ByVal intTimeoutMs As Integer = 5000) As Boolean

        Dim swWait As Stopwatch = Stopwatch.StartNew()
        ' The condition is tested before the timeout, so one already met returns True at once;
        ' otherwise it gives up after the first pass that finds more than intTimeoutMs elapsed.
        Do Until fnDone()
            If swWait.ElapsedMilliseconds > intTimeoutMs Then
                Return False
            End If
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return True

    End Function

End Module

''' <summary>The module stand-in (stubs/USBTTLModule) on strModulePath, with its standard input and output.</summary>
Friend Class ModuleStandIn
    Implements IDisposable

    ReadOnly prcModule As Process
    ReadOnly lstOutput As New List(Of String)

    Sub New()

        prcModule = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "USBTTLModule.exe") & """ " & strModulePath) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        AddHandler prcModule.OutputDataReceived, AddressOf AddOutput
        ' Lines are delivered on another thread, so AddOutput and Outputs share lstOutput only
        ' under SyncLock.
        prcModule.BeginOutputReadLine()
        Assert.True(WaitFor(Function() Outputs.Any()))

    End Sub

    Private Sub AddOutput(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        SyncLock lstOutput
            ' Data is Nothing when the output stream ends.
            If e.Data IsNot Nothing Then lstOutput.Add(e.Data)
        End SyncLock
    End Sub

    ''' <summary>The lines the stand-in printed: its banner, then one "Outputs: XX" a byte received.</summary>
    ReadOnly Property Outputs As String()
        Get
            SyncLock lstOutput
                ' The copy lets callers enumerate the lines while new ones arrive.
                Return lstOutput.ToArray()
            End SyncLock
        End Get
    End Property

    Sub SetInputs(ByVal strHexPair As String)
        prcModule.StandardInput.WriteLine(strHexPair)
    End Sub

    ''' <summary>Stops the stand-in where it stands, so nothing answers any more.</summary>
    Sub Suspend()
        ' SIGSTOP freezes the process without closing its pseudo-terminal, so the port stays open
        ' but nothing answers.
        Process.Start("kill", "-STOP " & prcModule.Id).WaitForExit()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        prcModule.Kill()
        prcModule.WaitForExit()
    End Sub

End Class
