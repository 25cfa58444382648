' Stand-in for the maker's serial port class of the Controlli library, which can't be had.
' It holds only the members that the program calls. On Windows it opens the port with SerialPort;
' elsewhere (Mono cannot open a pseudo-terminal with SerialPort) it sets the line up with stty
' and opens the device as a file, whose reads return nothing once the read timeout passes.
Imports System.IO
Imports System.IO.Ports

Public Class clsSeriale

    Private port As SerialPort
    Private stream As Stream

    Public Sub Serial_Open(ByVal com As String, ByVal baud As Integer, ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits, ByVal readTimeout As Integer, ByVal handshake As Handshake)
        Serial_Close()
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Dim args As String = String.Format("-F {0} {1} cs{2} {3} {4} raw -echo min 0 time {5}", com, baud, dataBits,
                If(stopBits = StopBits.Two, "cstopb", "-cstopb"),
                If(parity = Parity.None, "-parenb", If(parity = Parity.Odd, "parenb parodd", "parenb -parodd")),
                Math.Max(1, (readTimeout + 99) \ 100))
            Dim p As Process = Process.Start(New ProcessStartInfo("stty", args) With {.UseShellExecute = False, .RedirectStandardError = True})
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New IOException(p.StandardError.ReadToEnd())
            stream = New FileStream(com, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Else
            port = New SerialPort(com, baud, parity, dataBits, stopBits)
            port.Handshake = handshake
            port.ReadTimeout = readTimeout
            port.Open()
            stream = port.BaseStream
        End If
    End Sub

    Public Sub Serial_Close()
        If stream IsNot Nothing Then stream.Close()
        If port IsNot Nothing Then port.Close()
        stream = Nothing
        port = Nothing
    End Sub

    Public Function Serial_isOpen() As Boolean
        Return stream IsNot Nothing
    End Function

    Public Function Get_Serial() As String()
        Return SerialPort.GetPortNames()
    End Function

    Friend Sub Send(ByVal frame() As Byte)
        stream.Write(frame, 0, frame.Length)
        stream.Flush()
    End Sub

    ''' <summary>
    ''' Reads what has come, up to count bytes; 0 when nothing came within the read timeout.
    ''' </summary>
    Friend Function Receive(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
        Try
            Return stream.Read(buffer, offset, count)
        Catch ex As TimeoutException
            Return 0
        End Try
    End Function

End Class
