Imports SchedulerGlobals

Public Class FindAppointment

#Region " Class Constructors/Destructors "

	Public Sub New()
		MyBase.New()

		InitializeComponent()

		' Last Name starts checked, so one search option is always selected.
		rbLastName.Checked = True
	End Sub

#End Region

#Region " Window Events "

	Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click

		Dim vSearchText As String = txtSearch.Text
		Dim vLastName As String
		Dim vFirstName As String
		Dim vPatientID As Integer
		Dim vStartDate As String
		Dim vEndDate As String
		Dim vDates() As Date
		Dim vEndNewDate As Date

		' Empty text returns without searching and leaves the dialog open.
		If vSearchText = "" Then
			Return
		End If

		'Call the search appointments in globals function for the next appointment
		vLastName = ""
		vFirstName = ""
		' Nothing sets the Integer to 0, so name searches pass a patient ID of 0.
		vPatientID = Nothing

		'get the selected dates data for this search
		vDates = SchedulerGlobals.globals.gScheduler.SelectedDates
		vStartDate = vDates(0).ToShortDateString
		' The end date is one day past the last selected date, so searching 3/4 through 3/6 passes
		' 3/7 and the whole last day is covered.
		vEndNewDate = vDates(vDates.Length - 1).AddDays(1)
		vEndDate = vEndNewDate.ToShortDateString

		If rbLastName.Checked Then
			vLastName = vSearchText

		ElseIf rbFirstName.Checked Then
			vFirstName = vSearchText

		ElseIf rbPatientId.Checked Then
			If Integer.TryParse(vSearchText, vPatientID) = False Then
				'Alert user entry is invalid
				Me.AddErrorMessage("Enter a valid patient Id before searching for an appointment. ")
				Return
			End If
		End If

		'Save the settings it will be used for searching when next is clicked.
		globals.SearchAppointment(vLastName, vFirstName, vPatientID, vStartDate, vEndDate)
		'save the prev search string for future use if user searches for next appointment
		'successively several times
		globals.gPrevAppointmentSearchText = vSearchText
		' These are saved before the events are raised, so handlers see this search.
		globals.gPrevAppointmentSearchLastName = vLastName
		globals.gPrevAppointmentSearchFirstName = vFirstName
		globals.gPrevAppointmentSearchPatientID = vPatientID
		globals.gPrevAppointmentSearchStartDate = vStartDate
		globals.gPrevAppointmentSearchEndDate = vEndDate

		'Simulate the Next appointment Message
		RaiseEvent GoToNextAppointment()
		RaiseEvent PopulateFindAppiontmentSearchBox(vSearchText)

		'Close the form
		Close()
	End Sub

#End Region

#Region " Events "

	Public Event GoToNextAppointment()
	Public Event PopulateFindAppiontmentSearchBox(ByVal val As String)

#End Region

End Class
