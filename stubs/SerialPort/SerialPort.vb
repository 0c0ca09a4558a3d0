' Stand-in for System.IO.Ports.SerialPort, compiled into the program only where the OS is not
' Windows: Mono's throws NotImplementedException for DiscardNull and ReceivedBytesThreshold and
' never raises DataReceived. It reads and writes the tty device file that PortName names through
' libc, with a reader thread that raises DataReceived once ReceivedBytesThreshold bytes are
' waiting. Only the members that frmMain calls. The line settings are kept, not applied: the
' module stand-in's pseudo-terminal has no line speed and is already raw.

Imports System.ComponentModel
Imports System.Text

Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits Component

        Private Structure PollFd
            Dim intFd As Integer
            Dim shtEvents As Short
            Dim shtReturnedEvents As Short
        End Structure

        Private Declare Ansi Function LibcOpen Lib "libc" Alias "open" (ByVal strPath As String, ByVal intFlags As Integer) As Integer
        Private Declare Function LibcClose Lib "libc" Alias "close" (ByVal intFd As Integer) As Integer
        Private Declare Function LibcRead Lib "libc" Alias "read" (ByVal intFd As Integer, ByVal bytBuffer As Byte(), ByVal lngCount As Long) As Long
        Private Declare Function LibcWrite Lib "libc" Alias "write" (ByVal intFd As Integer, ByVal bytBuffer As Byte(), ByVal lngCount As Long) As Long
        Private Declare Function LibcPoll Lib "libc" Alias "poll" (ByRef pfdPort As PollFd, ByVal lngCount As Long, ByVal intTimeoutMs As Integer) As Integer
        Private Declare Function LibcIoctl Lib "libc" Alias "ioctl" (ByVal intFd As Integer, ByVal lngRequest As Long, ByVal intArgument As Integer) As Integer

        Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100, POLLIN As Short = 1
        Const TCFLSH As Long = &H540B, TIOCSBRK As Long = &H5427, TIOCCBRK As Long = &H5428

        Dim intFd As Integer = -1
        Dim booBreakState As Boolean
        Dim lstReceived As New List(Of Byte)

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property StopBits As StopBits = StopBits.One
        Public Property DataBits As Integer = 8
        Public Property DiscardNull As Boolean
        Public Property RtsEnable As Boolean
        Public Property DtrEnable As Boolean
        Public Property ReceivedBytesThreshold As Integer = 1

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Shared Function GetPortNames() As String()
            Return {"ttyS*", "ttyUSB*", "ttyACM*"}.SelectMany(Function(strPattern) Directory.GetFiles("/dev", strPattern)).ToArray()
        End Function

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return intFd >= 0
            End Get
        End Property

        Public Sub Open()

            If IsOpen Then
                Throw New InvalidOperationException("The port is already open.")
            End If
            intFd = LibcOpen(PortName, O_RDWR Or O_NOCTTY)
            If intFd < 0 Then
                Throw New IOException("Cannot open the port " & PortName & ".")
            End If

            lstReceived.Clear()
            Dim thrReader As New Threading.Thread(AddressOf ReadPort) With {.IsBackground = True}
            thrReader.Start(intFd)

        End Sub

        Public Sub Close()
            intFd = -1
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        ' The thread polls, so it sees Close within 50 ms; it closes the file itself, so its
        ' number cannot pass to another port while it still reads.
        Private Sub ReadPort(ByVal objFd As Object)

            Dim pfdPort As New PollFd With {.intFd = CInt(objFd), .shtEvents = POLLIN}
            Dim bytRead(4095) As Byte
            Dim lngCount As Long
            Dim booEnough As Boolean

            Do While intFd = pfdPort.intFd
                If LibcPoll(pfdPort, 1, 50) > 0 Then
                    lngCount = LibcRead(pfdPort.intFd, bytRead, bytRead.Length)
                    If lngCount <= 0 Then
                        Threading.Thread.Sleep(50)
                        Continue Do
                    End If
                    SyncLock lstReceived
                        lstReceived.AddRange(bytRead.Take(CInt(lngCount)).Where(Function(bytByte) bytByte <> 0 OrElse Not DiscardNull))
                        booEnough = lstReceived.Count >= ReceivedBytesThreshold
                    End SyncLock
                    If booEnough Then
                        RaiseEvent DataReceived(Me, Nothing)
                    End If
                End If
            Loop

            LibcClose(pfdPort.intFd)

        End Sub

        Public Function ReadExisting() As String
            SyncLock lstReceived
                ReadExisting = Encoding.ASCII.GetString(lstReceived.ToArray())
                lstReceived.Clear()
            End SyncLock
        End Function

        Public Sub Write(ByVal strText As String)

            Dim bytText As Byte() = Encoding.ASCII.GetBytes(strText)

            If Not IsOpen Then
                Throw New InvalidOperationException("The port is closed.")
            End If
            If LibcWrite(intFd, bytText, bytText.Length) < bytText.Length Then
                Throw New IOException("Cannot write to the port " & PortName & ".")
            End If

        End Sub

        Public Sub DiscardInBuffer()
            LibcIoctl(intFd, TCFLSH, 0)
            SyncLock lstReceived
                lstReceived.Clear()
            End SyncLock
        End Sub

        ' Write hands every byte to the device before it returns, so no output waits here.
        Public Sub DiscardOutBuffer()
        End Sub

        Public Property BreakState As Boolean
            Get
                Return booBreakState
            End Get
            Set(ByVal booOn As Boolean)
                booBreakState = booOn
                LibcIoctl(intFd, If(booOn, TIOCSBRK, TIOCCBRK), 0)
            End Set
        End Property

    End Class

End Namespace
