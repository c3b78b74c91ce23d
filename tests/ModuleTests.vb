Public Class ModuleTests
    <Fact>
    Sub DecodeReadsTheCountedHexDigitsLess23()
        Assert.Equal(52, Decode("4B2"))
    End Sub
End Class
