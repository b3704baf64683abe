' Declares the form-level state of a designer-generated partial settings form built on a standard
' save form: a C1Schedule reference, a load-complete flag, focus flags and an integer patient id.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ScheduleSettings
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Class Level Variables"
    Private _scheduler As C1.Win.C1Schedule.C1Schedule
    Private bLoadComplete As Boolean
    ''' <summary>
    ''' One flag for each of four subject or message fields; each starts False until code sets it.
    ''' </summary>
    Private bReminderSubjectFocused As Boolean
    Private bReminderMessageFocused As Boolean
    Private bBirthdaySubjectFocused As Boolean
    Private bBirthdayMessageFocused As Boolean
    Private MiscPatientId As Integer
#End Region

End Class
