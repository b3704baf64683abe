' This project's own missing classes (root namespace RenlaRex)
Namespace Global.RenlaRex
    Public Class Logon : Inherits System.Windows.Forms.Form : End Class
    Public Class About : Inherits System.Windows.Forms.Form : End Class
    Public Class NwindDataSet : Inherits System.Data.DataSet : End Class
End Namespace
Namespace Global.RenlaRex.NwindDataSetTableAdapters
    Public Class AppointmentsTableAdapter : Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean
    End Class
    Public Class EmployeesTableAdapter : Inherits System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
Partial Public Class Schedule
    Private TmpConnection As System.Data.SqlClient.SqlConnection
    Private Sub LoadComboBoxValues()
    End Sub
    Private Sub LoadComboBoxStaticValues()
    End Sub
    Friend Sub InitScheduleSettings()
    End Sub
    Private Sub InitMainProvider()
    End Sub
    Private Sub ClearAppointmentSearchArray()
    End Sub
    Private Sub LoadInsurance()
    End Sub
    Private Sub ShowOfficeTasks()
    End Sub
    Private Sub CheckForReminders()
    End Sub
    Private Sub UpdateSMSMesagesPanel(ByRef conn As System.Data.SqlClient.SqlConnection)
    End Sub
End Class
Partial Public Class ENotifyRegister
    Private Sub ViewOnly()
    End Sub
End Class
