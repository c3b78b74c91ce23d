''' <summary>
''' Checks the install dialog: it loads contact fields from UserInfo.txt, reports the first blank
''' field, and writes a key request file for the chosen product.
''' </summary>
Public Class InstallTests
    Function Dialog() As _Install
        ' Product 0 has the name DEMO, which names the request file the last test reads.
        Tool(0)
        Dim f As New _Install
        Answer(Sub() f.Show())
        Return f
    End Function

    <Fact>
    Sub LoadingReadsUserInfoIntoTheContactFields()
        Dim file = IO.Path.Combine(App, "UserInfo.txt")
        ' Lines one to four fill name, company, email and phone; the file is deleted afterwards so
        ' it reaches no other test.
        IO.File.WriteAllLines(file, {"Ann Lee", "Acme", "ann@acme.example", "555-0199"})
        Try
            Dim f = Dialog()
            Assert.Equal({"Ann Lee", "Acme", "ann@acme.example", "555-0199"}, {f.ClientName.Text, f.Company.Text, f.Email.Text, f.phone.Text})
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Sub ShowDetailsStopsAtTheFirstBlankField()
        Dim f = Dialog()
        f.ClientName.Text = "Ann Lee"
        Assert.Equal({"Company Name cannot be blank"}, Answer(Sub() f.ShowDtlBtn.PerformClick()))
        ' With company and phone filled, Email is the next blank field reported.
        f.Company.Text = "Acme"
        f.phone.Text = "555-0199"
        Assert.Equal({"Email cannot be blank"}, Answer(Sub() f.ShowDtlBtn.PerformClick()))
    End Sub

    <Fact>
    Sub ShowDetailsWritesTheProductsTextFile()
        Dim f = Dialog()
        f.ClientName.Text = "Ann Lee"
        f.Company.Text = "Acme"
        f.Email.Text = "ann@acme.example"
        f.phone.Text = "555-0199"
        Answer(Sub() f.ShowDtlBtn.PerformClick())
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(IO.Path.GetTempPath(), "DEMO.txt"))
        Assert.Equal({"Please send an Activation Key for the product below.", "The details of this machine and of the contact person follow.", "Name: Ann Lee"}, lines.Take(3))
        Assert.DoesNotContain("sales@vendor.example", lines)
        Assert.Contains("Physical Address of Ethernet Card :" & MACAddress, lines)
    End Sub
End Class
