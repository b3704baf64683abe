' Stand-in for the maker's scheduler library globals (SchedulerGlobals.globals): the scheduler's shared state.
Namespace Global.SchedulerGlobals
    Partial Public Module globals
        Public Structure StructAppointmentDetails
            Public PatientId As Integer
            Public CaseId As Integer
            Public PaymentId As Integer
            Public OfficeId As Integer
            Public Phone As String
            Public ConfirmedStatus As String
            Public ExternalId As String
            Public PatientGeneralNote As String
            Public ReminderSent As String
            Public DateOfBirth As Date
            Public RoomAssignment As String
            Public CreditCardOnFile As String
            Public SMSStatus As String
            Public CheckInTime As Date
            Public CareStartTime As Date
            Public CheckOutTime As Date
        End Structure
        Public Structure StructCustomTimeBlock
            Public Description As String
            Public WeekDay As String
            Public StartTime As TimeSpan
            Public EndTime As TimeSpan
            Public Color As System.Drawing.Color
        End Structure
        Public Structure StructMembership
            Public Description As String
            Public VisitsLeft As Integer
            Public VisitsAllowed As Integer
        End Structure
        Public Structure StructProviderWorkDays
            Public ProviderId As Integer
            Public Monday As Boolean
            Public MondayNoBreak As Boolean
            Public MondayStartTime As TimeSpan
            Public MondayEndTime As TimeSpan
            Public MondayBreakStart As TimeSpan
            Public MondayBreakEnd As TimeSpan
            Public Tuesday As Boolean
            Public TuesdayNoBreak As Boolean
            Public TuesdayStartTime As TimeSpan
            Public TuesdayEndTime As TimeSpan
            Public TuesdayBreakStart As TimeSpan
            Public TuesdayBreakEnd As TimeSpan
            Public Wednesday As Boolean
            Public WednesdayNoBreak As Boolean
            Public WednesdayStartTime As TimeSpan
            Public WednesdayEndTime As TimeSpan
            Public WednesdayBreakStart As TimeSpan
            Public WednesdayBreakEnd As TimeSpan
            Public Thursday As Boolean
            Public ThursdayNoBreak As Boolean
            Public ThursdayStartTime As TimeSpan
            Public ThursdayEndTime As TimeSpan
            Public ThursdayBreakStart As TimeSpan
            Public ThursdayBreakEnd As TimeSpan
            Public Friday As Boolean
            Public FridayNoBreak As Boolean
            Public FridayStartTime As TimeSpan
            Public FridayEndTime As TimeSpan
            Public FridayBreakStart As TimeSpan
            Public FridayBreakEnd As TimeSpan
            Public Saturday As Boolean
            Public SaturdayNoBreak As Boolean
            Public SaturdayStartTime As TimeSpan
            Public SaturdayEndTime As TimeSpan
            Public SaturdayBreakStart As TimeSpan
            Public SaturdayBreakEnd As TimeSpan
            Public Sunday As Boolean
            Public SundayNoBreak As Boolean
            Public SundayStartTime As TimeSpan
            Public SundayEndTime As TimeSpan
            Public SundayBreakStart As TimeSpan
            Public SundayBreakEnd As TimeSpan
        End Structure
        Public Class SyncProvider
            Public ProviderId As Integer
            Public Email As String
            Public bCanSync As Boolean
        End Class
        Public Enum SchedulerAlertTypeEnum
            KioskScreen
        End Enum
        Public gScheduler As C1.Win.C1Schedule.C1Schedule
        Public gSchedulerForm As Object
        Public gSchedulerReports As SchedulerShared.SchedulerReports
        Public gReloadData As Boolean
        Public gRefreshingSchedule As Boolean
        Public gAppointmentFormOpen As Boolean
        Public gAllowApptDuringBreak As Boolean
        Public gCalendarHolidays As New System.Collections.Generic.List(Of Date)
        Public gCalendarHolidayColor As System.Drawing.Color
        Public gNoNWorkTimeColor As System.Drawing.Color
        Public gNonWorkDayColor As System.Drawing.Color
        Public gProviderWorkingDays As New System.Collections.Generic.Dictionary(Of Integer, StructProviderWorkDays)
        Public gSchedulerTimeBlocks As New System.Collections.Generic.Dictionary(Of String, StructCustomTimeBlock)
        Public gSyncProviders As New System.Collections.Generic.List(Of SyncProvider)
        Public gInActiveProviderList As New System.Collections.Generic.List(Of String)
        Public gVisitTypesIgnored As New System.Collections.Generic.List(Of Integer)
        Public gAccessTokenPath As String
        Public gShowNotesInToolTip As String
        Public gEnablePatientCareTime As Boolean
        Public gAppointmentTimeInterval As TimeSpan
        Public gSchedulerRefreshTimeInterval As Integer
        Public gGroupBySize As Integer
        Public gDontAllowMultipleDaySelection As Boolean
        Public gAdministrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gFeeHistoryToolStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientPaymentToolStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gAppointmentHistoryStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientImagesStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientPrintSignaturesStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientLogInHistoryStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientTransactionsStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gToDoListStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientRelationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gMembershipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientProfileStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gSendMessageNowToolStripItem As System.Windows.Forms.ToolStripMenuItem
        Public gSecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gSystemDefaultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gBackupRestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gOnlineAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gBillingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gInsuranceBillingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gBillingPatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gCreditCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gOpenInChirowriteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gEmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gBillingCodesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gSMSMessageHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gPatientSMSMessageHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gListenForKioskCheckinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gTasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gMessagingLogStringMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gDebugOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Public gToolStrip1 As System.Windows.Forms.MenuStrip
        Public gToolStrip2 As System.Windows.Forms.MenuStrip
        Public gOriginalToolStripColor As System.Drawing.Color
        Public gMdiStatusBar As System.Windows.Forms.StatusBar
        Public gInsPaymentLevel As String
        Public gRemaindersLessThanAmt As Decimal
        Public gRemaindersLessThanAction As String
        Public gRemaindersGreaterThanAmt As Decimal
        Public gRemaindersGreaterThanAction As String
        Public gDoNotBillNonPrimaryAmt As Decimal
        Public gDefaultPrintClaimsCMS1500Action As String
        Public gDefaultPrintReceiptCMS1500Action As String
        Public gCMS1500ExportPath As String
        Public gUseVisitDtForSigOnCMS1500 As Boolean
        Public gUseClaimDateForSigOnCMS1500 As Boolean
        Public gUseSigOnFileDtForSigOnCMS1500 As Boolean
        Public gUseVisitDtForPhysSignDate As Boolean
        Public gUseClaimDateForPhysSignDate As Boolean
        Public gUseSigOnFileDtForPhysSignDate As Boolean
        Public gDefaultAllowedToCurBal As Boolean
        Public gVortexNoFutureAppt As Boolean
        Public gVortexMissedAppt As Boolean
        Public gVortexNoFutureApptDays As Integer
        Public gVortexMissedApptDays As Integer
        Public gVortexAutoRemoveFutureAppt As Boolean
        Public gEmployeeKioskCheckInAlertsEnabled As Boolean
        Public gEmployeeSendsReminders As Boolean
        Public gSchedulerReminderMachine As Boolean
        Public gENotifyEnabled As Boolean
        Public gENotifyTestMode As Boolean
        Public gSendReminders As Boolean
        Public gSendRemindersRunning As Boolean
        Public gSendRemindersUsingSetTime As Boolean
        Public gRemindersTimeToSend As String
        Public gRemindersTimeBeforeLastSent As Integer
        Public gLogEmailTextReminders As Boolean
        Public gNumberOfFutureAppointmentsToShow As Integer
        Public gIncludeTodayFutureAppts As Boolean
        Public gWarnOnCalendarHolidayBooking As Boolean
        Public gSchedulerEnabled As Boolean
        Public gEnableAppointmentSearch As Boolean
        Public gExcludeCancelledApptsFromStats As Boolean
        Public gOverrideAppointmentColors As Boolean
        Public gArrivedAppointmentColor As System.Drawing.Color
        Public gCompletedAppointmentColor As System.Drawing.Color
        Public gCancelledAppointmentColor As System.Drawing.Color
        Public gRescheduleAppointmentColor As System.Drawing.Color
        Public gMissedAppointmentColor As System.Drawing.Color
        Public gConfirmedAppointmentColor As System.Drawing.Color
        Public gInsuredAppointmentColor As String
        Public gUninsuredAppointmentColor As String
        Public gCompleteAppointmentsOnlyOnTransaction As Boolean
        Public gAutoMarkMissedAppointments As Boolean
        Public gAppointmentId_copy As Integer
        Public gLaunchFromAppointmentComplete As Boolean
        Public gShowAppointmentCommentsOnArrived As Boolean
        Public gShowPatientPaymentOnComplete As Boolean
        Public gVisitsLeftCountBy As String
        Public gVisitsLeftThreshold As Integer
        Public gGoogleSyncIsActive As Boolean
        Public gSendConfirmationTextIsRunning As Boolean
        Public gGetConfirmationRepliesIsRunning As Boolean
        Public gPrevAppointmentSearchText As String
        Public gPrevAppointmentSearchLastName As String
        Public gPrevAppointmentSearchFirstName As String
        Public gPrevAppointmentSearchPatientID As String
        Public gPrevAppointmentSearchStartDate As String
        Public gPrevAppointmentSearchEndDate As String
        Public Function GetPatientSchedulerAlerts(ByVal patientId As Integer, ByVal alertType As Integer) As String
            Return Nothing
        End Function
        Public Function HasExistingAppointments(ByVal patientId As Integer, ByVal startDt As Date, ByVal endDt As Date) As Boolean
            Return Nothing
        End Function
        Public Function IsInsuranceBenefitsExpired(ByVal caseId As Integer, ByVal dt As Date) As Boolean
            Return Nothing
        End Function
        Public Sub SetPatientCareTime(ByVal appointmentId As Integer, ByVal action As String, ByVal dt As Date)
        End Sub
        Public Sub CheckVisitsLeft(ByVal providerId As Integer, ByVal caseId As Integer)
        End Sub
        Public Sub SearchAppointment(ByVal lastName As String, ByVal firstName As String, ByVal patientId As String, ByVal startDate As String, ByVal endDate As String)
        End Sub
        Public Function GetMembershipBillDue(ByVal patientId As Integer, ByVal x As Integer) As Decimal
            Return Nothing
        End Function
        Public Sub CheckActiveWhenNotPaidMemberships(ByVal patientId As Integer)
        End Sub
        Public Function FormatCalculatedTimeDiff(ByVal fromDt As Date, ByVal toDt As Date) As String
            Return Nothing
        End Function
        Public gMonday As Boolean
        Public gMondayBreakStart As TimeSpan
        Public gMondayBreakEnd As TimeSpan
        Public gMondayStartTime As TimeSpan
        Public gMondayEndTime As TimeSpan
        Public gMondayNoBreak As Boolean
        Public gTuesday As Boolean
        Public gTuesdayBreakStart As TimeSpan
        Public gTuesdayBreakEnd As TimeSpan
        Public gTuesdayStartTime As TimeSpan
        Public gTuesdayEndTime As TimeSpan
        Public gTuesdayNoBreak As Boolean
        Public gWednesday As Boolean
        Public gWednesdayBreakStart As TimeSpan
        Public gWednesdayBreakEnd As TimeSpan
        Public gWednesdayStartTime As TimeSpan
        Public gWednesdayEndTime As TimeSpan
        Public gWednesdayNoBreak As Boolean
        Public gThursday As Boolean
        Public gThursdayBreakStart As TimeSpan
        Public gThursdayBreakEnd As TimeSpan
        Public gThursdayStartTime As TimeSpan
        Public gThursdayEndTime As TimeSpan
        Public gThursdayNoBreak As Boolean
        Public gFriday As Boolean
        Public gFridayBreakStart As TimeSpan
        Public gFridayBreakEnd As TimeSpan
        Public gFridayStartTime As TimeSpan
        Public gFridayEndTime As TimeSpan
        Public gFridayNoBreak As Boolean
        Public gSaturday As Boolean
        Public gSaturdayBreakStart As TimeSpan
        Public gSaturdayBreakEnd As TimeSpan
        Public gSaturdayStartTime As TimeSpan
        Public gSaturdayEndTime As TimeSpan
        Public gSaturdayNoBreak As Boolean
        Public gSunday As Boolean
        Public gSundayBreakStart As TimeSpan
        Public gSundayBreakEnd As TimeSpan
        Public gSundayStartTime As TimeSpan
        Public gSundayEndTime As TimeSpan
        Public gSundayNoBreak As Boolean
    End Module
End Namespace
