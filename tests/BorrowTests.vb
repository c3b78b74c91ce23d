''' <summary>
''' Checks the Borrow dialog's input and return checks, and its refusal when the remote machine has
''' no license.
''' </summary>
Public Class BorrowTests
    <Fact>
    Sub BorrowingFromAMachineWithoutTheLicenseIsRefused()
        ' Tool(0) chooses Demo Product 1.0 before the dialog opens, and the dialog is shown inside
        ' Answer so any message its load raises gets closed.
        Tool(0)
        Dim b As New Borrow
        Answer(Sub() b.Show())
        b.RemMacName.Text = MachineName
        Assert.Equal({"License for the selected product not available in Remote machine " & MachineName}, Answer(Sub() b.BorLic.PerformClick()))
    End Sub

    <Fact>
    Sub ValidateInputStopsAtTheFirstBadValue()
        ' Checks stop at the first failure, in the order machine, user count, expiry; 2000-01-01
        ' is always past, and tomorrow's date passes.
        Dim b As New Borrow With {.ExpiryDt = "2000-01-01", .ExpiryTime = "00:00:00"}
        Dim valid As Boolean
        Dim check = Function(machine As String, users As String) As List(Of String)
                        b.RemMacName.Text = machine
                        b.BrUsr.Text = users
                        Return Answer(Sub() valid = b.ValidateInput())
                    End Function
        Assert.Equal({"Remote machine name cannot be empty."}, check("", ""))
        Assert.Equal({"No. of users cannot be empty."}, check("pc", ""))
        Assert.Equal({"No. of users should be greater than or equal to 1"}, check("pc", "0"))
        Assert.Single(check("pc", "many"))
        Assert.False(valid)
        Assert.Equal({"Expiry date and time cannot be less than current date and time."}, check("pc", "2"))
        b.ExpiryDt = Today.AddDays(1).ToString("yyyy-MM-dd")
        Assert.Empty(check("pc", "2"))
        Assert.True(valid)
    End Sub

    <Fact>
    Sub ValidateReturnNeedsTheKeyAndTheLender()
        Dim b As New Borrow
        Dim valid As Boolean = True
        Pkey = "Nil"
        Assert.Equal({"Borrowed product code deleted."}, Answer(Sub() valid = b.ValidateReturn()))
        Pkey = "PK"
        BorrowedFrom = "Nil"
        Assert.Equal({"Remote machine information not available/deleted from the Borrowed license"}, Answer(Sub() valid = b.ValidateReturn()))
        Assert.False(valid)
        BorrowedFrom = "pc"
        Assert.Empty(Answer(Sub() valid = b.ValidateReturn()))
        Assert.True(valid)
    End Sub
End Class
