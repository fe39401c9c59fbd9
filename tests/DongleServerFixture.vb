''' <summary>
''' Runs the stand-in dongle server on a free loopback port, with an NT code and a password of the
''' tests' own.
''' </summary>
Public Class DongleServerFixture
    Implements IDisposable

    Public Const NTCode As String = "TESTCODE00000001", Password As String = "test-password"
    Public ReadOnly Port As Integer = FreePort()
    Public ReadOnly HardwareID As String
    Private ReadOnly server As Process

    Public Sub New()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DongleServer.exe")
        server = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} {2} {3}", exe, Port, NTCode, Password)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Its first line, written once it listens, ends with the hardware ID.
        HardwareID = server.StandardOutput.ReadLine().Split(" "c).Last()
    End Sub

    Public Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub
End Class
