' Holds the designer-managed half of a Windows Forms window class: the fields for every control
' and component it hosts, some private state fields, and the disposal override. The controls are
' declared WithEvents, so handlers elsewhere in the partial class can attach to them with Handles
' clauses. The Imports at the top apply only to this source file, not to the other parts of the
' partial class. Dispose releases the designer's component container before handing off to the
' base Form.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports C1.Win.C1Schedule
Imports System.Xml.Serialization
Imports Administration.busobjTwilio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Schedule
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The calendar and the schedule are separate C1Schedule controls, so any link between them,
    ''' such as the selected date driving the schedule view, comes from code outside these
    ''' declarations.
    ''' </summary>
    Friend WithEvents C1Calendar1 As C1.Win.C1Schedule.C1Calendar
    Friend WithEvents C1Schedule1 As C1.Win.C1Schedule.C1Schedule
    ''' <summary>
    ''' A docked Splitter resizes the controls on either side of it, so the designer's docking order
    ''' for it and its neighbours decides which control it resizes.
    ''' </summary>
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    ''' <summary>
    ''' The typed data set and its two table adapters form the data layer, and the adapters fill the
    ''' data set's tables.
    ''' </summary>
    Friend WithEvents NwindDataSet1 As RenlaRex.NwindDataSet
    Friend WithEvents AppointmentsTableAdapter1 As RenlaRex.NwindDataSetTableAdapters.AppointmentsTableAdapter
    Friend WithEvents EmployeesTableAdapter1 As RenlaRex.NwindDataSetTableAdapters.EmployeesTableAdapter
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can update controls
    ''' directly, but a slow handler blocks the window while it runs.
    ''' </summary>
    Friend WithEvents tRefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents DayViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkWeekViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripComboBox items sit inside the menus and tool strips, so their lists are filled
    ''' either in the designer or at run time by other code in the class.
    ''' </summary>
    Friend WithEvents cmbVisualStyle As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents GroupingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoneToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupPageSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbGroupPageSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ShowEmptyGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Both menu strips are hosted on the form, and which one acts as the form's main menu depends
    ''' on the designer's MainMenuStrip setting.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsCmbProviders As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsCmbGroupSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tscmbGroupBy As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents AdministrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScheduleSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OfficeActivitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddPatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtPatientName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Patient details are spread over many labels, each sitting in its own panel field, so showing
    ''' or hiding one item means handling both the label and its panel.
    ''' </summary>
    Friend WithEvents pbPatientImage As C1.Win.C1Input.C1PictureBox
    Friend WithEvents lblLastAppt As System.Windows.Forms.Label
    Friend WithEvents pnlPatientInfo As System.Windows.Forms.Panel
    Friend WithEvents lblNextAppt As System.Windows.Forms.Label
    Friend WithEvents tbMessageBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents lblPatientCashBalance As System.Windows.Forms.Label
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblInsurance As System.Windows.Forms.Label
    Friend WithEvents lblRenewalDate As System.Windows.Forms.Label
    Friend WithEvents lblCopay As System.Windows.Forms.Label
    Friend WithEvents lblCasesDescription As System.Windows.Forms.Label
    Friend WithEvents mmuPendingTasks As System.Windows.Forms.Label
    Friend WithEvents xTasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A single super tooltip component can serve many controls, with the tooltip text set for each
    ''' control.
    ''' </summary>
    Friend WithEvents tpAppointments As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents lblVisitsAllowed As System.Windows.Forms.Label
    Friend WithEvents lbVisitsLeft As System.Windows.Forms.Label
    Friend WithEvents lblPolicyNumber As System.Windows.Forms.Label
    Friend WithEvents lblInsuranceDate As System.Windows.Forms.Label
    ''' <summary>
    ''' A second and a third timer follow, each with its own Tick handler, so they run on their own
    ''' intervals.
    ''' </summary>
    Friend WithEvents tGoogleSyncTimer As System.Windows.Forms.Timer
    Friend WithEvents tsCmbOffices As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' These panels are a custom panel type, and each one wraps one patient field for layout.
    ''' </summary>
    Friend WithEvents pnlPatientBalance As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlPhoto As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlPatientAddress As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlNextAppt As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlLastAppt As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlPatientPhone As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlInsurance As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlRenewalDate As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlCopay As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlCaseDescription As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlVisitsAllowed As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlPolicyNumber As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlInsuranceDate As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents pnlVisitsLeft As Melralin.Solutions.swWindowControls.swPanel
    ''' <summary>
    ''' The stats panel pairs each count label with a caption label, using names such as Label1
    ''' through Label5.
    ''' </summary>
    Friend WithEvents pnlSchedulerStats As System.Windows.Forms.Panel
    Friend WithEvents lblCompleteCount As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblScheduledCount As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMissedCount As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCheckedInCount As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents pnlGeneralNote As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents txtGeneralNote As System.Windows.Forms.TextBox
    ''' <summary>
    ''' MonthCalendar is a standard WinForms date picker, separate from the C1Calendar above, so two
    ''' date controls exist on the form.
    ''' </summary>
    Friend WithEvents dpCal As System.Windows.Forms.MonthCalendar
    Friend WithEvents pnlPriorAuth As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents lblPriorAuth As System.Windows.Forms.Label
    ''' <summary>
    ''' The message grid uses the legacy ContextMenu declared next, not a ContextMenuStrip, so its
    ''' items are MenuItem objects, and their Click handlers bind to these fields.
    ''' </summary>
    Friend WithEvents fgSMSMessages As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmMessagesContext As System.Windows.Forms.ContextMenu
    Friend WithEvents miMarkRead As System.Windows.Forms.MenuItem
    Friend WithEvents miGoToAppointment As System.Windows.Forms.MenuItem
    Friend WithEvents miPatientProfile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents txtSearch As Melralin.Solutions.swWindowControls.swTextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents pnlPatientAge As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents lblPatientAge As System.Windows.Forms.Label
    Friend WithEvents miViewMessageLog As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Like the other two timers, this one raises Tick on the UI thread, so its handler must return
    ''' quickly to keep the window responsive.
    ''' </summary>
    Friend WithEvents tTwilioRefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents pnlPlan As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents lblPlan As System.Windows.Forms.Label
    Friend WithEvents pnlEmail As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents pnlPatientId As Melralin.Solutions.swWindowControls.swPanel
    Friend WithEvents lblPatientId As System.Windows.Forms.Label

    ''' <summary>
    ''' As a Long field it starts at 0 until assigned, so any comparison made before the first
    ''' assignment sees zero.
    ''' </summary>
    Private LastTimeRemindersSent As Long
    ''' <summary>
    ''' An unassigned Color field holds Color.Empty, which is not the same as a visible colour such
    ''' as black.
    ''' </summary>
    Private pendingLabelColor As Color
    ''' <summary>
    ''' DateTime fields start at DateTime.MinValue, so code that reads them before assignment gets
    ''' that sentinel rather than a real date.
    ''' </summary>
    Private last_payment As DateTime
    Private next_payment As DateTime
    Private start_date As DateTime
    ''' <summary>
    ''' Integer and Decimal fields start at 0 until assigned.
    ''' </summary>
    Private visits_allowed As Integer
    Private countAppointments As Integer
    Private fee_profile_id As Integer
    Private plan_fee As Decimal
    ''' <summary>
    ''' The selection start and end fields are both DateTime and start at MinValue until set.
    ''' </summary>
    Private SelectionStartDt As DateTime
    Private SelectionEndDt As DateTime
    ''' <summary>
    ''' This second Long field also starts at 0, just like LastTimeRemindersSent.
    ''' </summary>
    Private LastTimeShowOfficeAlerts As Long

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not on the finalizer path.
        ' components can be Nothing when no designer component needed a container, so both checks
        ' come before disposing the managed components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If, so the Form releases its window resources on both the
        ' explicit and the finalizer paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
