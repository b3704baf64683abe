' Reads the XML config file beside the executable, builds a SQL Server connection string from its
' dbserver, dbname, UsingTrustedConnections and password settings, and opens the shared global
' connections unless the program runs stand-alone. It then reads several per-machine flags into
' globals, first adding any missing flag entry with a default value, and saves the file back so
' those defaults persist. Any exception along the way shows two message boxes and makes the method
' return False.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports C1.Win.C1Schedule
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid

Imports melralin.solutions.globals
Imports solsaro.global
Imports solsaro.global.Calendar
Imports SchedulerGlobals.globals
Imports SchedulerShared.Schedule
Imports SchedulerShared.Calendar
Imports SchedulerBilling.Billing
Imports RenlaRex.globals
Imports SchedulerInterface.GoogleCalendarSync
Imports dbhelper.dbhelper

Imports System.Xml
Imports System.Windows.Forms

Partial Public Class Schedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the config file is saved. It returns False when networked mode finds
    ''' no dbserver value, or when anything throws: a missing file, a failed connection Open or a
    ''' failed Save.
    ''' </summary>
    Private Function DataBaseConnected() As Boolean
        Dim xmlDoc As New xmlDocument
        Dim XSNode, XSLicencebranch, XSPassword As XmlNode
        Dim XSAttribute, XLIcensePassword As XmlAttribute
        Dim tmpval As String
        Dim Password As String = ""
        XLIcensePassword = Nothing
        ' Starting blank means a missing password node or attribute leaves this empty, so the
        ' default below takes over.
        Dim strPassword As String = "" '08/13/2012 setting it to blank and only assign value from config file if it exists
        Try
            ' Load throws if the file is missing or malformed, which goes to the Catch and returns
            ' False.
            xmlDoc.Load(Windows.Forms.Application.StartupPath & "\privivo.exe.config")

            ' If no dbserver add element exists, SelectSingleNode returns Nothing and reading
            ' Attributes throws. An element without a value attribute instead gives Nothing, which
            ' the checks below handle.
            XSAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'dbserver']").Attributes("value")

            '5/06/2011 - sup_111505
            XSNode = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'dbname']")

            ' Only a non-blank dbname sets gDBNameOverride. A blank or absent entry leaves that
            ' global as it was.
            If Not XSNode Is Nothing Then
                If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'dbname']").Attributes("value").Value <> "" Then
                    gDBNameOverride = XSNode.Attributes("value").Value
                End If
            End If

            ' This variable holds the UsingTrustedConnections node. Its value goes into Password,
            ' which is later compared only with "Y".
            XSlicencebranch = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'UsingTrustedConnections']")
            If Not XSAttribute Is Nothing Then
                gsDBServer = XSAttribute.Value
            End If
            '07/25/2017 check if trusted connection node exists Then get the value o the node, otherewise keep the defautl value from the declaration statement above
            If Not XSlicencebranch Is Nothing Then
                If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'UsingTrustedConnections']").Attributes("value").Value <> "" Then
                    ' Password here is the trusted-connection flag, not a login secret. Any value
                    ' other than exactly "Y" keeps the sa login in the connection string.
                    Password = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'UsingTrustedConnections']").Attributes("value").Value
                End If
            End If

            ' Both the password element and its value attribute are optional. Either being absent
            ' leaves strPassword blank.
            XSPassword = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'password']")

            If Not XSPassword Is Nothing Then
                XLIcensePassword = XSPassword.Attributes("value")
            End If

            If Not XLIcensePassword Is Nothing Then
                strPassword = XLIcensePassword.Value
            End If

            '08/13/2012 setting default password so it doesn't throw an exception if file not found in publishing folder
            If strPassword = Nothing Then
                ' A blank or missing password is replaced by this built-in default before it goes
                ' into the connection string.
                strPassword = "<db-password>"
            ElseIf strPassword.Length = 0 Then
                strPassword = "<db-password>"
            End If

            ' In stand-alone mode nothing is built or opened and the dbserver requirement is
            ' skipped, so control goes straight to the flag settings.
            If gRunStandAlone = False Then
                If Not XSAttribute Is Nothing Then

                    ' Later steps override in order: sa login on privivo, then trusted, then a
                    ' non-blank dbname. For example, dbserver "SRV1", dbname "Clinic" and trusted
                    ' "Y" give "Server=SRV1;Database=Clinic;Trusted_Connection=yes".
                    tmpval = "Server=" & XSAttribute.Value & ";Database=privivo;UID=sa;Password=" & strPassword

                    ' "Y" swaps the sa login for integrated Windows authentication.
                    If Password = "Y" Then
                        tmpval = "Server=" & XSAttribute.Value & ";Database=privivo;Trusted_Connection=yes"
                    End If

                    ' The dbname override applies after the trusted check. It re-applies the same
                    ' choice between sa login and trusted connection.
                    If Not XSNode Is Nothing Then
                        If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'dbname']").Attributes("value").Value <> "" Then
                            tmpval = "Server=" & XSAttribute.Value & ";Database=" & xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'dbname']").Attributes("value").Value & ";UID=sa;Password=" & strPassword
                            If Password = "Y" Then
                                tmpval = "Server=" & XSAttribute.Value & ";Database=" & xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'dbname']").Attributes("value").Value & ";Trusted_Connection=yes"

                            End If
                        End If
                    End If

                    ' All five connections share one string and are opened in turn. An Open that
                    ' fails on an unreachable server or a bad login sends control to the Catch.
                    gDBConnection1 = New SqlClient.SqlConnection(tmpval)
                    gDBConnection1.Open()

                    gDBConnection2 = New SqlClient.SqlConnection(tmpval)
                    gDBConnection2.Open()

                    gDBConnection3 = New SqlClient.SqlConnection(tmpval)
                    gDBConnection3.Open()

                    gDBConnection4 = New SqlClient.SqlConnection(tmpval)
                    gDBConnection4.Open()

                    TmpConnection = New SqlClient.SqlConnection(tmpval)
                    TmpConnection.Open()

                Else
                    ' Networked mode requires a dbserver value. Without one the method stops
                    ' before reading the flags or saving the file.
                    Return False
                End If
            End If

            'DEBUG LEVEL
            If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'DebugLevel']") Is Nothing Then
                ' A missing DebugLevel entry is added with value "1", so a file without this key
                ' turns debug level 1 on. The Save at the end keeps the new entry.
                Dim xRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")

                Dim elem As XmlElement = xmlDoc.CreateElement("add")
                elem.SetAttribute("key", "DebugLevel")
                elem.SetAttribute("value", "1")

                xRoot.AppendChild(elem)
            End If

            ' After the insert above the element always exists, so only its value attribute can be
            ' Nothing. gSystemDebugLevel is only ever raised to 1 here and never reset.
            XSAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'DebugLevel']").Attributes("value")

            If Not XSAttribute Is Nothing Then
                If Not XSAttribute.Value Is Nothing Then
                    If XSAttribute.Value = "1" Then
                        gSystemDebugLevel = 1
                    End If
                End If
            End If



            'Reminder Machine 
            If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'ThisMachineSendReminders']") Is Nothing Then

                ' Same pattern as DebugLevel. A missing key is added as "N", which leaves
                ' gSchedulerReminderMachine unchanged.
                Dim xRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
                Dim elem As XmlElement = xmlDoc.CreateElement("add")
                elem.SetAttribute("key", "ThisMachineSendReminders")
                elem.SetAttribute("value", "N")
                xRoot.AppendChild(elem)
            End If

            ' Unlike DebugLevel, this attribute is read without a Nothing check. An existing entry
            ' with no value attribute throws at the comparison and the method returns False.
            XSAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'ThisMachineSendReminders']").Attributes("value")

            If XSAttribute.Value = "Y" Then
                gSchedulerReminderMachine = True
            End If


            '09/26/2015 add this so eNotify is ONLY launched on the machine where there is the config settings
            If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'LaunchENotifyInTestMode']") Is Nothing Then
                ' A missing key is added as "N", so eNotify test mode stays off unless a machine's
                ' file explicitly says "Y".
                Dim xRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
                Dim elem As XmlElement = xmlDoc.CreateElement("add")
                elem.SetAttribute("key", "LaunchENotifyInTestMode")
                elem.SetAttribute("value", "N")
                xRoot.AppendChild(elem)
            End If

            XSAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'LaunchENotifyInTestMode']").Attributes("value")

            ' The comparison is case-sensitive, so "y" or "Yes" leaves gENotifyTestMode unchanged.
            If XSAttribute.Value = "Y" Then
                gENotifyTestMode = True
            End If

            '10/22/2015 add thisc heck to see if we are running google cal syncing code on this machine
            If xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'GoogleSyncMachine']") Is Nothing Then
                ' The GoogleSyncMachine default "N" is added the same way, marking machines
                ' without the key as non-sync machines.
                Dim xRoot As XmlNode = xmlDoc.SelectSingleNode("//configuration/appSettings")
                Dim elem As XmlElement = xmlDoc.CreateElement("add")
                elem.SetAttribute("key", "GoogleSyncMachine")
                elem.SetAttribute("value", "N")
                xRoot.AppendChild(elem)
            End If

            XSAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'GoogleSyncMachine']").Attributes("value")

            ' Only exactly "Y" makes this machine the sync machine.
            If XSAttribute.Value = "Y" Then
                gGoogleSyncMachine = True
            End If

            '10/29/2015 - check for URL to api to keep code fario in obdator and scheduler
            '08/02/2016 - default url applied but still checks for config to overwrite
            gMelralinApiURL = "http://www.vendor.example/swapi/api"
            ' The default URL set just above stays unless the key exists with a non-blank value.
            ' This key is not added when missing.
            If Not xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'MelralinApiURL']") Is Nothing Then
                XSAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'MelralinApiURL']").Attributes("value")
                If XSAttribute.Value <> "" Then
                    gMelralinApiURL = XSAttribute.Value
                End If
            End If

            '10/31/2016 - gets the value from config to set the paint/in fields to not visible 
            If Not xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'HideInkEditFields']") Is Nothing Then
                ' This attribute is read without a Nothing check. An entry with no value attribute
                ' throws on the comparison below.
                XSAttribute = xmlDoc.SelectSingleNode("configuration/appSettings/add[@key = 'HideInkEditFields']").Attributes("value")
                ' Only an exact "Y" sets the flag. Unlike the keys above, this
                ' one is not added when missing.
                If XSAttribute.Value = "Y" Then
                    gHideInkEditFields = True
                End If
            End If


            ' Saving writes back every default entry added above, so later starts find them. If
            ' Save throws, for example on a read-only folder, the method returns False even though
            ' the connections are already open.
            xmlDoc.Save(Windows.Forms.Application.StartupPath & "\privivo.exe.config")
            Return True
        Catch ex As Exception
            ' The first box gives a short message and the second gives the full exception text,
            ' including its stack trace.
            MessageBox.Show("Failed to connect to privivo database.")
            MessageBox.Show(ex.ToString)
            Return False
        End Try
    End Function

End Class
