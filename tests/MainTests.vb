Public Class MainTests
    <Fact>
    Sub ToolsAndHelpMenusOpenTheirWindows()
        Global.Install.My.MyProject.Forms.AnalyseTool = Nothing
        Assert.Equal({"Manage License"}, Answer(Sub() MainForm.MenuItem5.PerformClick()))
        Assert.Equal({"Validation Tool"}, Answer(Sub() MainForm.MenuItem11.PerformClick()))
        Assert.Equal({"Manage License"}, Answer(Sub() MainForm.MenuItem10.PerformClick()))
        Dim t = Global.Install.My.MyProject.Forms.AnalyseTool
        Assert.Same(t.AbtPage, t.TCtrl.SelectedTab)
    End Sub
End Class
