Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Runs the stand-in controller stubs/s5plc on a free loopback port while the tests run.
''' </summary>
Public NotInheritable Class Controller
    Implements IDisposable

    Public ReadOnly Port As UInt32
    Private ReadOnly Plc As Process

    Public Sub New()
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Port = CUInt(CType(Listener.LocalEndpoint, IPEndPoint).Port)
        Listener.Stop()
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(Dir, "stubs", "s5plc"))
            Dir = Path.GetDirectoryName(Dir)
        Loop
        Plc = Process.Start(New ProcessStartInfo(Path.Combine(Dir, "stubs", "s5plc"), Port.ToString()) With
                            {.UseShellExecute = False, .RedirectStandardOutput = True})
        Plc.StandardOutput.ReadLine() ' it says so once it listens
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Plc.Kill()
        Plc.WaitForExit()
    End Sub
End Class
