' Stand-in for the maker's Modbus RTU master class of the Controlli library, which can't be had.
' It holds only the members that the program calls: functions 3, 6 and 16 over a clsSeriale,
' each frame checked with the Modbus CRC-16 and retried nRetry times. A call that gets no valid
' reply returns an empty array.
Public Class clsModbus

    Private ser As clsSeriale

    Public Address As Integer = 1
    Public nRetry As Integer = 1
    ''' <summary>Milliseconds to wait for a whole reply.</summary>
    Public Timeout As Integer = 300

    Public Sub Modbus_setSerial(ByVal s As clsSeriale)
        ser = s
    End Sub

    Public Function Read_Holding_Registers(ByVal start As Integer, ByVal count As Integer) As Integer()
        Dim reply() As Byte = Exchange(New Byte() {3, CByte(start \ 256), CByte(start Mod 256), CByte(count \ 256), CByte(count Mod 256)}, 5 + count * 2)
        If reply.Length = 0 OrElse reply(2) <> count * 2 Then Return New Integer() {}
        Dim regs(count - 1) As Integer
        For i As Integer = 0 To count - 1
            regs(i) = reply(3 + i * 2) * 256 + reply(4 + i * 2)
        Next
        Return regs
    End Function

    Public Function Write_Single_Register(ByVal register As Integer, ByVal value As Integer) As Byte()
        Return Exchange(New Byte() {6, CByte(register \ 256), CByte(register Mod 256), CByte((value \ 256) And &HFF), CByte(value And &HFF)}, 8)
    End Function

    Public Function Write_Multiple_Register(ByVal start As Integer, ByVal count As Integer, ByVal values() As Integer) As Byte()
        Dim pdu(5 + count * 2) As Byte
        pdu(0) = 16
        pdu(1) = CByte(start \ 256)
        pdu(2) = CByte(start Mod 256)
        pdu(3) = CByte(count \ 256)
        pdu(4) = CByte(count Mod 256)
        pdu(5) = CByte(count * 2)
        For i As Integer = 0 To count - 1
            pdu(6 + i * 2) = CByte((values(i) \ 256) And &HFF)
            pdu(7 + i * 2) = CByte(values(i) And &HFF)
        Next
        Return Exchange(pdu, 8)
    End Function

    ''' <summary>
    ''' Sends address + pdu + CRC and waits for a reply of replyLength bytes from the same address
    ''' and function with a good CRC. An exception reply (function + 0x80) or a bad frame counts as
    ''' no reply. Returns the whole reply frame, or an empty array after nRetry tries.
    ''' </summary>
    Private Function Exchange(ByVal pdu() As Byte, ByVal replyLength As Integer) As Byte()
        Dim frame(pdu.Length + 2) As Byte
        frame(0) = CByte(Address)
        Array.Copy(pdu, 0, frame, 1, pdu.Length)
        Dim crc As Integer = CRC16(frame, pdu.Length + 1)
        frame(pdu.Length + 1) = CByte(crc And &HFF)
        frame(pdu.Length + 2) = CByte(crc \ 256)
        For attempt As Integer = 1 To Math.Max(1, nRetry)
            ser.Send(frame)
            Dim reply(replyLength - 1) As Byte
            Dim got As Integer = 0
            Dim watch As Stopwatch = Stopwatch.StartNew()
            Do While got < replyLength AndAlso watch.ElapsedMilliseconds < Timeout
                got += ser.Receive(reply, got, replyLength - got)
                If got >= 2 AndAlso reply(1) = (pdu(0) Or &H80) Then Exit Do
            Loop
            If got = replyLength AndAlso reply(0) = frame(0) AndAlso reply(1) = pdu(0) AndAlso
               CRC16(reply, replyLength - 2) = reply(replyLength - 2) + reply(replyLength - 1) * 256 Then
                Return reply
            End If
        Next
        Return New Byte() {}
    End Function

    ''' <summary>Modbus CRC-16: start 0xFFFF, reflected polynomial 0xA001.</summary>
    Friend Shared Function CRC16(ByVal data() As Byte, ByVal length As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To length - 1
            crc = crc Xor data(i)
            For b As Integer = 1 To 8
                If (crc And 1) <> 0 Then crc = (crc >> 1) Xor &HA001 Else crc >>= 1
            Next
        Next
        Return crc
    End Function

End Class
