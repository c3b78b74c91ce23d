' Shared test helpers: answer the modal dialogs a job opens, and a fresh Analyse Tool.
Module Ui
    ''' <summary>Runs the job, answers every modal dialog it opens with reply, and returns their texts.</summary>
    Function Answer(ByVal job As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToArray()
                                       Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       texts.Add(If(field Is Nothing, f.Text, field.GetValue(f)))
                                       If field Is Nothing AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = reply
                                   Next
                               End Sub
        timer.Start()
        Try
            job()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>A new Analyse Tool (the program's default instance), shown, with this machine as server and the product chosen.</summary>
    Function Tool(Optional ByVal product As Integer = -1) As AnalyseTool
        Global.Install.My.MyProject.Forms.AnalyseTool = Nothing
        Dim t As AnalyseTool = Global.Install.My.MyProject.Forms.AnalyseTool
        Answer(Sub()
                   t.Show()
                   t.PrDesc.SelectedIndex = product
               End Sub)
        Return t
    End Function
End Module
