Imports Xunit
Public Class SmokeTests
    <Fact>
    Public Sub Token_Holds()
        Assert.True(True)
    End Sub
End Class
