Imports System.Net.Sockets

''' <summary>
''' Test helper: starts the stand-in servers (stubs/server) on the port that the tests' settings
''' name, unless something listens there already, and stops them afterwards.
''' </summary>
Public Class StubServer
    Implements IDisposable

    Public Const Port As Integer = 8731
    Private ReadOnly server As Process

    Public Sub New()
        If Listening() Then Return
        server = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Stubs.exe") & """ " & Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        For i As Integer = 1 To 100
            If Listening() Then Return
            Threading.Thread.Sleep(100)
        Next
    End Sub

    Private Shared Function Listening() As Boolean
        Try
            Using client As New TcpClient("127.0.0.1", Port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If server IsNot Nothing Then server.Kill()
    End Sub
End Class
