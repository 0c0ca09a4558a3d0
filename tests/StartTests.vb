''' <summary>
''' Checks frmMain right after OpenMain with its defaults (driver installed, latency 1): help text
''' and picture loaded, polling rates 1 to 255, port and rate taken from the registry copy, no
''' message box, and LED off.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheWindowAndFillsTheListsQuietly()

        Using frmTest As frmMain = OpenMain()

            Assert.Contains("click Apply", frmTest.RichTextBox1.Text)
            Assert.NotNull(frmTest.PictureBox1.Image)
            Assert.Equal(Enumerable.Range(1, 255), frmTest.cboPollingRate.Items.Cast(Of Integer)())
            Assert.Equal(strModulePath, frmTest.cboCOMPort.Text)
            Assert.Equal("1", frmTest.cboPollingRate.Text)
            Assert.Empty(lstMessages)
            Assert.False(frmTest.ledConnected.Value)
            Assert.NotNull(frmTest.ledIn8)
            Assert.NotNull(frmTest.ledOut8)
            Assert.Equal(1, frmTest.chtTimingTestData.Series.Count)

        End Using

    End Sub

End Class
