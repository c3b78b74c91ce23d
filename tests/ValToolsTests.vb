''' <summary>
''' Checks the Validation Tool window's product lists, its registry name, and how it shows server
''' replies.
''' </summary>
Public Class ValToolsTests
    <Fact>
    Sub ValidationDatabaseFillsItsListsInStep()
        Dim v As New ValTools
        ' A second load, silent and still three items per list, replaces the lists.
        Assert.Empty(Answer(Sub() v.Validation_Database()))
        Assert.Empty(Answer(Sub() v.Validation_Database()))
        Assert.Equal({"Demo Product 1.0", "Plant Planner 2.0", "Model Viewer 3.0"}, v.PrDesc.Items.Cast(Of String))
        Assert.Equal({"DEMO", "PLANNER", "VIEWER"}, v.PrName.Items.Cast(Of String))
        Assert.Equal({"D100", "P200", "V300"}, v.PrCode.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub ChoosingAProductSetsTheRegistryName()
        Dim v As New ValTools
        Answer(Sub() v.Show())
        v.PrDesc.SelectedIndex = 1
        Assert.Equal("SOFTWARE\PLANNER", PrNameReg)
    End Sub

    <Fact>
    Sub CheckConnectionAndCheckProductShowTheDecodedReplies()
        Dim v As New ValTools
        Answer(Sub() v.Show())
        v.PrDesc.SelectedIndex = 0
        ' The window shows decoded replies: '222' gives 11, and '2D2' gives 0x2D = 45, 45 - 23 =
        ' 22.
        Assert.Equal({"11"}, Answer(Sub() v.Button4.PerformClick()))
        Assert.Equal({"22"}, Answer(Sub() v.Button6.PerformClick()))
    End Sub

    <Fact>
    Sub AnalyzeLicenseNeedsAProductThenShowsTheServersReply()
        Dim v As New ValTools
        Answer(Sub() v.Show())
        ' _ProductName is cleared so no earlier test's choice counts.
        _ProductName = ""
        Assert.Equal({"Select Product and Proceed..."}, Answer(Sub() v.AnalyzeLicense.PerformClick()))
        v.PrDesc.SelectedIndex = 2
        Assert.Equal({"Error,The SSTLM stand-in holds no license: command 90 refused for SOFTWARE\VIEWER"}, Answer(Sub() v.AnalyzeLicense.PerformClick()))
    End Sub
End Class
