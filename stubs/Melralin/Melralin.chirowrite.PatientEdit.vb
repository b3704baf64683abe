' Stand-in for the suite's patient profile screen (chirowrite.patient.PatientEdit): a new patient (id 0) or an
' existing one, with the name, birth date and contact details the scheduler reads; a new patient gets a first case.
Imports System.Data.SqlClient
Imports Melralin.Solutions.globals.swglobals

Namespace Global.Melralin.Solutions.chirowrite.patient
    Public Class PatientEdit
        Inherits System.Windows.Forms.Form
        Private patientId As Integer
        Private ReadOnly fields As New Dictionary(Of String, TextBox)
        Private ReadOnly dob As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False}

        Public Sub New(ByVal patientId As Integer, ByVal patientName As Object)
            Me.patientId = patientId
            Text = If(patientId = 0, "Add New Patient", "Patient Profile - " & sNullToEmpty(patientName))
            Size = New Size(460, 330)
            Dim y As Integer = 12
            For Each f In {"last_name|Last name", "first_name|First name", "date_of_birth|Date of birth", "phone_1|Phone", "mobile_phone_1|Mobile phone", "email_address|E-mail"}
                Dim parts = f.Split("|"c)
                Controls.Add(New Label With {.Text = parts(1), .Location = New Point(12, y + 3), .AutoSize = True})
                Dim c As Control = dob
                If parts(0) <> "date_of_birth" Then
                    fields(parts(0)) = New TextBox With {.Name = "txt_" & parts(0)}
                    c = fields(parts(0))
                End If
                c.Location = New Point(130, y) : c.Width = 290
                Controls.Add(c)
                y += 30
            Next
            Dim save As New Button With {.Name = "btnSave", .Text = "Save", .Location = New Point(345, y + 10)}
            AddHandler save.Click, AddressOf SaveClick
            Controls.Add(save)
            If patientId > 0 Then LoadPatient()
        End Sub

        Private Sub LoadPatient()
            Using conn = NewConnection(), cmd As New SqlCommand("select last_name, first_name, date_of_birth, phone_1, mobile_phone_1, email_address from patient where patient_id = @id", conn)
                cmd.Parameters.AddWithValue("@id", patientId)
                Using dr = cmd.ExecuteReader()
                    If Not dr.Read() Then Return
                    For Each col In fields.Keys
                        fields(col).Text = sNullToEmpty(dr(col))
                    Next
                    dob.Checked = Not dr.IsDBNull(2)
                    If dob.Checked Then dob.Value = dr.GetDateTime(2)
                End Using
            End Using
        End Sub

        Private Sub SaveClick(ByVal sender As Object, ByVal e As EventArgs)
            If fields("last_name").Text.Trim = "" Then
                MessageBox.Show("Please enter the patient's last name.")
                Return
            End If
            Dim isNew As Boolean = patientId = 0
            If isNew Then patientId = GetKey("patient", "patient_id")
            Dim sql As String = If(isNew,
                "insert into patient (patient_id, last_name, first_name, date_of_birth, phone_1, mobile_phone_1, email_address) values (@id, @last_name, @first_name, @dob, @phone_1, @mobile_phone_1, @email_address)",
                "update patient set last_name = @last_name, first_name = @first_name, date_of_birth = @dob, phone_1 = @phone_1, mobile_phone_1 = @mobile_phone_1, email_address = @email_address where patient_id = @id")
            Using conn = NewConnection(), cmd As New SqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@id", patientId)
                For Each col In fields.Keys
                    cmd.Parameters.AddWithValue("@" & col, fields(col).Text.Trim)
                Next
                cmd.Parameters.AddWithValue("@dob", If(dob.Checked, CObj(dob.Value.Date), DBNull.Value))
                cmd.ExecuteNonQuery()
                If isNew Then
                    cmd.CommandText = "insert into cases (case_id, patient_id, case_description) values (@case_id, @id, 'General')"
                    cmd.Parameters.AddWithValue("@case_id", GetKey("cases", "case_id"))
                    cmd.ExecuteNonQuery()
                End If
            End Using
            Text = "Patient Profile - " & fields("last_name").Text.Trim & ", " & fields("first_name").Text.Trim
        End Sub
    End Class
End Namespace
