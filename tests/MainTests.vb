''' <summary>
''' Checks which window each menu opens and how a failed registration is reported.
''' </summary>
Public Class MainTests
    <Fact>
    Sub ToolsAndHelpMenusOpenTheirWindows()
        ' These windows open modally, so Answer records their captions and closes them.
        Global.Install.My.MyProject.Forms.AnalyseTool = Nothing
        Assert.Equal({"Manage License"}, Answer(Sub() MainForm.MenuItem5.PerformClick()))
        Assert.Equal({"Validation Tool"}, Answer(Sub() MainForm.MenuItem11.PerformClick()))
        Assert.Equal({"Manage License"}, Answer(Sub() MainForm.MenuItem10.PerformClick()))
        Dim t = Global.Install.My.MyProject.Forms.AnalyseTool
        Assert.Same(t.AbtPage, t.TCtrl.SelectedTab)
    End Sub

    <Fact>
    Sub RegisterShowsWhyItFailed()
        ' installutil is not on the tests' PATH, so registering fails at its first step.
        Dim click As Reflection.MethodInfo = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim t = Tool()
        ' RegSSTLM's protected OnClick is called by reflection; each path must give one message,
        ' no success text, and leave the default cursor.
        For Each job As Action In {Sub() MainForm.MenuItem2.PerformClick(), Sub() click.Invoke(t.RegSSTLM, {EventArgs.Empty})}
            Dim texts = Answer(job)
            Assert.Single(texts)
            Assert.DoesNotContain("Successfully", texts(0))
            Assert.Same(Cursors.Default, Cursor.Current)
        Next
    End Sub
End Class
