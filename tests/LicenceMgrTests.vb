Imports Xunit
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

' LicenceMgr's jobs on the seeded database: an office whose licence has never been obtained.
<Collection("Program")>
Public Class LicenceMgrTests
    ''' <summary>
    ''' Checks what LicenceMgr reads and reports on the seeded database, where the office has no
    ''' licence key. Each test builds its own manager with False, and the key is reread from a fresh
    ''' manager where persistence matters.
    ''' </summary>
    Public Sub New()
        TestDatabase.Start()
    End Sub

    <Fact> Public Sub ObtainLicensePartsReadsProviderOfficeServerAndKey()
        ' The expected values come from provider 1 and office 1, read with the same connection the
        ' program uses.
        Dim info = New RenlaRex.LicenceMgr(False).LicenceInfo
        Using rdr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, "select p.first_name, o.name, o.city from providers p, offices o where p.provider_id = 1 and o.office_id = 1")
            rdr.Read()
            Assert.Equal(rdr.GetString(0), info.FirstName)
            Assert.Equal(rdr.GetString(1), info.ProviderName)
            Assert.Equal(rdr.GetString(2), info.City)
        End Using
        Assert.NotEqual("", info.ServerName)
        Assert.Equal("", info.LicenceKey)
    End Sub

    <Fact> Public Sub LicenseIsNotOkWithoutAKey()
        ' LicenseOk also leaves the global gbLicensed false.
        Assert.False(New RenlaRex.LicenceMgr(False).LicenseOk())
        Assert.False(gbLicensed)
    End Sub

    <Fact> Public Sub UpdateLicenceKeyIsRefusedAndLeavesTheKey()
        Dim mgr As New RenlaRex.LicenceMgr(False)
        Assert.False(mgr.UpdateLicenceKey(True))
        ' A new manager reads the key again, so the still-empty key shows the refused update
        ' stored nothing.
        Assert.Equal("", New RenlaRex.LicenceMgr(False).LicenceInfo.LicenceKey)
    End Sub

    <Fact> Public Sub StatusAsksForADemoKey()
        Assert.Equal("Request Demo Key", New RenlaRex.LicenceMgr(False).GetLicenseStatus())
    End Sub
End Class
