Imports Xunit
Imports Melralin.Solutions.globals

' The office sign-in choice Schedule shows at start when multi-office is on (Schedule.FormAndToolbar.vb).
<Collection("Program")>
Public Class LocationSelectTests
    ''' <summary>
    ''' Drives the office choice form: login is refused until an office is picked. With an office
    ''' and Default checked, the form sets gSystemOfficeId and writes OfficeId into the config file
    ''' in the current directory. Each test resets gSystemOfficeId to 0 first.
    ''' </summary>
    Public Sub New()
        TestDatabase.Start()
    End Sub

    <Fact> Public Sub AnOfficeMustBeChosen()
        gSystemOfficeId = 0
        Dim l = Opened(New RenlaRex.LocationSelect)
        ' WhenMessage is set up before the click and fills its StringBuilder once the box appears,
        ' so the text is read only after Click.
        Dim msg = WhenMessage()
        Click(l, "pbLogin")
        Dim stillOpen = l.Visible
        l.Close()
        Assert.Equal("Please select an office before proceeding.", msg.ToString)
        Assert.True(stillOpen)
    End Sub

    <Fact> Public Sub ChooseTheOfficeAndKeepItAsTheDefault()
        gSystemOfficeId = 0
        ' The program writes into a config file in the current directory, so the test works in a
        ' private temporary directory with a minimal configuration file.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Unique("office").Replace(" ", ""))
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, "chirowrite.exe.config"), "<configuration><appSettings /></configuration>")
        Dim cwd = Environment.CurrentDirectory
        Environment.CurrentDirectory = dir
        Try
            Dim l As New RenlaRex.LocationSelect
            l.Show()
            Find(Of ComboBox)(l, "cmbOffice").Text = "RenlaRex Medical Office"
            Find(Of CheckBox)(l, "cbDefaultOffice").Checked = True
            Click(l, "pbLogin")
            ' A successful login hides the form.
            Assert.False(l.Visible)
        Finally
            ' The working directory is restored even when an assert fails, so later tests are
            ' unaffected.
            Environment.CurrentDirectory = cwd
        End Try
        Assert.Equal(1, gSystemOfficeId)
        Assert.Contains("<add key=""OfficeId"" value=""1"" />", IO.File.ReadAllText(IO.Path.Combine(dir, "chirowrite.exe.config")))
    End Sub
End Class
