Public Class AnalyseToolTests
    <Fact>
    Sub ChoosingAProductSetsTheKeyAndBorrowButtonsFromTheServer()
        Dim t = Tool(1)
        Assert.Equal("SOFTWARE\PLANNER", PrNameReg)
        Assert.Equal("Generate Key", t.GenPrKey.Text)
        Assert.True(t.BorrowLic.Enabled)
        Assert.Equal("Borrow License", t.BorrowLic.Text)
        Assert.False(t.BorrowInfo.Enabled)
    End Sub

    <Fact>
    Sub InputOkAndValidateProductNeedServerProductAndKeys()
        Dim t = Tool()
        Dim ok As Boolean = True
        ' One message per call: with the server set and no product, the product is reported. With
        ' the server emptied, the server name is reported, so that check comes first.
        Assert.Equal({"Product not selected."}, Answer(Sub() ok = t.input_ok()))
        Assert.False(ok)
        LicServer = ""
        Assert.Equal({"SSTLM Server Name / IP Address is required."}, Answer(Sub() ok = t.input_ok()))
        ' ValidateProduct checks the module-level ProductKey before ActivationKey, both set here
        ' by hand, and passes silently only when both are set.
        t = Tool(0)
        Assert.Equal({"License for the selected product not available"}, Answer(Sub() ok = t.ValidateProduct()))
        ProductKey = "PK"
        Assert.Equal({"Activation Key is not available for the selected product"}, Answer(Sub() ok = t.ValidateProduct()))
        Assert.False(ok)
        ActivationKey = "AK"
        Assert.Empty(Answer(Sub() ok = t.ValidateProduct()))
        Assert.True(ok)
    End Sub

    <Fact>
    Sub SystemInfoAddsTheMachineLines()
        Dim t = Tool()
        ' System Info asks the server about this machine (the log test below sees its request 130)
        ' and adds host, MAC and IP lines.
        Assert.Empty(Answer(Sub() t.HostID.PerformClick()))
        Dim lines = t.result.Items.Cast(Of String).ToArray()
        Assert.Equal({"Machine Name: " & MachineName, "MAC Address: " & MACAddress}, lines.Take(2))
        Assert.NotNull(Net.IPAddress.Parse(lines(2).Replace("IP Address: ", "")))
    End Sub

    <Fact>
    Sub DiagnoseAddsTheServerLines()
        Dim t = Tool(1)
        Assert.Empty(Answer(Sub() t.Diagnose.PerformClick()))
        Assert.Equal("Product: SOFTWARE\PLANNER (code P200)", t.result.Items(0))
        Assert.Equal("No license is installed for SOFTWARE\PLANNER on " & MachineName, t.result.Items(1))
        Assert.Equal("", t.result.Items(t.result.Items.Count - 1))
    End Sub

    <Fact>
    Sub AnalyseKeyListsTheServersAnalysisAndTheFreeLicenses()
        Dim t = Tool(1)
        Assert.Empty(Answer(Sub() t.Analyse.PerformClick()))
        Dim lines = t.result.Items.Cast(Of String).ToArray()
        Assert.Equal({"Product :Plant Planner 2.0", "Product: SOFTWARE\PLANNER", "No license is installed for SOFTWARE\PLANNER"}, lines.Take(3))
        Assert.Equal(10, lines.Length)
        Assert.Equal("No. of free license(s) = 0", lines(8))
    End Sub

    <Fact>
    Sub InstallKeyNeedsAKeyThenShowsTheServerRefusal()
        Dim t = Tool(1)
        t.akey.Text = "KEY-1"
        Assert.Equal({"Product not selected or Activation Key not entered"}, Answer(Sub() t.InstallKey.PerformClick()))
        t.CheckBox1.Checked = True
        Assert.Equal({"The SSTLM stand-in holds no license: command 40 refused for SOFTWARE\PLANNER"}, Answer(Sub() t.InstallKey.PerformClick()))
    End Sub

    <Fact>
    Sub DeleteLicenseAsksThenShowsTheServerRefusal()
        Dim t = Tool(1)
        Assert.Equal({"Delete the License information completely. Really want to proceed?.",
                      "The SSTLM stand-in holds no license: command 140 refused for SOFTWARE\PLANNER"},
                     Answer(Sub() t.DeleteLic.PerformClick(), DialogResult.Yes))
    End Sub

    <Fact>
    Sub ReleaseLicenseReportsNothingToRelease()
        Dim t = Tool(1)
        Assert.Equal({"No locked license for Plant Planner 2.0 is available to release."}, Answer(Sub() t.ReStart.PerformClick()))
    End Sub

    <Fact>
    Sub SaveLicenseWritesTheServersReport()
        Dim t = Tool(1)
        t.SaveLog.FileName = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Answer(Sub() t.SaveLic.PerformClick())
        Dim lines = IO.File.ReadAllLines(t.SaveLog.FileName)
        Assert.Equal("Product: SOFTWARE\PLANNER", lines(0))
        Assert.Equal(4, lines.Length)
    End Sub

    <Fact>
    Sub ClearEmptiesTheList()
        Dim t = Tool()
        t.result.Items.Add("line")
        t.Button1.PerformClick()
        Assert.Empty(t.result.Items)
    End Sub

    <Fact>
    Sub ViewLogFileListsTheServersLog()
        Dim t = Tool()
        Answer(Sub() t.HostID.PerformClick())
        Assert.Empty(Answer(Sub() t.VLogFile.PerformClick()))
        Dim lines = t.result.Items.Cast(Of String)
        Assert.Contains("Showing contents of SSTLM log file ", lines)
        Assert.Contains(lines, Function(l) l.EndsWith(" 130,<EOF>"))
    End Sub

    <Fact>
    Sub ClearLogFileDeletesTheLog()
        Dim t = Tool()
        Answer(Sub() t.HostID.PerformClick())
        Assert.True(IO.File.Exists(IO.Path.Combine(App, "SSTLM.log")))
        Answer(Sub() t.ClLogFile.PerformClick())
        Assert.False(IO.File.Exists(IO.Path.Combine(App, "SSTLM.log")))
    End Sub

    <Fact>
    Sub SaveReportWritesTheListToAFile()
        Dim t = Tool()
        t.result.Items.AddRange({"one", "two"})
        t.SaveLog.FileName = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Answer(Sub() t.SaveReport.PerformClick())
        Assert.Equal({"one", "two"}, IO.File.ReadAllLines(t.SaveLog.FileName))
    End Sub
End Class
