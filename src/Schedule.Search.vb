' The Schedule's appointment search box joined to FindAppointment: the button opens the dialog (or, with the
' text last searched, finds the next match) and the dialog's events show the found appointment and its text.
Imports SchedulerGlobals.globals

Partial Public Class Schedule

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        If txtSearch.Text <> "" AndAlso txtSearch.Text = gPrevAppointmentSearchText Then
            SearchAppointment(gPrevAppointmentSearchLastName, gPrevAppointmentSearchFirstName, gPrevAppointmentSearchPatientID, gPrevAppointmentSearchStartDate, gPrevAppointmentSearchEndDate)
            FindAppointment_GoToNextAppointment()
        Else
            Dim find As New FindAppointment()
            find.txtSearch.Text = txtSearch.Text
            find.StartPosition = FormStartPosition.CenterScreen
            AddHandler find.GoToNextAppointment, AddressOf FindAppointment_GoToNextAppointment
            AddHandler find.PopulateFindAppiontmentSearchBox, AddressOf FindAppointment_PopulateFindAppiontmentSearchBox
            find.ShowDialog()
        End If
    End Sub

    ' The found appointment is selected in the schedule: fill the patient panel for it.
    Private Sub FindAppointment_GoToNextAppointment()
        C1Schedule1_SelectedAppointmentsChanged(C1Schedule1, New C1.Win.C1Schedule.SelectedAppointmentsChangedEventArgs(C1Schedule1.SelectedAppointments.ToArray()))
    End Sub

    ' The searched text goes into the search box, so pressing the button again finds the next match.
    Private Sub FindAppointment_PopulateFindAppiontmentSearchBox(ByVal text As String)
        txtSearch.Text = text
    End Sub
End Class
