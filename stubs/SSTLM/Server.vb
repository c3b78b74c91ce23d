' Stand-in for the license server (SSTLM), which is not part of this repo and can't be had here.
' It holds no license and refuses every license: it never reports one as available, installed,
' issued, borrowed or returned, and it makes no key. Its replies are computed from the request and
' this machine; it logs each request to SSTLM.log beside it.
Module Server
    Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Dim LogFile As String = IO.Path.Combine(Folder, "SSTLM.log")
    Dim Port As Integer = 12000
    Dim UDP As Boolean = False
    Dim HostName As String = Net.Dns.GetHostName()
    Dim MAC As String = New Manager.LicenseManagerClass().MACAdd(0)
    Dim IP As String = Array.Find(Net.Dns.GetHostEntry(HostName).AddressList, Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork).ToString()
    Dim Stopper As Threading.Timer

    Sub Main()
        ReadConfig()
        If UDP Then
            Dim t As New Threading.Thread(AddressOf ServeUdp)
            t.IsBackground = True
            t.Start()
        End If
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Any, Port)
        listener.Start()
        Console.WriteLine("SSTLM stand-in listening on port " & Port & If(UDP, " (TCP and UDP)", " (TCP)"))
        Do
            Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                Try
                    Dim stream As Net.Sockets.NetworkStream = client.GetStream()
                    Dim buffer(1023) As Byte, request As String = ""
                    Do
                        Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
                        If n = 0 Then Exit Do
                        request &= Text.Encoding.ASCII.GetString(buffer, 0, n)
                    Loop Until request.Contains("<EOF>")
                    Dim reply() As Byte = Text.Encoding.ASCII.GetBytes(Answer(request, client.Client.RemoteEndPoint.ToString()))
                    stream.Write(reply, 0, reply.Length)
                Catch ex As Exception
                    ' One failed request (a peer gone, a busy log file) must not stop the server.
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Sub ServeUdp()
        Dim socket As New Net.Sockets.UdpClient(Port)
        Do
            Try
                Dim peer As New Net.IPEndPoint(Net.IPAddress.Any, 0)
                Dim request As String = Text.Encoding.ASCII.GetString(socket.Receive(peer))
                Dim reply() As Byte = Text.Encoding.ASCII.GetBytes(Answer(request, peer.ToString()))
                socket.Send(reply, reply.Length, peer)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    ' Port and transport as the client's Module1.ReadConfigIni reads them: config.ini, then USEPORT and PORT_TYPE.
    Sub ReadConfig()
        Dim file As String = IO.Path.Combine(Folder, "config.ini")
        If IO.File.Exists(file) Then
            For Each line As String In IO.File.ReadAllLines(file)
                Dim temp() As String = line.Split("="c)
                If line.ToLower.Contains("useport") AndAlso temp.Length > 1 AndAlso Not Integer.TryParse(temp(1), Port) Then Port = 12000
                If line.ToLower.Contains("port_type") AndAlso line.ToLower.Contains("udp") Then UDP = True
            Next
        End If
        If Environ("USEPORT") <> "" Then Integer.TryParse(Environ("USEPORT"), Port)
        If LCase(Environ("PORT_TYPE")) = "udp" Then UDP = True
    End Sub

    ' The inverse of Module1.Decode: hex digits of n+23, then their count.
    Function Encode(ByVal n As Integer) As String
        Dim h As String = Hex(n + 23)
        Return h & Len(h)
    End Function

    Function Answer(ByVal request As String, ByVal peer As String) As String
        IO.File.AppendAllText(LogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & peer & " " & request & Environment.NewLine)
        Dim f() As String = request.Replace(",<EOF>", "").Split(","c)
        Dim product As String = If(f.Length > 1, f(1), "")
        Select Case f(0)
            Case "10" : Return Encode(11)
            Case "0" : Return Encode(2)
            Case "20" : Return Encode(22)
            Case "130" : Return HostName & "," & IP & "," & MAC
            Case "60" : Return MAC & "," & IP & ",Nil"
            Case "9000" : Return String.Join(",", Linq.Enumerable.Repeat("Nil", 11))
            Case "9110", "9100"
                Return "Product: " & product & If(f.Length > 2, " (code " & f(2) & ")", "") & "," &
                       "No license is installed for " & product & " on " & HostName & "," &
                       "Server: " & HostName & " port " & Port & If(UDP, " UDP", " TCP") & "," &
                       "Log file: " & LogFile & ","
            Case "5000"
                Return "Analysis,Product: " & product & "," &
                       "No license is installed for " & product & "," &
                       "Host: " & HostName & "," & "IP address: " & IP & "," &
                       "Port: " & Port & "," & "Transport: " & If(UDP, "UDP", "TCP") & "," &
                       "Total: 0,"
            Case "100" : Return "0"
            Case "9001"
                IO.File.Delete(LogFile)
                Return "TRUE"
            Case "-1"
                Stopper = New Threading.Timer(Sub() Environment.Exit(0), Nothing, 200, Threading.Timeout.Infinite)
                Return "SSTLM stand-in on " & HostName & " is terminating"
            Case Else
                Return "Error,The SSTLM stand-in holds no license: command " & f(0) & " refused for " & If(product = "", "no product", product)
        End Select
    End Function
End Module
