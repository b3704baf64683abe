Imports Xunit
Public Class Smoke
    <Fact> Public Sub Builds()
        Assert.NotNull(GetType(RenlaRex.LicenceMgr))
    End Sub
End Class
