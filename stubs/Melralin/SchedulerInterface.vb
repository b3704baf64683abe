' Stand-in for the maker's scheduler interface (SchedulerInterface) that partner programs such as e-Notify use: offices, patients, providers and appointments read from the database, appointment status and to-do tasks written to it.
Namespace Global.SchedulerInterface
    Public Class SchedulerInterface
        Implements IDisposable
        Private ReadOnly _conn As System.Data.SqlClient.SqlConnection = Melralin.Solutions.globals.swglobals.NewConnection()
        Private ReadOnly _noGui As Boolean

        Public Enum AppointmentStatus
            None
            Arrived
        End Enum
        Public Enum TaskStatus
            Incomplete
            Read
        End Enum

        ''' <param name="noGui">True: errors are thrown to the caller, never shown.</param>
        Public Sub New(ByVal noGui As Boolean)
            _noGui = noGui
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _conn.Dispose()
        End Sub

        ' Errors go to the caller when noGui, otherwise they are shown and the call returns -1.
        Private Function Guard(ByVal work As Func(Of Integer)) As Integer
            Try
                Return work()
            Catch ex As Exception
                If _noGui Then Throw
                MessageBox.Show(ex.Message, "Scheduler Interface")
                Return -1
            End Try
        End Function

        Private Function Fill(ByVal list As ArrayList, ByVal sql As String, ByVal ParamArray params() As System.Data.SqlClient.SqlParameter) As Integer
            Return Guard(Function()
                             Using rdr = Melralin.Solutions.swdbhelper.dbHelper.ExecuteReader(_conn, CommandType.Text, sql, params)
                                 While rdr.Read
                                     Dim row(rdr.FieldCount - 1) As Object
                                     rdr.GetValues(row)
                                     list.Add(row)
                                 End While
                             End Using
                             Return list.Count
                         End Function)
        End Function

        Private Function Execute(ByVal sql As String, ByVal ParamArray params() As System.Data.SqlClient.SqlParameter) As Integer
            Return Guard(Function() Melralin.Solutions.swdbhelper.dbHelper.ExecuteNonQuery(_conn, CommandType.Text, sql, params))
        End Function

        Private Shared Function P(ByVal name As String, ByVal value As Object) As System.Data.SqlClient.SqlParameter
            Return New System.Data.SqlClient.SqlParameter(name, If(value, DBNull.Value))
        End Function

        Private Const ApptColumns As String = "select appointment_id, patient_id, provider_id, start_dt, end_dt, subject, status_id from appointments "

        ''' <summary>Each item: {office_id, name}; id 0 for every office.</summary>
        Public Function GetOffices(ByVal id As Integer, ByVal list As ArrayList) As Integer
            Return Fill(list, "select office_id, name from offices where @id = 0 or office_id = @id order by name", P("@id", id))
        End Function

        ''' <summary>Each item: {patient_id, first_name, last_name}.</summary>
        Public Function GetPatients(ByVal officeId As Integer, ByVal list As ArrayList) As Integer
            Return Fill(list, "select patient_id, first_name, last_name from patient order by last_name, first_name")
        End Function

        ''' <summary>Each item: {provider_id, first_name, last_name}; the office's providers, or every active one for office 0.</summary>
        Public Function GetProviders(ByVal officeId As Integer, ByVal list As ArrayList) As Integer
            Return Fill(list, "select provider_id, first_name, last_name from providers where status = 'Active' and (@office = 0 or provider_id in (select provider_id from office_provider_mapping where office_id = @office)) order by last_name", P("@office", officeId))
        End Function

        ''' <summary>The next appointments from now, at most count of them.</summary>
        Public Function GetAppointments(ByVal count As Integer, ByVal list As ArrayList) As Integer
            Fill(list, ApptColumns & "where start_dt >= @now order by start_dt", P("@now", Now))
            While list.Count > count
                list.RemoveAt(list.Count - 1)
            End While
            Return list.Count
        End Function

        Public Function GetAppointments(ByVal startDt As Date, ByVal endDt As Date, ByVal list As ArrayList) As Integer
            Return Fill(list, ApptColumns & "where start_dt >= @start and start_dt < @end order by start_dt", P("@start", startDt), P("@end", endDt))
        End Function

        ''' <summary>Future appointments changed since the given time.</summary>
        Public Function GetUpdatedAppointments(ByVal since As Date, ByVal list As ArrayList) As Integer
            Return Fill(list, ApptColumns & "where start_dt >= @now and update_dt >= @since order by start_dt", P("@now", Now), P("@since", since))
        End Function

        Public Function UpdateAppointmentStatus(ByVal apptId As Integer, ByVal status As AppointmentStatus) As Integer
            If status = AppointmentStatus.Arrived Then
                Return Execute("update appointments set status_id = 1, check_in_time = @now, check_out_time = null, update_dt = @now where appointment_id = @id", P("@now", Now), P("@id", apptId))
            End If
            Return Execute("update appointments set status_id = null, check_in_time = null, check_out_time = null, update_dt = @now where appointment_id = @id", P("@now", Now), P("@id", apptId))
        End Function

        Private Shared Function TaskStatusText(ByVal status As TaskStatus) As String
            Return If(status = TaskStatus.Read, "Completed", "Pending")
        End Function

        ''' <summary>To-do tasks of a status dated on or before dt; each item: {task_id, external_task_id, type_name, task_message, task_dt, status}.</summary>
        Public Function GetTasks(ByVal key As Object, ByVal dt As Date, ByVal status As TaskStatus, ByVal list As ArrayList) As Integer
            Return Fill(list, "select task_id, external_task_id, type_name, task_message, task_dt, status from scheduler_tasks where status = @status and task_dt <= @dt order by task_dt desc", P("@status", TaskStatusText(status)), P("@dt", dt))
        End Function

        ''' <summary>Adds the task with this external id to the scheduler's to-do list, or updates it.</summary>
        Public Function UpdateTask(ByVal id As Integer, ByVal todoType As String, ByVal title As Object, ByVal priority As Object, ByVal message As String, ByVal a As Object, ByVal b As Object, ByVal status As TaskStatus) As Integer
            Dim n As Integer = Execute("update scheduler_tasks set type_name = @type, task_message = @msg, status = @status where external_task_id = @id", P("@type", todoType), P("@msg", message), P("@status", TaskStatusText(status)), P("@id", id))
            If n <> 0 Then Return n
            Return Execute("insert into scheduler_tasks (task_id, external_task_id, type_name, task_message, task_dt, status) values (@key, @id, @type, @msg, @dt, @status)",
                           P("@key", Melralin.Solutions.globals.swglobals.GetKey("scheduler_tasks", "task_id")), P("@id", id), P("@type", todoType), P("@msg", message), P("@dt", Now), P("@status", TaskStatusText(status)))
        End Function

        Private Function InterfaceKey(ByVal column As String) As String
            Dim list As New ArrayList
            Fill(list, "select " & column & " from scheduler_interfaces where scheduler_interface_id = 1")
            Return If(list.Count = 0, "", Melralin.Solutions.globals.swglobals.sNullToEmpty(CType(list(0), Object())(0)))
        End Function

        Public ReadOnly Property GetClientAccessKeyID As String
            Get
                Return InterfaceKey("client_access_key_id")
            End Get
        End Property

        Public ReadOnly Property GetClientSecretKey As String
            Get
                Return InterfaceKey("client_secret_key")
            End Get
        End Property
    End Class
End Namespace
