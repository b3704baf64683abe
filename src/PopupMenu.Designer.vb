Partial Class PopupMenu
    Inherits System.ComponentModel.Component

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.miOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.miArrived = New System.Windows.Forms.ToolStripMenuItem
        Me.miUndoArrived = New System.Windows.Forms.ToolStripMenuItem
        Me.miCompleted = New System.Windows.Forms.ToolStripMenuItem
        Me.miCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.miUndoCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.miRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.miViewPatientFile = New System.Windows.Forms.ToolStripMenuItem
        Me.cmPopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miAssignRoom = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.miReschedule = New System.Windows.Forms.ToolStripMenuItem
        Me.miConfirmed = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.miCopayPayment = New System.Windows.Forms.ToolStripMenuItem
        Me.miViewPatientPayment = New System.Windows.Forms.ToolStripMenuItem
        Me.miViewPatientFeeHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.miViewAppointmentHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.miViewPatientSummary = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.miCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.miPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.miSendMessage = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.miModifyAppointment = New System.Windows.Forms.ToolStripMenuItem
        Me.miOpenPatientInChirowrite = New System.Windows.Forms.ToolStripMenuItem
        Me.miPrintFeeSlip = New System.Windows.Forms.ToolStripMenuItem
        Me.miTasks = New System.Windows.Forms.ToolStripMenuItem
        Me.miStartPatientCare = New System.Windows.Forms.ToolStripMenuItem
        Me.cmPopupMenu.SuspendLayout()
        '
        'miOpen
        '
        Me.miOpen.Name = "miOpen"
        Me.miOpen.Size = New System.Drawing.Size(214, 22)
        Me.miOpen.Text = "Add Appointment"
        '
        'miArrived
        '
        Me.miArrived.Enabled = False
        Me.miArrived.Name = "miArrived"
        Me.miArrived.Size = New System.Drawing.Size(214, 22)
        Me.miArrived.Text = "Arrived"
        '
        'miUndoArrived
        '
        Me.miUndoArrived.Enabled = False
        Me.miUndoArrived.Name = "miUndoArrived"
        Me.miUndoArrived.Size = New System.Drawing.Size(214, 22)
        Me.miUndoArrived.Text = "Undo Arrived"
        '
        'miCompleted
        '
        Me.miCompleted.Enabled = False
        Me.miCompleted.Name = "miCompleted"
        Me.miCompleted.Size = New System.Drawing.Size(214, 22)
        Me.miCompleted.Text = "Completed"
        '
        'miCancel
        '
        Me.miCancel.Enabled = False
        Me.miCancel.Name = "miCancel"
        Me.miCancel.Size = New System.Drawing.Size(214, 22)
        Me.miCancel.Text = "Cancel"
        '
        'miUndoCancel
        '
        Me.miUndoCancel.Enabled = False
        Me.miUndoCancel.Name = "miUndoCancel"
        Me.miUndoCancel.Size = New System.Drawing.Size(214, 22)
        Me.miUndoCancel.Text = "Undo Cancel"
        '
        'miRemove
        '
        Me.miRemove.Enabled = False
        Me.miRemove.Name = "miRemove"
        Me.miRemove.Size = New System.Drawing.Size(214, 22)
        Me.miRemove.Text = "Remove"
        '
        'miViewPatientFile
        '
        Me.miViewPatientFile.Name = "miViewPatientFile"
        Me.miViewPatientFile.Size = New System.Drawing.Size(214, 22)
        Me.miViewPatientFile.Text = "View Patient Profile"
        '
        'cmPopupMenu
        '
        Me.cmPopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miOpen, Me.miAssignRoom, Me.miStartPatientCare, Me.ToolStripSeparator4, Me.miArrived, Me.miUndoArrived, Me.miCompleted, Me.miReschedule, Me.miCancel, Me.miUndoCancel, Me.miConfirmed, Me.ToolStripSeparator2, Me.miCopayPayment, Me.miViewPatientFile, Me.miViewPatientPayment, Me.miViewPatientFeeHistory, Me.miViewAppointmentHistory, Me.miViewPatientSummary, Me.ToolStripSeparator1, Me.miCopy, Me.miPaste, Me.miRemove, Me.ToolStripSeparator5, Me.miSendMessage, Me.ToolStripSeparator3, Me.miModifyAppointment, Me.miOpenPatientInChirowrite, Me.miPrintFeeSlip, Me.miTasks})
        Me.cmPopupMenu.Name = "cmPopupMenu"
        Me.cmPopupMenu.Size = New System.Drawing.Size(215, 540)
        '
        'miAssignRoom
        '
        Me.miAssignRoom.Enabled = False
        Me.miAssignRoom.Name = "miAssignRoom"
        Me.miAssignRoom.Size = New System.Drawing.Size(214, 22)
        Me.miAssignRoom.Text = "Assign Room"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(211, 6)
        '
        'miReschedule
        '
        Me.miReschedule.Enabled = False
        Me.miReschedule.Name = "miReschedule"
        Me.miReschedule.Size = New System.Drawing.Size(214, 22)
        Me.miReschedule.Text = "Reschedule"
        '
        'miConfirmed
        '
        Me.miConfirmed.Enabled = False
        Me.miConfirmed.Name = "miConfirmed"
        Me.miConfirmed.Size = New System.Drawing.Size(214, 22)
        Me.miConfirmed.Text = "Mark Confirmed"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(211, 6)
        '
        'miCopayPayment
        '
        Me.miCopayPayment.Name = "miCopayPayment"
        Me.miCopayPayment.Size = New System.Drawing.Size(214, 22)
        Me.miCopayPayment.Text = "Copay Payment"
        Me.miCopayPayment.Visible = False
        '
        'miViewPatientPayment
        '
        Me.miViewPatientPayment.Name = "miViewPatientPayment"
        Me.miViewPatientPayment.Size = New System.Drawing.Size(214, 22)
        Me.miViewPatientPayment.Text = "View Patient Payment"
        '
        'miViewPatientFeeHistory
        '
        Me.miViewPatientFeeHistory.Name = "miViewPatientFeeHistory"
        Me.miViewPatientFeeHistory.Size = New System.Drawing.Size(214, 22)
        Me.miViewPatientFeeHistory.Text = "View Patient Fee History"
        '
        'miViewAppointmentHistory
        '
        Me.miViewAppointmentHistory.Name = "miViewAppointmentHistory"
        Me.miViewAppointmentHistory.Size = New System.Drawing.Size(214, 22)
        Me.miViewAppointmentHistory.Text = "View Appointment History"
        '
        'miViewPatientSummary
        '
        Me.miViewPatientSummary.Name = "miViewPatientSummary"
        Me.miViewPatientSummary.Size = New System.Drawing.Size(214, 22)
        Me.miViewPatientSummary.Text = "View Patient Summary"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(211, 6)
        '
        'miCopy
        '
        Me.miCopy.Enabled = False
        Me.miCopy.Name = "miCopy"
        Me.miCopy.Size = New System.Drawing.Size(214, 22)
        Me.miCopy.Text = "Copy"
        '
        'miPaste
        '
        Me.miPaste.Enabled = False
        Me.miPaste.Name = "miPaste"
        Me.miPaste.Size = New System.Drawing.Size(214, 22)
        Me.miPaste.Text = "Paste"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(211, 6)
        '
        'miSendMessage
        '
        Me.miSendMessage.Name = "miSendMessage"
        Me.miSendMessage.Size = New System.Drawing.Size(214, 22)
        Me.miSendMessage.Text = "Send Message Now"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(211, 6)
        '
        'miModifyAppointment
        '
        Me.miModifyAppointment.Name = "miModifyAppointment"
        Me.miModifyAppointment.Size = New System.Drawing.Size(214, 22)
        Me.miModifyAppointment.Text = "Modify Appointment"
        '
        'miOpenPatientInChirowrite
        '
        Me.miOpenPatientInChirowrite.Enabled = False
        Me.miOpenPatientInChirowrite.Name = "miOpenPatientInChirowrite"
        Me.miOpenPatientInChirowrite.Size = New System.Drawing.Size(214, 22)
        Me.miOpenPatientInChirowrite.Text = "Open Patient in Chirowrite"
        '
        'miPrintFeeSlip
        '
        Me.miPrintFeeSlip.Enabled = False
        Me.miPrintFeeSlip.Name = "miPrintFeeSlip"
        Me.miPrintFeeSlip.Size = New System.Drawing.Size(214, 22)
        Me.miPrintFeeSlip.Text = "Print Fee Slip"
        '
        'miTasks
        '
        Me.miTasks.Name = "miTasks"
        Me.miTasks.Size = New System.Drawing.Size(214, 22)
        Me.miTasks.Text = "Tasks"
        '
        'miStartPatientCare
        '
        Me.miStartPatientCare.Name = "miStartPatientCare"
        Me.miStartPatientCare.Size = New System.Drawing.Size(214, 22)
        Me.miStartPatientCare.Text = "Start Patient Care"
        Me.cmPopupMenu.ResumeLayout(False)

    End Sub
    Friend WithEvents miOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miArrived As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miUndoArrived As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miCompleted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miUndoCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miViewPatientFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmPopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miViewPatientPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miViewPatientFeeHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miViewAppointmentHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miAssignRoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miConfirmed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSendMessage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miModifyAppointment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miCopayPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miViewPatientSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miOpenPatientInChirowrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miReschedule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPrintFeeSlip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miTasks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miStartPatientCare As System.Windows.Forms.ToolStripMenuItem

End Class
