Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Stand-in for the servers that the parts call and that can't be had here: the Quadaza web
''' service (004, path /quadaza), the ezMatch web service (001, path /ezmatch) and the customer
''' web site (003, reached as the HTTP proxy named by http_proxy). It listens on 127.0.0.1 only,
''' on the port given as the first argument (8731 by default), and answers from the data files
''' beside it, read anew for every request.
''' </summary>
Module Program

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("stubs listening on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(client))
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim head As String = ReadHead(stream)
            Dim lines As String() = head.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If lines.Length = 0 Then Return
            Dim length As Integer = 0
            For Each header As String In lines.Skip(1)
                Dim parts As String() = header.Split({":"c}, 2)
                If parts(0).Trim().Equals("Content-Length", StringComparison.OrdinalIgnoreCase) Then length = CInt(parts(1))
                If parts(0).Trim().Equals("Expect", StringComparison.OrdinalIgnoreCase) Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            Next
            Dim body(length - 1) As Byte
            Dim read As Integer = 0
            While read < length
                Dim n As Integer = stream.Read(body, read, length - read)
                If n = 0 Then Exit While
                read += n
            End While

            ' A proxied request names the whole URL, a direct one only the path.
            Dim target As String = lines(0).Split(" "c)(1)
            Dim path As String = If(target.StartsWith("http://"), New Uri(target).AbsolutePath, target.Split("?"c)(0))
            Dim status As Integer = 200
            Dim answer As String
            Try
                Select Case True
                    Case path.EndsWith("/getServerDate.asp")
                        answer = "<serverDate>" & Date.Today.ToString("M/d/yyyy", Globalization.CultureInfo.InvariantCulture) & "</serverDate>"
                    Case path.EndsWith("/getCustomerXML.asp")
                        ' The customers' licences for import interfaces: no customer is ever accepted.
                        answer = "no customer with specified customerID"
                    Case path = "/quadaza"
                        answer = Quadaza.Answer(Encoding.UTF8.GetString(body))
                    Case path = "/ezmatch"
                        answer = EzMatch.Answer(Encoding.UTF8.GetString(body))
                    Case Else
                        status = 404
                        answer = "not found"
                End Select
            Catch ex As SoapFault
                status = 500
                answer = Soap.Fault(ex.Message)
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(answer)
            Send(stream, "HTTP/1.1 " & status & If(status = 200, " OK", " Error") & vbCrLf &
                 "Content-Type: " & If(answer.StartsWith("<?xml"), "text/xml", "text/html") & "; charset=utf-8" & vbCrLf &
                 "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    Private Function ReadHead(stream As Stream) As String
        Dim head As New List(Of Byte)
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Exit Do
            head.Add(CByte(b))
        Loop Until head.Count >= 4 AndAlso head(head.Count - 1) = 10 AndAlso head(head.Count - 3) = 10
        Return Encoding.ASCII.GetString(head.ToArray())
    End Function

    Private Sub Send(stream As Stream, text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

End Module
