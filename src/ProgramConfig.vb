' This program's settings file, privivo.exe.config in the program's folder: the keys read before the
' Schedule form's DataBaseConnected runs (how the program starts, and the standalone logon's connection).
Imports System.Xml

Public Module ProgramConfig
    ''' <summary>The value of an appSettings key of privivo.exe.config; "" when the file or key is missing.</summary>
    Public Function ConfigValue(ByVal key As String) As String
        Dim path As String = System.IO.Path.Combine(Application.StartupPath, "privivo.exe.config")
        If Not System.IO.File.Exists(path) Then Return ""
        Dim doc As New XmlDocument
        doc.Load(path)
        For Each node As XmlNode In doc.SelectNodes("configuration/appSettings/add")
            If node.Attributes("key") IsNot Nothing AndAlso node.Attributes("key").Value = key AndAlso node.Attributes("value") IsNot Nothing Then Return node.Attributes("value").Value
        Next
        Return ""
    End Function

    ''' <summary>Standalone (the program's own logon) when RunStandAlone is Y; otherwise the host program starts it with Mode4x4 arguments.</summary>
    Public Function RunsStandAlone() As Boolean
        Return ConfigValue("RunStandAlone").Trim().ToUpper() = "Y"
    End Function

    ''' <summary>The database connection the config describes, by the same keys as DataBaseConnected.</summary>
    Public Function ConfigConnectionString() As String
        Dim server As String = ConfigValue("dbserver")
        If server = "" Then Throw New InvalidOperationException("privivo.exe.config has no dbserver.")
        Dim database As String = ConfigValue("dbname")
        If database = "" Then database = "privivo"
        If ConfigValue("UsingTrustedConnections") = "Y" Then Return "Server=" & server & ";Database=" & database & ";Trusted_Connection=yes"
        Dim password As String = ConfigValue("password")
        If password = "" Then password = "<db-password>"
        Return "Server=" & server & ";Database=" & database & ";UID=sa;Password=" & password
    End Function
End Module
