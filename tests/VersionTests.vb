''' <summary>
''' Checks that the major and minor numbers reported by FTToolboxInfo, and by the obsolete
''' FTInterfaces counterparts, match the assembly version.
''' </summary>
Public Class VersionTests

    <Fact>
    Public Sub VersionEntsprichtDerAssembly()
        Dim version As Version = GetType(FTInterfaces).Assembly.GetName().Version
        Assert.Equal(version.Major, FTToolboxInfo.VersionHauptNr())
        Assert.Equal(version.Minor, FTToolboxInfo.VersionNebenNr())
#Disable Warning BC40000
        Assert.Equal(version.Major, FTInterfaces.VersionHauptNr())
        Assert.Equal(version.Minor, FTInterfaces.VersionNebenNr())
#Enable Warning BC40000
    End Sub

End Class
