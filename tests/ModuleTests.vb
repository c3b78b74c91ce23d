Public Class ModuleTests
    <Fact>
    Sub DecodeReadsTheCountedHexDigitsLess23()
        Assert.Equal(52, Decode("4B2"))
        Assert.Equal(8, New _Install().Decode("1F2"))
    End Sub

    <Fact>
    Sub ReadConfigIniTakesTheFileThenTheEnvironment()
        Try
            Port = 0
            ReadConfigIni()
            Assert.Equal(12000, Port)
            Assert.False(UDP)
            Environment.SetEnvironmentVariable("USEPORT", "12345")
            Environment.SetEnvironmentVariable("PORT_TYPE", "UDP")
            ReadConfigIni()
            Assert.Equal(12345, Port)
            Assert.True(UDP)
        Finally
            Environment.SetEnvironmentVariable("USEPORT", Nothing)
            Environment.SetEnvironmentVariable("PORT_TYPE", Nothing)
            Port = 12000
            UDP = False
        End Try
    End Sub

    <Fact>
    Sub StartClientReachesTheServerOverTcpAndUdp()
        Try
            Assert.Equal(11, Decode(StartClient(MachineName, CHECK_CONNECTION)))
            UDP = True
            Assert.Equal(11, Decode(StartClient(MachineName, CHECK_CONNECTION)))
        Finally
            UDP = False
        End Try
    End Sub

    <Fact>
    Sub StartClientRepliesErrorWhenNothingListens()
        Try
            Port = 1
            Assert.StartsWith("Error,Not able to contact remote machine " & MachineName & "@ TCP Port:1.", StartClient(MachineName, CHECK_CONNECTION))
            UDP = True
            Assert.StartsWith("Error,Not able to contact remote machine " & MachineName & "@ UDP Port:1.", StartClient(MachineName, CHECK_CONNECTION))
        Finally
            Port = 12000
            UDP = False
        End Try
    End Sub

    <Fact>
    Sub AnalyseDatabaseFillsTheThreeListsInStep()
        Dim t = Tool()
        Assert.Empty(Answer(Sub() Analyse_Database()))
        Assert.Equal({"Demo Product 1.0", "Plant Planner 2.0", "Model Viewer 3.0"}, t.PrDesc.Items.Cast(Of String))
        Assert.Equal({"DEMO", "PLANNER", "VIEWER"}, t.PrName.Items.Cast(Of String))
        Assert.Equal({"D100", "P200", "V300"}, t.PrCode.Items.Cast(Of String))
    End Sub
End Class
