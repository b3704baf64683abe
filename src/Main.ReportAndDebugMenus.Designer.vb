Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents PatientSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenInChirowriteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastDueStatements2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckInOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneratePatientListsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetupCombinedReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MissingSetupCheckingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMSHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientSMSHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeeSlipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientLimitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListenForKioskCheckinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientMembershipListsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OfficeTasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VortexToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VortexPatientsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarHolidaysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomTimeBlocksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessagingLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EDI835ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebugOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchedulerUIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuspendLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TasksToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendOffBirthdayTextsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResumeLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeginUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendConfirmationTextsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetConfirmationRepliesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
