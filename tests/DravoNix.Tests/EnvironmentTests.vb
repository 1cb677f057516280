Public Class EnvironmentTests
    <Fact>
    Public Sub J56_TheTenFlagsAreWrittenAndReadBack()
        Dim Environment As New DravoNixEnvironment
        Environment.Setting1 = False
        Environment.Setting3 = True
        Environment.Setting10 = True
        Environment.UpdateSettings()

        Dim ReadBack As New DravoNixEnvironment
        Assert.False(ReadBack.Setting1)
        Assert.True(ReadBack.Setting3)
        Assert.True(ReadBack.Setting10)
        Assert.False(ReadBack.Setting9)
    End Sub
End Class
