Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents SendMessageNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuJoinAMeetingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WishListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OfficesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupRestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KioskSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KioskFormsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemDefaultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProvidersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastDueStatementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuUpdateConfiguration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubmitClaimsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageClaimsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayClaimsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsurancePaymentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountsReceivableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsuranceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearingHousesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewBatchSubmissionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillingPatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageClaimsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PayClaimsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewElectronicResponsesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuspendedBillingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerifyPatientsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerificationResponsesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendMessageTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManufacturersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
