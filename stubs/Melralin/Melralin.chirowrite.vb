' Stand-in for the maker's ChiroWrite screens (Melralin.Solutions.chirowrite): the working Patient Search (finds patients and hands the chosen one to the caller), and plain windows RenlaRex only opens.
Namespace Global.Melralin.Solutions.chirowrite.patient
    Partial Public Class PatientSearch
        ''' <summary>mode: 3 from the schedule's Patient Search, 4 when a form picks a patient (both events are raised either way).</summary>
        Public Sub New(ByVal mode As Integer)
            _mode = mode
            BuildForm()
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.patient
    ''' <summary>Finds patients by last name, first name ("Last, First") or id and hands the chosen one to the caller.</summary>
    Public Class PatientSearch
        Inherits System.Windows.Forms.Form
        Public Delegate Sub PatientReferralEventHandler(ByVal PatientId As Integer, ByVal PatientName As String)
        Public Event PatientReferral As PatientReferralEventHandler
        Public Event PatientReferralWithPhone(ByVal PatientId As Integer, ByVal PatientName As String, ByVal Phone As String)
        Private _mode As Integer
        Private WithEvents txtSearch As New System.Windows.Forms.TextBox With {.Name = "txtSearch", .Location = New System.Drawing.Point(12, 12), .Width = 330}
        Private WithEvents btnSearch As New System.Windows.Forms.Button With {.Name = "btnSearch", .Text = "Search", .Location = New System.Drawing.Point(350, 10), .Size = New System.Drawing.Size(90, 28)}
        Private WithEvents lvPatients As New System.Windows.Forms.ListView With {.Name = "lvPatients", .Location = New System.Drawing.Point(12, 46), .Size = New System.Drawing.Size(526, 300),
            .View = System.Windows.Forms.View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .GridLines = True}
        Private WithEvents btnSelect As New System.Windows.Forms.Button With {.Name = "btnSelect", .Text = "Select", .Location = New System.Drawing.Point(352, 354), .Size = New System.Drawing.Size(90, 28)}
        Private WithEvents btnClose As New System.Windows.Forms.Button With {.Name = "btnClose", .Text = "Close", .Location = New System.Drawing.Point(448, 354), .Size = New System.Drawing.Size(90, 28)}

        Private Sub BuildForm()
            Name = "PatientSearch"
            Text = "Patient Search"
            ClientSize = New System.Drawing.Size(550, 392)
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            MaximizeBox = False
            lvPatients.Columns.Add("Id", 60)
            lvPatients.Columns.Add("Name", 200)
            lvPatients.Columns.Add("Phone", 130)
            lvPatients.Columns.Add("Birth date", 110)
            Controls.AddRange({txtSearch, btnSearch, lvPatients, btnSelect, btnClose})
            AcceptButton = btnSearch
            CancelButton = btnClose
        End Sub

        Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
            Dim words As String = txtSearch.Text.Trim
            Dim sql As String = "select patient_id, last_name, first_name, phone_1, mobile_phone_1, date_of_birth from patient "
            Dim params As New List(Of System.Data.SqlClient.SqlParameter)
            Dim id As Integer
            If Integer.TryParse(words, id) Then
                sql &= "where patient_id = @id "
                params.Add(New System.Data.SqlClient.SqlParameter("@id", id))
            Else
                Dim parts() As String = words.Split(","c)
                params.Add(New System.Data.SqlClient.SqlParameter("@last", parts(0).Trim & "%"))
                If parts.Length > 1 Then
                    sql &= "where last_name like @last and first_name like @first "
                    params.Add(New System.Data.SqlClient.SqlParameter("@first", parts(1).Trim & "%"))
                Else
                    sql &= "where last_name like @last or first_name like @last "
                End If
            End If
            sql &= "order by last_name, first_name"
            lvPatients.Items.Clear()
            Using dr = Melralin.Solutions.swdbhelper.dbHelper.ExecuteReader(Melralin.Solutions.globals.swglobals.gDBConnection1, System.Data.CommandType.Text, sql, params.ToArray)
                While dr.Read
                    Dim phone As String = Melralin.Solutions.globals.swglobals.sNullToEmpty(dr("phone_1"))
                    If phone = "" OrElse phone = "(   ) ___-____" Then phone = Melralin.Solutions.globals.swglobals.sNullToEmpty(dr("mobile_phone_1"))
                    Dim dob As Date = Melralin.Solutions.globals.swglobals.dtNullToEmpty(dr("date_of_birth"))
                    Dim item As New System.Windows.Forms.ListViewItem(CStr(dr("patient_id")))
                    item.SubItems.Add(Melralin.Solutions.globals.swglobals.sNullToEmpty(dr("last_name")) & ", " & Melralin.Solutions.globals.swglobals.sNullToEmpty(dr("first_name")))
                    item.SubItems.Add(phone)
                    item.SubItems.Add(If(dob.Year > 1800, dob.ToShortDateString, ""))
                    lvPatients.Items.Add(item)
                End While
            End Using
            If lvPatients.Items.Count > 0 Then lvPatients.Items(0).Selected = True
        End Sub

        Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click, lvPatients.DoubleClick
            If lvPatients.SelectedItems.Count = 0 Then
                System.Windows.Forms.MessageBox.Show("Please search and select a patient first.", Text)
                Return
            End If
            Dim item = lvPatients.SelectedItems(0)
            RaiseEvent PatientReferral(CInt(item.Text), item.SubItems(1).Text)
            RaiseEvent PatientReferralWithPhone(CInt(item.Text), item.SubItems(1).Text, item.SubItems(2).Text)
            Close()
        End Sub

        Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
            Close()
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.administration
    Public Class Backup
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Backup / Restore")
        End Sub
    End Class
    Public Class ConfigEditor
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal mode As EditModes)
            MyBase.New("Update Configuration")
        End Sub
        Public Enum EditModes
            Edit
        End Enum
    End Class
    Public Class CptCodes
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Billing Codes")
        End Sub
    End Class
    Public Class Employees
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Employees")
        End Sub
    End Class
    Public Class FormGroups
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Kiosk Forms")
        End Sub
    End Class
    Public Class GroupSecurity
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Security")
        End Sub
    End Class
    Public Class ImageType
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Image Types")
        End Sub
    End Class
    Public Class KioskSettings
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal officeId As Integer, ByVal p1 As Object)
            MyBase.New("Kiosk Settings")
        End Sub
    End Class
    Public Class Office
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Offices")
        End Sub
    End Class
    Public Class Provider
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Providers")
        End Sub
    End Class
    Public Class SystemDefaults
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("System Defaults")
        End Sub
    End Class
    Public Class VisitType
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Visit Reasons")
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.officeactivities
    Public Class CheckInOut
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New()
            MyBase.New("Patient Check In/Out")
        End Sub
    End Class
End Namespace
Namespace Global.Melralin.Solutions.chirowrite.patient
    Public Class PatientFeeHistory
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal caseId As Integer)
            MyBase.New(ForPatient("Fee History", patientId))
        End Sub
    End Class
    Public Class PatientImages
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal imageId As Integer)
            MyBase.New(ForPatient("Patient Images", patientId))
        End Sub
    End Class
    Public Class PatientPayment
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer, ByVal caseId As Integer, ByVal feeProfileId As Integer, ByVal paymentId As Integer, ByVal appointmentId As Object, ByVal editable As Boolean, ByVal copay As Boolean)
            MyBase.New(ForPatient("Patient Payment", patientId))
        End Sub
    End Class
    Public Class ViewAppointments
        Inherits Global.Melralin.StandIn.PlainForm
        Public Sub New(ByVal patientId As Integer)
            MyBase.New(ForPatient("Appointment History", patientId))
        End Sub
    End Class
End Namespace
