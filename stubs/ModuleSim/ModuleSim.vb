' Stand-in for the temperature transmitter module, which is a device and is not rebuilt: a Modbus
' RTU slave at address 1 that answers functions 3, 6 and 16 (CRC-16 checked) from a register
' memory that every write changes. It starts set up as one model (T121, T120, K120 or K121) at the
' registers the program reads. Usage: mono ModuleSim.exe MODEL [PORT], PORT being the far end of a
' socat pseudo-terminal pair (stubs/module.sh starts both).
Imports System.IO
Imports System.Threading

Public Class ModuleSim

    Public ReadOnly Regs(511) As Integer
    Public Address As Integer = 1

    Public Sub New(ByVal model As String)
        Dim code As Integer = Array.IndexOf(New String() {"T121", "T120", "K120", "K121"}, model.ToUpperInvariant())
        If code < 0 Then Throw New ArgumentException("model: T121, T120, K120 or K121")
        Regs(0) = New Integer() {&H38, &H27, &H24, &H3E}(code) * 256 + 3   ' model code, firmware 3
        Regs(1) = 3
        SetFloat(18, 1.25F)         ' line resistance, ohm
        SetFloat(22, 23.5F)         ' measured value
        Regs(24) = 7760             ' output, uA
        Regs(35) = &H1A2B : Regs(36) = &H3C4D   ' serial number
        Regs(47) = 25 * 256         ' cold junction, 25.0 °C
        If code = 1 Or code = 2 Then
            Regs(37) = 0 : Regs(38) = 1000      ' scale 0.0 .. 100.0
            If code = 2 Then Regs(28) = &H102   ' DIP switches: bank 1 = 1, bank 2 = 2
        Else
            Regs(256) = 0 : Regs(257) = 1000
            Regs(262) = Crc(Regs.Skip(256).Take(6).SelectMany(Function(r) New Integer() {r \ 256, r Mod 256}).ToArray())
            Regs(272) = &H101 : Regs(273) = 1 * 256 + 1     ' table of a Pt100 (type 1, code 1)
            Dim tag As String = "TT-101".PadRight(64)
            For i As Integer = 0 To 31
                Regs(389 + i) = Asc(tag(i * 2)) * 256 + Asc(tag(i * 2 + 1))
            Next
        End If
    End Sub

    Public Sub SetFloat(ByVal reg As Integer, ByVal v As Single)
        Dim b() As Byte = BitConverter.GetBytes(v)
        Regs(reg) = b(3) * 256 + b(2)
        Regs(reg + 1) = b(1) * 256 + b(0)
    End Sub

    Public Function GetFloat(ByVal reg As Integer) As Single
        Return BitConverter.ToSingle(New Byte() {CByte(Regs(reg + 1) Mod 256), CByte(Regs(reg + 1) \ 256), CByte(Regs(reg) Mod 256), CByte(Regs(reg) \ 256)}, 0)
    End Function

    ''' <summary>Modbus CRC-16 (start 0xFFFF, polynomial 0xA001) over the bytes.</summary>
    Public Shared Function Crc(ByVal data As IList(Of Integer)) As Integer
        Dim c As Integer = &HFFFF
        For Each x As Integer In data
            c = c Xor x
            For b As Integer = 1 To 8
                If (c And 1) <> 0 Then c = (c >> 1) Xor &HA001 Else c >>= 1
            Next
        Next
        Return c
    End Function

    ''' <summary>
    ''' The reply to a whole request frame (address, function, data, CRC), or Nothing when the frame
    ''' is for another address or its CRC is wrong. An unknown function or a register out of range
    ''' gets an exception reply.
    ''' </summary>
    Public Function Answer(ByVal req As IList(Of Integer)) As Integer()
        Dim n As Integer = req.Count
        If n < 4 OrElse req(0) <> Address OrElse Crc(req.Take(n - 2).ToList()) <> req(n - 2) + req(n - 1) * 256 Then Return Nothing
        Dim fn As Integer = req(1)
        Dim start As Integer = req(2) * 256 + req(3)
        Dim pdu As New List(Of Integer) From {Address, fn}
        Dim count As Integer = If(fn = 6, 1, req(4) * 256 + req(5))
        If (fn <> 3 And fn <> 6 And fn <> 16) OrElse start + count > Regs.Length Then
            pdu = New List(Of Integer) From {Address, fn Or &H80, If(fn = 3 Or fn = 6 Or fn = 16, 2, 1)}
        ElseIf fn = 3 Then
            pdu.Add(count * 2)
            For i As Integer = start To start + count - 1
                pdu.Add(Regs(i) \ 256) : pdu.Add(Regs(i) Mod 256)
            Next
        ElseIf fn = 6 Then
            Regs(start) = req(4) * 256 + req(5)
            pdu.AddRange(req.Skip(2).Take(4))
        Else
            For i As Integer = 0 To count - 1
                Regs(start + i) = req(7 + i * 2) * 256 + req(8 + i * 2)
            Next
            pdu.AddRange(req.Skip(2).Take(4))
        End If
        Dim c As Integer = Crc(pdu)
        pdu.Add(c And &HFF) : pdu.Add(c >> 8)
        Return pdu.ToArray()
    End Function

    ''' <summary>The length of the request frame that starts buf, once enough of it is there; else 0.</summary>
    Private Shared Function FrameLength(ByVal buf As List(Of Integer)) As Integer
        If buf.Count < 2 Then Return 0
        If buf(1) = 16 Then Return If(buf.Count >= 7, 9 + buf(6), 0)
        Return 8
    End Function

    ''' <summary>Answers requests from the stream until stop is set or the stream ends.</summary>
    Public Sub Serve(ByVal port As Stream, ByVal stopped As Func(Of Boolean))
        Dim buf As New List(Of Integer)
        Dim one(255) As Byte
        Do Until stopped()
            Dim got As Integer = port.Read(one, 0, one.Length)
            If got = 0 Then
                buf.Clear()     ' a pause ends a frame
                Continue Do
            End If
            buf.AddRange(one.Take(got).Select(Function(b) CInt(b)))
            Dim len As Integer = FrameLength(buf)
            Do While len > 0 AndAlso buf.Count >= len
                Dim reply() As Integer = Answer(buf.GetRange(0, len))
                If reply Is Nothing Then
                    buf.RemoveAt(0)
                Else
                    port.Write(reply.Select(Function(b) CByte(b)).ToArray(), 0, reply.Length)
                    port.Flush()
                    buf.RemoveRange(0, len)
                End If
                len = FrameLength(buf)
            Loop
        Loop
    End Sub

    ''' <summary>Opens a serial device at 9600 8N1 raw, reads returning nothing after 0.1 s.</summary>
    Public Shared Function Open(ByVal port As String) As Stream
        Dim p As Process = Process.Start(New ProcessStartInfo("stty", "-F " & port & " 9600 cs8 -cstopb -parenb raw -echo min 0 time 1") With {.UseShellExecute = False})
        p.WaitForExit()
        Return New FileStream(port, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
    End Function

End Class

Module Program

    Sub Main(ByVal args() As String)
        Dim sim As New ModuleSim(args(0))
        Dim port As String = If(args.Length > 1, args(1), "/tmp/module")
        Console.WriteLine("Module {0} answering on {1}", args(0), port)
        sim.Serve(ModuleSim.Open(port), Function() False)
    End Sub

End Module
