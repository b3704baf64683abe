' This program's own logon (standalone start): opens the connections the program uses and checks
' an employee's user name and password against the employees table. A wrong password is refused
' and the form stays open; Cancel leaves gbLogonOk False, so Main closes.
Imports System.Data.SqlClient
Imports Melralin.Solutions.globals.swglobals

''' <summary>
''' Reports success through gbLogonOk and DialogResult; Main's constructor reads gbLogonOk once
''' ShowDialog returns.
''' </summary>
Public Class Logon
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblUserName As Label
    Friend WithEvents txtUserName As TextBox
    Friend WithEvents lblPassword As Label
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents btnOk As Button
    Friend WithEvents btnCancel As Button

    Public Sub New()
        Text = "Scheduler Logon"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(300, 130)
        lblUserName = New Label With {.Text = "User Name", .Location = New Point(12, 18), .AutoSize = True}
        txtUserName = New TextBox With {.Name = "txtUserName", .Location = New Point(100, 15), .Width = 185}
        lblPassword = New Label With {.Text = "Password", .Location = New Point(12, 50), .AutoSize = True}
        txtPassword = New TextBox With {.Name = "txtPassword", .Location = New Point(100, 47), .Width = 185, .PasswordChar = "*"c}
        btnOk = New Button With {.Name = "btnOk", .Text = "Logon", .Location = New Point(129, 90)}
        btnCancel = New Button With {.Name = "btnCancel", .Text = "Cancel", .Location = New Point(210, 90), .DialogResult = DialogResult.Cancel}
        Controls.AddRange(New Control() {lblUserName, txtUserName, lblPassword, txtPassword, btnOk, btnCancel})
        ' btnOk sets no DialogResult of its own, so Enter or a click leaves the form open until
        ' btnOk_Click sets one on success.
        AcceptButton = btnOk
        CancelButton = btnCancel
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Try
            ' Connections are opened before the check because CheckLogon reads through
            ' gDBConnection1; any failure here lands in the Catch and the form stays open for
            ' another try.
            OpenConnections()
            ' Only the user name is trimmed; spaces around the password count as part of it.
            If CheckLogon(txtUserName.Text.Trim(), txtPassword.Text) Then
                gbLogonOk = True
                DialogResult = DialogResult.OK
                Close()
            Else
                MessageBox.Show("The user name or password is not correct.", "Logon", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The user name is kept, so only the password needs retyping.
                txtPassword.Text = ""
                txtPassword.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show("Failed to connect to the database." & Environment.NewLine & ex.Message, "Logon", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        gbLogonOk = False
        Close()
    End Sub

    ''' <summary>A standalone run's DataBaseConnected opens no connections, so the logon opens them.</summary>
    Private Shared Sub OpenConnections()
        ' A second attempt, e.g. after a wrong password, finds the first connection open and
        ' returns without opening new ones.
        If gDBConnection1 IsNot Nothing AndAlso gDBConnection1.State = ConnectionState.Open Then Exit Sub
        Dim connStr As String = ConfigConnectionString()
        gDBConnection1 = New SqlConnection(connStr)
        ' If an Open throws, the connections assigned so far stay in the globals and the exception
        ' reaches btnOk_Click's Catch.
        gDBConnection1.Open()
        gDBConnection2 = New SqlConnection(connStr)
        gDBConnection2.Open()
        gDBConnection3 = New SqlConnection(connStr)
        gDBConnection3.Open()
        gDBConnection4 = New SqlConnection(connStr)
        gDBConnection4.Open()
    End Sub

    ''' <summary>An active employee with this user name and password; sets the employee, security group and office.</summary>
    Private Shared Function CheckLogon(ByVal userName As String, ByVal password As String) As Boolean
        ' An empty name, already trimmed by the caller, fails without a query.
        If userName = "" Then Return False
        ' The user name goes in as a parameter, and a null status counts as active.
        Dim sql As String = "select employee_id, security_id, office_id, password from employees where user_name = @user and (status = 'Active' or status is null)"
        Using rdr As SqlDataReader = Melralin.Solutions.swdbhelper.dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql, New SqlParameter("@user", userName))
            ' Several rows may share a user name; the first one whose stored password matches
            ' wins.
            While rdr.Read()
                If sNullToEmpty(rdr("password")) = password Then
                    gnEmployeeId = intNullToEmpty(rdr("employee_id"))
                    gSecurityId = intNullToEmpty(rdr("security_id"))
                    gSystemOfficeId = intNullToEmpty(rdr("office_id"))
                    ' An office id of 0 falls back to office 1.
                    If gSystemOfficeId = 0 Then gSystemOfficeId = 1
                    ' Returning inside Using still disposes the reader.
                    Return True
                End If
            End While
        End Using
        Return False
    End Function
End Class
