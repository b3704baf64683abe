' Adds or edits one patient waiting-list entry. The constructor stores the entry id in a text box,
' and GetPatientName later uses that box as its query parameter. The overrides of
' swfrmStandardSave read and write the current row of the ZTableName table in myDataset through
' the BindingContext. LoadComplete fills the date and patient fields, SaveBegin copies them back
' to the row, and SaveComplete raises Populate. A PatientSearch window can also fill the patient
' id, name and phone boxes through its event.
Imports System
Imports Melralin.Solutions.swfrmStandardSave
Imports Melralin.Solutions.swWindowControls
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.chirowrite.patient
Imports Melralin.Solutions.swdbhelper
Imports System.Data.SqlClient

Public Class WaitingListEdit
    Inherits swfrmStandardSave


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' A zero id marks a new entry, and here only the window caption depends on it.
    ''' </summary>
    Sub New(ByVal waitingListId As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If waitingListId = 0 Then
            Me.Text = "Add New Entry"
        Else
            Me.Text = "Edit Entry"
        End If

        Me.txtWaitingListId.Text = waitingListId.ToString

    End Sub

#End Region


    Public Event Populate()

    Public Overrides Function GetNewKey() As Boolean
        ' Puts a fresh key from GetKey into the waiting_list_id column of the current row.
        Me.BindingContext(Me.myDataset, Me.ZTableName).Current("waiting_list_id") = GetKey(Me.ZTableName, "waiting_list_id")
        Return True
    End Function

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        If bnew = True Then
            Me.lblDate.Text = Today.ToShortDateString
            Me.txtEntryDate.Text = Today.ToShortDateString
        Else
            ' If the entry date is null, both date fields keep their current text.
            If Me.BindingContext(Me.myDataset, Me.ZTableName).Current("entry_dt") IsNot DBNull.Value Then
                Me.lblDate.Text = Me.BindingContext(Me.myDataset, Me.ZTableName).Current("entry_dt")
                Me.txtEntryDate.Text = Me.BindingContext(Me.myDataset, Me.ZTableName).Current("entry_dt")
            End If
            Me.txtPatientId.Text = Me.BindingContext(Me.myDataset, Me.ZTableName).Current("patient_id")
            ' Looks up the name and phone by the stored waiting-list id, not by the patient id
            ' just loaded.
            GetPatientName()
        End If
        Return True
    End Function

    Public Overrides Function SaveBegin() As Boolean

        ' An empty patient id stops the save, and no message is shown here.
        If Me.txtPatientId.Text = "" Then
            Return False
        Else
            Me.BindingContext(Me.myDataset, Me.ZTableName).Current("patient_id") = Me.txtPatientId.Text
            Me.BindingContext(Me.myDataset, Me.ZTableName).Current("entry_dt") = Me.txtEntryDate.Text
            Me.BindingContext(Me.myDataset, Me.ZTableName).Current("comment") = Me.txtComments.Text
            Return True
        End If
    End Function

    Public Overrides Function SaveComplete() As Boolean
        ' Lets listeners refresh once a save has finished.
        RaiseEvent Populate()
        Return True
    End Function


    Private Sub pbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbSearch.Click
        Dim oSearch As PatientSearch = New PatientSearch(4)
        oSearch.StartPosition = FormStartPosition.CenterScreen
        ' Each click opens a new search window that is not modal, and its event fills the patient
        ' fields.
        AddHandler oSearch.PatientReferralWithPhone, AddressOf PatientReferralWithPhone
        oSearch.Show()
    End Sub
    Private Sub PatientReferralWithPhone(ByVal PatientId As Integer, ByVal PatientName As String, ByVal Phone1 As String)
        Me.txtPatientName.Text = PatientName
        Me.txtPatientId.Text = PatientId
        Me.txtPhone.Text = Phone1
    End Sub
    Private Sub GetPatientName()
        Dim sName As String = ""
        Dim sPhone As String = ""
        Dim oDataReader As SqlDataReader
        Dim sSql As String
        Try

            sSql = "SELECT  b.first_name, b.last_name, b.phone_1 " & _
                    "from patient_waiting_list a, patient b " & _
                    "where a.patient_id=b.patient_id " & _
                    "and a.waiting_list_id=@waiting_list_id"
            oDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql, New SqlParameter("@waiting_list_id", Me.txtWaitingListId.Text))
            ' If several rows match, the last one wins. With no rows, the name and phone become
            ' empty strings.
            While oDataReader.Read
                sName = sNullToEmpty(oDataReader("last_name")) & ", " & sNullToEmpty(oDataReader("first_name"))
                sPhone = sNullToEmpty(oDataReader("phone_1"))
            End While
            oDataReader.Close()
            Me.txtPatientName.Text = sName
            Me.txtPhone.Text = sPhone
        Catch ex As Exception
            ' Any error, such as a failed query, shows its full text and leaves the name and phone
            ' fields unchanged.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
