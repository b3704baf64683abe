' Loads one office's licence details from the database into a LicenceInfo, refreshes and stores
' the licence key through a web service, and turns the key state into global licensing flags and a
' status string. The constructor fills _licInfo at once through ObtainLicenseParts, and the
' licence methods then read and change that same object in place. The Quixote flag has three
' effects: loading reads row 2 instead of row 1, the licence type sent to the service changes, and
' LicenseOk passes without a valid key.
Imports sw.Licencing
Imports melralin.solutions
Imports melralin.solutions.swdbhelper
Imports melralin.solutions.swdbhelper.dbHelper

Public Class LicenceMgr


    Private _licInfo As LicenceInfo
    ''' <summary>
    ''' Set once in the constructor and exposed read-only through IsQuixote.
    ''' </summary>
    Private _isQuixote As Boolean

    ''' <summary>
    ''' Endpoint passed to each of the three LicenceInfo web service calls in this class.
    ''' </summary>
    Dim wsvcsUrl As String = "http://licensing.example/swLicence.asmx"

    ''' <summary>
    ''' The licence data is read at construction, so every instance starts with _licInfo loaded.
    ''' </summary>
    Sub New(ByVal isQuixote As Boolean)
        _isQuixote = isQuixote
        ObtainLicenseParts(isQuixote)
    End Sub

    Public ReadOnly Property IsQuixote As Boolean
        Get
            Return _isQuixote
        End Get
    End Property

    Public Property LicenceInfo() As LicenceInfo
        Get
            Return _licInfo
        End Get
        Set(ByVal value As LicenceInfo)
            _licInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds _licInfo from three queries run in order: provider name, office details with server
    ''' name, then licence key. Each query has its own Try, so if one fails its fields keep
    ''' LicenceInfo's defaults and the next query still runs. Calling this again discards in-memory
    ''' changes such as a downloaded key.
    ''' </summary>
    Public Function ObtainLicenseParts(ByVal isQuixote As Boolean) As LicenceInfo

        Dim drProv As SqlClient.SqlDataReader,
            qrStr As String

        Dim officeId As String

        ' The same id selects both provider_id and office_id below, for example "2" when isQuixote
        ' is True.
        If isQuixote Then
            officeId = "2"
        Else
            officeId = "1"
        End If

        Try
            'Initialize the _licince object
            _licInfo = New LicenceInfo

            'Get The provider first and last name
            qrStr = "select first_name, last_name from providers where provider_id = " & officeId

            drProv = dbHelper.ExecuteReader(globals.swglobals.gDBConnection1, CommandType.Text, qrStr)

            ' Only the first row is used. If there is no row, reading a column throws, the
            ' exception is caught, and the names stay unset.
            drProv.Read()

            LicenceInfo.FirstName = globals.swglobals.sNullToEmpty(drProv("first_name"))

            LicenceInfo.LastName = globals.swglobals.sNullToEmpty(drProv("last_name"))

        Catch ex As Exception

        Finally
            drProv.Close()

        End Try

        'Get The office. This the server
        Try
            ' @@servername is the SQL Server instance name, returned as column serv alongside the
            ' office row.
            qrStr = "select @@servername serv, name, address1, address2, city, state, zip, phone1 from offices where office_id = " & officeId

            drProv = dbHelper.ExecuteReader(globals.swglobals.gDBConnection1, CommandType.Text, qrStr)

            drProv.Read()

            LicenceInfo.ProviderName = globals.swglobals.sNullToEmpty(drProv("name"))
            LicenceInfo.ServerName = globals.swglobals.sNullToEmpty(drProv("serv"))
            LicenceInfo.Address1 = globals.swglobals.sNullToEmpty(drProv("address1"))
            LicenceInfo.Address2 = globals.swglobals.sNullToEmpty(drProv("address2"))
            LicenceInfo.City = globals.swglobals.sNullToEmpty(drProv("city"))
            LicenceInfo.State = globals.swglobals.sNullToEmpty(drProv("state"))
            LicenceInfo.Zip = globals.swglobals.sNullToEmpty(drProv("Zip"))
            LicenceInfo.Phone = globals.swglobals.sNullToEmpty(drProv("Phone1"))

        Catch ex As Exception

        Finally
            drProv.Close()

        End Try


        'Get license key from database
        Try
            ' There is no WHERE clause, so only the first row returned is read.
            qrStr = "select license_key from license_info"

            drProv = dbHelper.ExecuteReader(globals.swglobals.gDBConnection1, CommandType.Text, qrStr)

            ' The empty string set when no row exists lets GetLicenseStatus choose "Request Demo
            ' Key" when the key does not validate.
            If drProv.Read() = True Then
                LicenceInfo.LicenceKey = globals.swglobals.sNullToEmpty(drProv("license_key"))
            Else
                LicenceInfo.LicenceKey = ""
            End If

        Catch ex As Exception

        Finally
            drProv.Close()
        End Try



        Return LicenceInfo

    End Function

    ''' <summary>
    ''' Builds an SQL string literal by doubling embedded quotes, for example O'Neil becomes
    ''' 'O''Neil'.
    ''' </summary>
    Private Function SqlString(sqlValue As String) As String
        Return "'" & sqlValue.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Refreshes the key through the web service, then writes it to license_info. Returns True only
    ''' when that update affects exactly one row, and False on any exception or other row count.
    ''' </summary>
    Function UpdateLicenceKey(isFromUI As Boolean) As Boolean

        Dim sqlText As String

        Try


            ' A ProviderId of zero or less means the key has not been downloaded yet, so it is
            ' fetched with the Get call. Otherwise the Update call is used.
            If Me.LicenceInfo.ProviderId <= 0 Then

                If Me.IsQuixote Then
                    LicenceInfo.LicenceType = "Quixote"
                End If

                'Order online and the key has yet to be downloaded
                LicenceInfo.GetLicenceKeyUsingWsvcs(wsvcsUrl)

            Else
                LicenceInfo.UpdateLicenceKeyUsingWsvcs(wsvcsUrl)
            End If


            LicenceInfo.ValidateKey()

            ' Provider and office rows are written only for id 1, the same rows ObtainLicenseParts
            ' reads when isQuixote is False.
            If isFromUI And IsQuixote = False Then
                sqlText = String.Format("Update providers set  first_name = {0}, last_name = {1}  where provider_id = 1",
                                          SqlString(Me.LicenceInfo.FirstName),
                                          SqlString(Me.LicenceInfo.LastName))

                ExecuteNonQuery(globals.swglobals.gDBConnection1, CommandType.Text, sqlText)

                sqlText = String.Format("update offices set name = {0}, address1={1}, address2={2}, city={3}, state={4}, zip={5}, phone1={6} where office_id = 1",
                          SqlString(Me.LicenceInfo.ProviderName),
                          SqlString(Me.LicenceInfo.Address1),
                          SqlString(Me.LicenceInfo.Address2),
                          SqlString(Me.LicenceInfo.City),
                          SqlString(Me.LicenceInfo.State),
                          SqlString(Me.LicenceInfo.Zip),
                          SqlString(Me.LicenceInfo.Phone))

                ExecuteNonQuery(globals.swglobals.gDBConnection1, CommandType.Text, sqlText)


            End If

            ' Updates every row of license_info. With a single row, ExecuteNonQuery returns 1 and
            ' the function returns True.
            sqlText = String.Format("update license_info set  license_key = {0}", SqlString(Me.LicenceInfo.LicenceKey))

            If ExecuteNonQuery(globals.swglobals.gDBConnection1, CommandType.Text, sqlText) = 1 Then
                Return True
            End If

        Catch ex As Exception

        Finally

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Valid key with ProviderId &gt; 0 gives the Demo expiry date or "Licence Ok". Valid key
    ''' without a provider gives "Update Licence". An invalid key that is empty or of type "Unknown"
    ''' gives "Request Demo Key".
    ''' </summary>
    Public Function GetLicenseStatus() As String

        Dim status As String

        Dim exp As Date

        If LicenceInfo.ValidateKey() Then

            ' Sets the global licensing flags as a side effect whenever the key validates.
            ValidateLicence()

            If LicenceInfo.ProviderId > 0 Then
                If LicenceInfo.LicenceType = "Demo" Then
                    exp = LicenceInfo.ExpiryDt
                    status = String.Format("Expires On {0}", exp.ToShortDateString())
                Else
                    status = "Licence Ok"
                End If
            Else
                'Due to updates this could happen
                status = "Update Licence"
            End If
        Else
            If LicenceInfo.LicenceKey = "" Or LicenceInfo.LicenceType = "Unknown" Then
                status = "Request Demo Key"
            Else
            End If
        End If

        Return status
    End Function

    ''' <summary>
    ''' Maps LicenceType to globals. Demo is licensed only while its expiry date is today or later,
    ''' is never Singer, and renames the main window unless gPMPVersion is set. Singer sets both
    ''' flags and renames the window. Any other type is licensed but not Singer.
    ''' </summary>
    Public Sub ValidateLicence()


        If LicenceInfo.LicenceType = "Demo" Then
            If LicenceInfo.ExpiryDt.Date >= Date.Now.Date Then
                'In Scheduler, gbLicensed is set to true if not PMP or PMP is EDI licensed
                globals.swglobals.gbLicensed = True
            Else
                globals.swglobals.gbLicensed = False
            End If
            globals.swglobals.gbLicensedSinger = False

            If globals.swglobals.gPMPVersion = False Then
                globals.swglobals.gMdiWindowHandle.Text = "Chirowrite Demo Version"
            End If

        ElseIf LicenceInfo.LicenceType = "Singer" Then
            globals.swglobals.gbLicensed = True
            globals.swglobals.gbLicensedSinger = True
            globals.swglobals.gMdiWindowHandle.Text = "Chirowrite SE Edition"
        Else
            globals.swglobals.gbLicensed = True
            globals.swglobals.gbLicensedSinger = False
        End If

    End Sub


    ''' <summary>
    ''' If the key is valid, or Quixote is set, and there is no provider, it first tries
    ''' UpdateLicenceKey(False), which leaves the provider and office rows alone. isValid is not
    ''' recomputed after that update.
    ''' </summary>
    Public Function LicenseOk() As Boolean
        Dim isValid As Boolean = LicenceInfo.ValidateKey()

        If (isValid Or IsQuixote) And Me.LicenceInfo.ProviderId <= 0 Then
            'Order online and the key has yet to be downloaded
            UpdateLicenceKey(False)
        End If

        ' Passes for Quixote, or for a valid non-Demo key that has a provider.
        If IsQuixote Or (isValid And Me.LicenceInfo.ProviderId > 0 And LicenceInfo.LicenceType <> "Demo") Then
            ' Expiry is checked only in gPMPVersion mode, with a 15-day grace period. For example,
            ' 10 days past ExpiryDt, ExpiryDt+15 is 5 days ahead, so it shows 5 days left and
            ' returns True. At 15 or more days past, it sets gLicenseExpired and returns False.
            If globals.swglobals.gPMPVersion Then

                If Date.Now.Date >= LicenceInfo.ExpiryDt Then
                    'Pmp is always controlling if the license is expired if date > expiration date
                    If LicenceInfo.ExpiryDt.AddDays(15) > Now.Date Then
                        'This is only valid for PMP and Chirowrite, and the date will be set to 15 days later!
                        Dim daysLeft As Integer = DateDiff(DateInterval.Day, Now.Date, LicenceInfo.ExpiryDt.AddDays(15))
                        MessageBox.Show("ChiroWrite License is Expired.  There are " & daysLeft.ToString & " day(s) left in the grace period.")
                    Else
                        MessageBox.Show("ChiroWrite License is Expired.  Please contact the OCA to reactive your license")
                        globals.swglobals.gLicenseExpired = True
                        Return False
                    End If
                End If

            End If

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns LicenceType as read after the web call, so the in-memory type reflects that call.
    ''' </summary>
    Public Function GetCurrentWebStatus() As String

        LicenceInfo.GetCurrentWebStatusUsingWsvcs(wsvcsUrl)
        Dim str As String = LicenceInfo.LicenceType

        Return str
    End Function


End Class
