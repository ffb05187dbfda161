Public Class SmokeTests
    <Fact>
    Public Sub ProgramAssemblyLoads()
        Assert.NotNull(GetType(F_MDIMain).Assembly)
    End Sub
End Class
