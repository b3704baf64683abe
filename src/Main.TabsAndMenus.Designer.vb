Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents MdiMainTab As C1.Win.C1Command.C1DockingTab
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdministrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScheduleSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OfficeActivitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OfficeReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientActivitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitReasonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeeHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientPaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppointmentHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientLogInHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogInHistoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSignaturesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientPrintSignaturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSchedulerOnlineHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMSProvidersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionBillingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ENotfyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PatientRelationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToDoListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CustomReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuMemberships As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MembershipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BillingCodesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MembershipPaymentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XChargeSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
