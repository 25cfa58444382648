Imports System.IO
Imports System.Threading

''' <summary>
''' The module's stand-in answering on the far end of a socat pseudo-terminal pair whose program
''' end is /dev/ttyUSB0, the port that the automatic search finds.
''' </summary>
Public Class ModuleOnPort
    Implements IDisposable

    Public ReadOnly Sim As ModuleSim.ModuleSim
    Private ReadOnly socat As Process
    Private ReadOnly server As Thread
    Private halted As Boolean

    Public Sub New(ByVal model As String, Optional ByVal answering As Boolean = True)
        Sim = New ModuleSim.ModuleSim(model)
        Dim far As String = Path.Combine(Path.GetTempPath(), "easylp-module-" & Guid.NewGuid().ToString("N"))
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=" & far) With {.UseShellExecute = False})
        Dim w As Stopwatch = Stopwatch.StartNew()
        Do Until File.Exists(far) AndAlso File.Exists("/dev/ttyUSB0") OrElse w.ElapsedMilliseconds > 5000
            Thread.Sleep(20)
        Loop
        If answering Then
            Dim port As Stream = ModuleSim.ModuleSim.Open(far)
            server = New Thread(Sub() Sim.Serve(port, Function() halted)) With {.IsBackground = True}
            server.Start()
        End If
    End Sub

    ''' <summary>Stops answering; the port stays.</summary>
    Public Sub Halt()
        halted = True
        If server IsNot Nothing Then server.Join()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Halt()
        socat.Kill()
        socat.WaitForExit()
    End Sub

End Class
