Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Test helper: runs the stand-in servers (stubs/server) on a free port of 127.0.0.1, or on the
''' port given, for the tests of a class, and stops them afterwards.
''' </summary>
Public Class StubServer
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly server As Process

    Public Sub New()
        Me.New(FreePort())
    End Sub

    Protected Sub New(port As Integer)
        Me.Port = port
        server = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Stubs.exe") & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        For i As Integer = 1 To 100
            Try
                Using client As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not server.HasExited Then server.Kill()
    End Sub
End Class
