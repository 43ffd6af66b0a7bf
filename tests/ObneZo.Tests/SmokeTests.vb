' Holds a single test that passes as soon as the test assembly loads and runs.
Imports Xunit

Public Class SmokeTests
    <Fact>
    Public Sub TestAssemblyLoads()
        Assert.True(True)
    End Sub
End Class
