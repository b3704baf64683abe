' The typed data set the Schedule form's designer binds the calendar storages to: an Appointments
' table (Id, Subject, Body, Start, End, Location, Properties) and an Employees table (EmployeeID,
' FirstName). LoadAppointments and LoadSchedulerProviders fill the storages themselves, so the
' tables stay empty.
<System.ComponentModel.DesignerCategory("code")>
Public Class NwindDataSet
    Inherits System.Data.DataSet

    Public Sub New()
        DataSetName = "NwindDataSet"
        Dim appointments As DataTable = Tables.Add("Appointments")
        appointments.Columns.Add("Id", GetType(Integer))
        appointments.Columns.Add("Subject", GetType(String))
        appointments.Columns.Add("Body", GetType(String))
        appointments.Columns.Add("Start", GetType(Date))
        appointments.Columns.Add("End", GetType(Date))
        appointments.Columns.Add("Location", GetType(String))
        appointments.Columns.Add("Properties", GetType(String))
        appointments.PrimaryKey = New DataColumn() {appointments.Columns("Id")}
        Dim employees As DataTable = Tables.Add("Employees")
        employees.Columns.Add("EmployeeID", GetType(Integer))
        employees.Columns.Add("FirstName", GetType(String))
        employees.PrimaryKey = New DataColumn() {employees.Columns("EmployeeID")}
    End Sub
End Class

Namespace NwindDataSetTableAdapters
    ''' <summary>Fills the Appointments table; the form never calls Fill.</summary>
    <System.ComponentModel.DesignerCategory("code")>
    Public Class AppointmentsTableAdapter
        Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    ''' <summary>Fills the Employees table; the form never calls Fill.</summary>
    <System.ComponentModel.DesignerCategory("code")>
    Public Class EmployeesTableAdapter
        Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class
End Namespace
