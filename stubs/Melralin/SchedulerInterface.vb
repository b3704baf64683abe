Namespace Global.SchedulerInterface
    Public Class SchedulerInterface
        Public Sub New(ByVal flag As Boolean)
        End Sub
        Public Enum AppointmentStatus
            None
            Arrived
        End Enum
        Public Enum TaskStatus
            Incomplete
            Read
        End Enum
        Public Function GetOffices(ByVal id As Integer, ByVal list As ArrayList) As Integer
            Return 0
        End Function
        Public Function GetPatients(ByVal officeId As Integer, ByVal list As ArrayList) As Integer
            Return 0
        End Function
        Public Function GetProviders(ByVal id As Integer, ByVal list As ArrayList) As Integer
            Return 0
        End Function
        Public Function GetAppointments(ByVal count As Integer, ByVal list As ArrayList) As Integer
            Return 0
        End Function
        Public Function GetAppointments(ByVal startDt As Date, ByVal endDt As Date, ByVal list As ArrayList) As Integer
            Return 0
        End Function
        Public Function GetUpdatedAppointments(ByVal since As Date, ByVal list As ArrayList) As Integer
            Return 0
        End Function
        Public Function UpdateAppointmentStatus(ByVal apptId As Integer, ByVal status As AppointmentStatus) As Integer
            Return 0
        End Function
        Public Function GetTasks(ByVal key As Object, ByVal dt As Date, ByVal status As TaskStatus, ByVal list As ArrayList) As Integer
            Return 0
        End Function
        Public Function UpdateTask(ByVal id As Integer, ByVal todoType As String, ByVal title As Object, ByVal priority As Object, ByVal message As String, ByVal a As Object, ByVal b As Object, ByVal status As TaskStatus) As Integer
            Return 0
        End Function
        Public ReadOnly Property GetClientAccessKeyID As String
        Public ReadOnly Property GetClientSecretKey As String
    End Class
End Namespace
