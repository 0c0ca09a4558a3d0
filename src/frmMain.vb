' A Windows Forms window declares its controls, serial-timing state, Win32 high-resolution counter
' imports and a message-pumping delay helper. Each control is held in a WithEvents field, so event
' handlers can bind to it through Handles clauses. The constructor builds the layout first.
' Dispose releases the component container before the base form tears down.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Imports System.Threading
Imports System.Threading.Thread
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each control field is WithEvents, assigning a new control to it detaches any
    ''' Handles-bound handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ResetCOMPortToolStripButton As ToolStripButton
    Friend WithEvents ledOut1 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOut2 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOut3 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOut4 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOut5 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOut6 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOut7 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledOut8 As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents Label53 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents lblMean As Label
    Friend WithEvents lblSD As Label
    Friend WithEvents chtTimingTestData As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ledNotConnected As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents ledConnected As NationalInstruments.UI.WindowsForms.Led
    Friend WithEvents lblSpeed As Label
    Friend WithEvents lblCOMPort As Label
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents cmdCheckSettings As Button
    Friend WithEvents cboCOMSpeed As ComboBox
    Friend WithEvents cboCOMPort As ComboBox
    Friend WithEvents cboPollingRate As ComboBox
    Friend WithEvents lblLatencyTimer As Label
    Friend WithEvents lblSerialSpeed As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdCheckRegistry As Button
    Friend WithEvents tmrOpenCOMPort As System.Windows.Forms.Timer
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResetModuleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutHardwareToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmdNumTest As Button
    Friend WithEvents cmdDebugClear As Button
    Friend WithEvents txtDebug As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents chkDebug As CheckBox
    Friend WithEvents cmdTest As Button

    'API
    Public Declare Function QueryPerformanceCounter Lib "Kernel32" (ByRef X As Long) As Short
    Public Declare Function QueryPerformanceFrequency Lib "Kernel32" (ByRef X As Long) As Short

    'Timing delay variables
    Dim strBuffer As String
    Dim intStopCharPos As Integer
    Public strLastARMData As String
    ''' <summary>
    ''' Only intCommandCount gets an explicit start value here, 5; the other numeric fields start at
    ''' 0.
    ''' </summary>
    Dim intRunTime As Integer, intCommandCount As Integer = 5
    Dim intUploadCounter As Integer
    Dim lngTimeLimitInuS As Long
    Dim intCommandConfTimer As Integer
    Dim intCharPos As Integer
    Dim strLastARMCommand As String
    Dim lngCheckForData As Long
    Dim lngCheckForData2 As Long
    Dim dblRuntime As Double
    Dim dblTotalSamplesTaken As Double  'This is the total number of samples taken before we timed out.
    Dim booDebug As Boolean = False


    Dim intSDATPos, intEDATPos, intEventsPos As Integer
    Dim intOutputPortValue, intInputPortValue As Integer
    ''' <summary>
    ''' These are declared as Long to match the ByRef Long parameter of both counter functions, so
    ''' they can be passed directly as the output arguments.
    ''' </summary>
    Dim Ctr1, Ctr2, Freq As Long
    Dim booSingleTap, booDoubleTap As Boolean
    Dim booTTLCalibration As Boolean
    Dim strTTLCalibration, strDoubleTap As String
    Dim intDoubleTap As Integer
    Dim dblPICFactor As Double
    Dim intTimingDelayInMs As Integer
    Dim booPICLatencyTest As Boolean
    Dim strHex As String
    ''' <summary>
    ''' This starts as the two-character hex string for a zero byte.
    ''' </summary>
    Dim strLastInputHexValue As String = "00"
    Dim booReset As Boolean = False
    Dim intRemainder As Integer
    Dim intResetCounter As Integer
    Dim strBytesReceived As String
    Dim intBytesReceived As Integer
    ''' <summary>
    ''' In Visual Basic the bound 1001 is the last index, so the array holds 1002 strings, indexed
    ''' from 0 to 1001.
    ''' </summary>
    Dim strTimingTestData(1001) As String
    Dim intTimingTestCounter As Integer
    Dim intTTCycles As Integer
    Dim intCycleMS As Integer
    Dim dblElapsedTime As Double
    Dim intTrialCounter As Integer
    Dim booAutoTest As Boolean = False
    Dim strMessageText As String
    Dim booFirstRun As Boolean = True
    Dim strCOMPort As String
    Dim strBaudRate As String
    Dim booCOMPortOrJALROTECConnected As Boolean
    ''' <summary>
    ''' As a Shared field, this is a single value common to every frmMain instance and can be read
    ''' without holding a form.
    ''' </summary>
    Public Shared strRTFFile As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        ' When disposing is False, the call comes from finalization and the managed container is
        ' left alone.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' This waits at least intMilliseconds while keeping the window responsive, and it returns at
    ''' once for zero or negative values. DoEvents can run other event handlers, including another
    ''' call to Wait, before it returns. Sleep(1) stops the loop from spinning the CPU. Timer
    ''' granularity can make the wait overshoot, so a Wait(50) may take somewhat over 50 ms.
    ''' </summary>
    Sub Wait(ByVal intMilliseconds As Integer)

        Dim swWait As Stopwatch = Stopwatch.StartNew()

        ' The Long elapsed count is compared against the Integer limit, which is widened, so long
        ' waits do not overflow.
        Do While swWait.ElapsedMilliseconds < intMilliseconds
            Application.DoEvents()
            Sleep(1)
        Loop

    End Sub

End Class
