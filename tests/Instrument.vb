''' <summary>
''' Test fixture: runs the instrument's stand-in (stubs/Simulator, not a real instrument) as its own
''' process on a free loopback port, as the given model; Dispose ends it.
''' </summary>
Public Class Instrument
    Implements IDisposable

    Public Const Address As String = "127.0.0.1"
    Public ReadOnly Port As Integer
    Private ReadOnly server As Process

    Public Sub New(Optional model As String = "IM7581")
        Port = FreePort()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Simulator.exe")
        Dim args As String = Port & " --model " & model
        Dim info As New ProcessStartInfo(exe, args) With {.UseShellExecute = False}
        If Type.GetType("Mono.Runtime") IsNot Nothing Then info = New ProcessStartInfo("mono", """" & exe & """ " & args) With {.UseShellExecute = False}
        server = Process.Start(info)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do
            Try
                Using c As New Net.Sockets.TcpClient(Address, Port)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException
                If server.HasExited OrElse watch.Elapsed.TotalSeconds > 20 Then Dispose() : Throw New InvalidOperationException("instrument stand-in did not start")
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>A loopback port nobody listens on now.</summary>
    Friend Shared Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not server.HasExited Then server.Kill()
        server.WaitForExit(5000)
        server.Dispose()
    End Sub

End Class
