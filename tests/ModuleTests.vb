''' <summary>
''' Tests the shared module routines: decoding replies, reading port and transport, the client's TCP
''' and UDP exchange and its error texts, and loading the product lists. Port and UDP are shared
''' state, so tests that change them restore 12000 and TCP in Finally.
''' </summary>
Public Class ModuleTests
    <Fact>
    Sub DecodeReadsTheCountedHexDigitsLess23()
        ' '4B2': the last digit 2 counts the hex digits 4B, which is 75 in decimal, and 75 - 23 =
        ' 52; '1F2' gives 31 - 23 = 8 through _Install's own Decode.
        Assert.Equal(52, Decode("4B2"))
        Assert.Equal(8, New _Install().Decode("1F2"))
    End Sub

    <Fact>
    Sub ReadConfigIniTakesTheFileThenTheEnvironment()
        Try
            ' Port starts at 0, so 12000 shows the call set it; it stays 12000 with config.ini
            ' moved away.
            Port = 0
            ReadConfigIni()
            Assert.Equal(12000, Port)
            Assert.False(UDP)
            IO.File.Move(IO.Path.Combine(App, "config.ini"), IO.Path.Combine(App, "config.away"))
            ReadConfigIni()
            Assert.Equal(12000, Port)
            ' With no file, the variables alone give 12345 and UDP; PORT_TYPE is matched in any
            ' case.
            Environment.SetEnvironmentVariable("USEPORT", "12345")
            Environment.SetEnvironmentVariable("PORT_TYPE", "UDP")
            ReadConfigIni()
            Assert.Equal(12345, Port)
            Assert.True(UDP)
        Finally
            If IO.File.Exists(IO.Path.Combine(App, "config.away")) Then IO.File.Move(IO.Path.Combine(App, "config.away"), IO.Path.Combine(App, "config.ini"))
            Environment.SetEnvironmentVariable("USEPORT", Nothing)
            Environment.SetEnvironmentVariable("PORT_TYPE", Nothing)
            Port = 12000
            UDP = False
        End Try
    End Sub

    <Fact>
    Sub StartClientReachesTheServerOverTcpAndUdp()
        ' A server that sends a reply longer than one read in two parts, then closes.
        Dim reply As String = New String("x"c, 1025) & "2"
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Any, 0)
        listener.Start()
        ' The reply is 1026 characters: 1025 x's sent first, then '2' after 300 ms. Equality shows
        ' StartClient reads beyond one 1024-byte read and past the pause.
        Threading.Tasks.Task.Run(Sub()
                                     Using c = listener.AcceptTcpClient()
                                         c.GetStream.Read(New Byte(1023) {}, 0, 1024)
                                         c.GetStream.Write(Text.Encoding.ASCII.GetBytes(reply), 0, 1025)
                                         Threading.Thread.Sleep(300)
                                         c.GetStream.Write(Text.Encoding.ASCII.GetBytes(reply), 1025, 1)
                                     End Using
                                 End Sub)
        Try
            Assert.Equal(11, Decode(StartClient(MachineName, CHECK_CONNECTION)))
            UDP = True
            Assert.Equal(11, Decode(StartClient(MachineName, CHECK_CONNECTION)))
            UDP = False
            Port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
            Assert.Equal(reply, StartClient(MachineName, CHECK_CONNECTION))
        Finally
            listener.Stop()
            Port = 12000
            UDP = False
        End Try
    End Sub

    <Fact>
    Sub StartClientRepliesErrorWhenNothingListensOrAnswers()
        Try
            Port = 1
            Assert.StartsWith("Error,Not able to contact remote machine " & MachineName & "@ TCP Port:1.", StartClient(MachineName, CHECK_CONNECTION))
            UDP = True
            Assert.StartsWith("Error,Not able to contact remote machine " & MachineName & "@ UDP Port:1.", StartClient(MachineName, CHECK_CONNECTION))
        Finally
            Port = 12000
            UDP = False
        End Try
        ' A server that takes the request and never answers.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Any, 0), socket As New Net.Sockets.UdpClient(0)
        ' The listener never accepts, but TCP still connects, so silence gives 'No reply'; for
        ' UDP, a silent socket gives the same 'Not able to contact' as no socket.
        listener.Start()
        Try
            Port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
            Assert.StartsWith("Error,No reply from remote machine " & MachineName & "@ TCP Port:" & Port & ".", StartClient(MachineName, CHECK_CONNECTION))
            UDP = True
            Port = CType(socket.Client.LocalEndPoint, Net.IPEndPoint).Port
            Assert.StartsWith("Error,Not able to contact remote machine " & MachineName & "@ UDP Port:" & Port & ".", StartClient(MachineName, CHECK_CONNECTION))
        Finally
            listener.Stop()
            socket.Close()
            Port = 12000
            UDP = False
        End Try
    End Sub

    <Fact>
    Sub AnalyseDatabaseFillsTheThreeListsInStep()
        ' Showing the tool already filled PrDesc, so exactly three items per list shows that a
        ' reload replaces rather than appends; index i names one product in all three lists.
        Dim t = Tool()
        Assert.Empty(Answer(Sub() Analyse_Database()))
        Assert.Equal({"Demo Product 1.0", "Plant Planner 2.0", "Model Viewer 3.0"}, t.PrDesc.Items.Cast(Of String))
        Assert.Equal({"DEMO", "PLANNER", "VIEWER"}, t.PrName.Items.Cast(Of String))
        Assert.Equal({"D100", "P200", "V300"}, t.PrCode.Items.Cast(Of String))
    End Sub
End Class
