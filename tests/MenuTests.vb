''' <summary>
''' Drives frmMain's menu and button commands through the TestHelpers harness: each test opens the
''' form with OpenMain, clicks, pumps messages, then checks the open forms, the message boxes
''' captured in lstMessages, and the port. Help is reached twice, once by the F1 item and once by
''' answering Yes (diaAnswer) to the message Check Drivers shows for a latency of 16. The quit test
''' runs against a live ModuleStandIn so that a port is really open before closing.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub HelpShowsTheManualFromF1AndFromYesOnAHelpOffer()

        Using frmTest As frmMain = OpenMain(True, 16)

            Assert.Equal(Keys.F1, frmTest.HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem.ShortcutKeys)
            frmTest.HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem.PerformClick()
            Pump(200)

            ' Under the test host StartupPath is the host's folder, so the manual is looked for beside the program.
            Assert.Equal(Application.StartupPath & "\Documentation\USB TTL Manual.pdf", frmMain.strRTFFile)
            ' StartupPath belongs to the test host, so the manual's presence is checked beside the
            ' program's assembly instead, taking its file path from the CodeBase URI.
            Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath), "Documentation", "USB TTL Manual.pdf")))
            Assert.True(Application.OpenForms.OfType(Of frmHelp)().Single().Visible)
            Application.OpenForms.OfType(Of frmHelp)().Single().Close()

            ' With a latency of 16 the check shows a message box, and AnswerMessageBoxes clicks
            ' its Yes button, which must open help again.
            diaAnswer = DialogResult.Yes
            frmTest.cmdCheckRegistry.PerformClick()
            Pump(200)

            Assert.True(Application.OpenForms.OfType(Of frmHelp)().Single().Visible)
            Application.OpenForms.OfType(Of frmHelp)().Single().Close()

        End Using

    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndVersion()

        Using frmTest As frmMain = OpenMain()

            frmTest.AboutToolStripMenuItem.PerformClick()
            Pump(200)

            Assert.Equal("JALROTEC USB TTL Configuration Utility" & vbNewLine & "Version " & GetType(frmMain).Assembly.GetName().Version.ToString(), Assert.Single(lstMessages))

        End Using

    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub QuitAndExitCloseTheProgramAndItsPort(ByVal booExitMenu As Boolean)

        Using mdlModule As New ModuleStandIn(), frmTest As frmMain = OpenMain()

            Connect(frmTest)
            ' cmdDone is a Button and the menu item a ToolStripMenuItem, with no shared type
            ' declaring PerformClick, so the call below is late-bound through Object.
            Dim objQuit As Object = If(booExitMenu, CObj(frmTest.ExitToolStripMenuItem), frmTest.cmdDone)
            objQuit.PerformClick()
            Pump(200)

            Assert.True(frmTest.IsDisposed)
            Assert.False(frmTest.comPort.IsOpen)

        End Using

    End Sub

End Class
