' Stand-in for the JALROTEC USB TTL module (a device, which this machine lacks). It opens a
' pseudo-terminal, links its slave to the path on its command line and plays the module's
' protocol on it: each "#" is answered with "X"; ">" starts the timer, "<" stops it and answers
' with its count (13.832 a millisecond, rounded, at most FF) as two hex digits; two hex digits
' set the output lines, printed here; any other byte is ignored. Each hex pair typed on its
' standard input becomes the input lines' value, sent to the PC when it changes.
' Start: mono USBTTLModule.exe /tmp/ttyUSBTTL

Imports System.Runtime.InteropServices

Module USBTTLModule

    Declare Function posix_openpt Lib "libc" (ByVal intFlags As Integer) As Integer
    Declare Function grantpt Lib "libc" (ByVal intFd As Integer) As Integer
    Declare Function unlockpt Lib "libc" (ByVal intFd As Integer) As Integer
    Declare Function ptsname Lib "libc" (ByVal intFd As Integer) As IntPtr
    Declare Function tcgetattr Lib "libc" (ByVal intFd As Integer, ByVal bytTermios As Byte()) As Integer
    Declare Sub cfmakeraw Lib "libc" (ByVal bytTermios As Byte())
    Declare Function tcsetattr Lib "libc" (ByVal intFd As Integer, ByVal intAction As Integer, ByVal bytTermios As Byte()) As Integer
    Declare Ansi Function symlink Lib "libc" (ByVal strTarget As String, ByVal strLink As String) As Integer
    Declare Ansi Function LibcOpen Lib "libc" Alias "open" (ByVal strPath As String, ByVal intFlags As Integer) As Integer
    Declare Function LibcRead Lib "libc" Alias "read" (ByVal intFd As Integer, ByVal bytBuffer As Byte(), ByVal lngCount As Long) As Long
    Declare Function LibcWrite Lib "libc" Alias "write" (ByVal intFd As Integer, ByVal bytBuffer As Byte(), ByVal lngCount As Long) As Long

    Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100
    Const dblPICFactor As Double = 13.832
    Const dblByteMS As Double = 10 / 115200 * 1000

    Dim intMaster As Integer
    Dim strInputValue As String = "00"

    Sub Main(ByVal strArgs As String())

        Dim bytTermios(255) As Byte
        Dim bytRead(255) As Byte
        Dim lngCount As Long
        Dim strSlave As String
        Dim strHexPair As String = ""
        Dim swTimer As New Stopwatch
        Dim intBytesTimed As Integer

        intMaster = posix_openpt(O_RDWR Or O_NOCTTY)
        If intMaster < 0 OrElse grantpt(intMaster) <> 0 OrElse unlockpt(intMaster) <> 0 Then
            Console.Error.WriteLine("Cannot open a pseudo-terminal.")
            Environment.Exit(1)
        End If
        strSlave = Marshal.PtrToStringAnsi(ptsname(intMaster))

        ' Held open, so the master never reads end-of-file while the program is away.
        Dim intSlave As Integer = LibcOpen(strSlave, O_RDWR Or O_NOCTTY)
        tcgetattr(intSlave, bytTermios)
        cfmakeraw(bytTermios)
        tcsetattr(intSlave, 0, bytTermios)

        File.Delete(strArgs(0))
        If symlink(strSlave, strArgs(0)) <> 0 Then
            Console.Error.WriteLine("Cannot link " & strArgs(0) & " to " & strSlave & ".")
            Environment.Exit(1)
        End If
        Console.WriteLine("USB TTL module on " & strArgs(0) & ". Type a hex pair (e.g. 01) to set the input lines.")

        Dim thrInput As New Threading.Thread(AddressOf ReadInputLines) With {.IsBackground = True}
        thrInput.Start()

        Do
            lngCount = LibcRead(intMaster, bytRead, bytRead.Length)
            For intByte As Integer = 0 To CInt(lngCount) - 1

                Dim chrByte As Char = ChrW(bytRead(intByte))

                If swTimer.IsRunning Then
                    intBytesTimed = intBytesTimed + 1
                End If

                If chrByte = "#" Then
                    Send("X")
                ElseIf chrByte = ">" And Not swTimer.IsRunning Then
                    intBytesTimed = 0
                    swTimer.Restart()
                ElseIf chrByte = "<" And swTimer.IsRunning Then
                    swTimer.Stop()
                    Send(CInt(Math.Min(255, Math.Round(Math.Max(swTimer.Elapsed.TotalMilliseconds, intBytesTimed * dblByteMS) * dblPICFactor))).ToString("X2"))
                ElseIf InStr("0123456789ABCDEFabcdef", chrByte) > 0 Then
                    strHexPair = strHexPair & chrByte
                    If strHexPair.Length = 2 Then
                        Console.WriteLine("Outputs: " & strHexPair.ToUpper())
                        strHexPair = ""
                    End If
                End If

            Next
            If lngCount <= 0 Then
                Threading.Thread.Sleep(10)
            End If
        Loop

    End Sub

    Sub ReadInputLines()

        Dim strLine As String = Console.ReadLine()

        Do Until strLine Is Nothing
            strLine = strLine.Replace(" ", "").ToUpper()
            For intPair As Integer = 0 To strLine.Length - 2 Step 2
                If InStr("0123456789ABCDEF", strLine(intPair)) > 0 And InStr("0123456789ABCDEF", strLine(intPair + 1)) > 0 And strLine.Substring(intPair, 2) <> strInputValue Then
                    strInputValue = strLine.Substring(intPair, 2)
                    Send(strInputValue)
                End If
            Next
            strLine = Console.ReadLine()
        Loop

    End Sub

    Sub Send(ByVal strText As String)

        Dim bytText As Byte() = Text.Encoding.ASCII.GetBytes(strText)

        LibcWrite(intMaster, bytText, bytText.Length)

    End Sub

End Module
