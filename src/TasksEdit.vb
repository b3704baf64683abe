' After a save, pushes the task's completion state to a partner API and raises Populate so
' listeners can refresh. UpdateTaskToXFrame reads credentials from scheduler_interfaces row 1,
' builds an update request for the external task id, and maps the status text to IsComplete.
' Failures are shown in message boxes, not propagated.
Imports XFrame.PartnerAPI.SDK.Model
Imports XFrame.PartnerAPI.SDK


Imports melralin.solutions.swdbhelper
Imports System.Data.SqlClient

Public Class TasksEdit
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    Public Event Populate()


    ''' <summary>
    ''' Loads the status combo before SaveComplete reads its text.
    ''' </summary>
    Public Sub New(ByVal taskId As Integer, ByVal externalTaskId As Integer, ByVal dateStr As String)


        InitializeComponent()
        cmbStatus.LoadComboBox()
        txtTaskId.Text = taskId.ToString
        txtExternalTaskId.Text = externalTaskId.ToString
        lblDate.Text = dateStr

    End Sub


    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Populate fires even when the remote update failed, since errors are caught inside
    ''' UpdateTaskToXFrame.
    ''' </summary>
    Public Overrides Function SaveComplete() As Boolean
        UpdateTaskToXFrame()
        RaiseEvent Populate()
        Return True
    End Function

    Private Sub UpdateTaskToXFrame()
        Try
            Dim clientkey As String
            Dim secretkey As String
            Dim DB1Cn As SqlConnection
            Dim dr As SqlDataReader
            Dim cmd As String
            clientkey = String.Empty
            secretkey = String.Empty
            cmd = "Select client_access_key_id, client_secret_key from scheduler_interfaces where scheduler_interface_id=1"
            dr = dbHelper.ExecuteReader(melralin.solutions.globals.swglobals.gDBConnection1, CommandType.Text, cmd)
            ' If several rows matched, the last row's values would win.
            Do While dr.Read()
                clientkey = melralin.solutions.globals.swglobals.sNullToEmpty(dr("client_access_key_id"))
                secretkey = melralin.solutions.globals.swglobals.sNullToEmpty(dr("client_secret_key"))
            Loop
            dr.Close()

            Dim partner As PartnerAPIClient = New PartnerAPIClient(clientkey, secretkey)


            ' CInt throws on non-numeric text, which is handled by the Catch below.
            Dim updateTaskRequest As UpdateTaskRequest = New UpdateTaskRequest(CInt(txtExternalTaskId.Text))

            ' Only the exact text "Completed" sends True; any other status sends False.
            If (cmbStatus.Text = "Completed") Then
                updateTaskRequest.Task.IsComplete = True
            Else
                updateTaskRequest.Task.IsComplete = False
            End If


            Dim response As UpdateTaskResponse = partner.UpdateTask(updateTaskRequest)
            MessageBox.Show(response.ToString())
        Catch ex As Exception
            MessageBox.Show("Connection Failed. Cannot update eNotify services. Error 222")
            MessageBox.Show(ex.ToString())
        End Try
    End Sub
End Class
