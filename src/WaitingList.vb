' Shows the patient waiting list in lvWaitingList and lets the user add, edit or remove entries.
' Populate fills the list from patient_waiting_list joined to patient and puts waiting_list_id in
' each row's first column. Edit and Remove read that id back from the selected row. Add and Edit
' open a WaitingListEdit dialog with 0 or the selected id, and attach Populate to the dialog's
' Populate event so the list reloads when the dialog raises it.
Imports C1.Win.c1FlexGrid
Imports melralin.solutions.swwindowcontrols
Imports System.Data.SqlClient
Imports melralin.solutions.globals
Imports melralin.solutions.swdbhelper

Public Class WaitingList

    ''' <summary>
    ''' The list is filled once here, after InitializeComponent has created lvWaitingList.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Populate()
    End Sub

    Private Sub pbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAdd.Click
        ' Passing 0 opens the dialog for a new entry; the handler lets it refresh this list.
        Dim dlgWaitingList As New WaitingListEdit(0) 'Createflag
        AddHandler dlgWaitingList.Populate, AddressOf Me.Populate
        dlgWaitingList.StartPosition = FormStartPosition.CenterScreen
        dlgWaitingList.ShowDialog()
    End Sub

    Private Sub pbRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbRemove.Click

        If lvWaitingList.SelectedItems.Count <= 0 Then
            MessageBox.Show("Please select a row before pressing Remove")
        Else
            Try
                Dim strSQL As String
                ' Only the first selected row is deleted; a non-numeric id makes CInt throw, which
                ' the Catch reports.
                strSQL = "DELETE from patient_waiting_list where waiting_list_id=" & CInt(lvWaitingList.SelectedItems(0).Text)
                dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, strSQL)

            Catch ex As Exception
                MessageBox.Show("Error. Failed to information from the waititng list.")
                MessageBox.Show(ex.ToString)
            Finally
                ' Reloads after both success and failure, so the list matches the database.
                Populate()
            End Try

        End If

    End Sub

    Private Sub Populate()
        ' Clearing first keeps repeated calls from duplicating rows; rows come back oldest-created
        ' first.
        lvWaitingList.Items.Clear()
        Dim dtrReader As SqlDataReader
        Dim strSQL As String
        strSQL = "SELECT a.waiting_list_id, a.patient_id, a.entry_dt, a.comment, b.first_name, b.last_name, b.phone_1, b.mobile_phone_1 from patient_waiting_list " & _
                    "a, patient b where a.patient_id=b.patient_id " & _
                    "order by a.create_dt ASC"
        dtrReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, strSQL)

        While dtrReader.Read()

            Dim lviWaitingList As ListViewItem
            lviWaitingList = New ListViewItem(CStr(intNullToEmpty(dtrReader.Item("waiting_list_id"))))

            lviWaitingList.SubItems.Add(CStr(intNullToEmpty(dtrReader.Item("patient_id"))))
            lviWaitingList.SubItems.Add(sNullToEmpty(dtrReader.Item("first_name")) & " " & sNullToEmpty(dtrReader.Item("last_name")))
            lviWaitingList.SubItems.Add(dtNullToEmpty(dtrReader.Item("entry_dt")).ToShortDateString)
            lviWaitingList.SubItems.Add(sNullToEmpty(dtrReader.Item("comment")))

            ' Shows the mobile number unless it is empty or still the unfilled input mask;
            ' otherwise it falls back to phone_1.
            If sNullToEmpty(dtrReader.Item("mobile_phone_1")) <> "" And sNullToEmpty(dtrReader.Item("mobile_phone_1")) <> "(   ) ___-____" Then
                lviWaitingList.SubItems.Add(sNullToEmpty(dtrReader.Item("mobile_phone_1")))
            Else
                lviWaitingList.SubItems.Add(sNullToEmpty(dtrReader.Item("phone_1")))
            End If

            lvWaitingList.AddRow(lviWaitingList)

        End While

        dtrReader.Close()

    End Sub

    Private Sub pbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEdit.Click
        If (lvWaitingList.SelectedItems.Count <= 0) Then
            MessageBox.Show("Please select a row before pressing Edit")
        Else
            Dim intWaitingListID As Integer
            If lvWaitingList.SelectedItems.Count > 0 Then
                ' An empty id leaves intWaitingListID at 0, the same value pbAdd passes for a new
                ' entry.
                If lvWaitingList.SelectedItems(0).Text <> "" Then
                    intWaitingListID = CInt(lvWaitingList.SelectedItems(0).Text)
                End If
            End If
            Dim dlgWaitingList As New WaitingListEdit(intWaitingListID) 'Editflag
            AddHandler dlgWaitingList.Populate, AddressOf Me.Populate
            dlgWaitingList.StartPosition = FormStartPosition.CenterScreen
            dlgWaitingList.ShowDialog()
        End If

    End Sub
End Class
