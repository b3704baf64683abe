' An edit form for a single scheduler time block: it fills the weekday, status and time lists,
' checks the entered fields and stores the picked color. It overrides hooks of the base save form.
' LoadComplete puts the stored color name on the picker. GetNewKey gives a new row its key.
' ValidateForm queues error messages. SaveBegin copies the color name into the bound row, and
' SaveComplete writes the color again by id and raises Populate. TimeBlockId links the key step to
' that color update.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing.Color
Imports Melralin.Solutions.swdbhelper.dbHelper
Imports melralin.solutions.globals.swglobals
Imports SchedulerGlobals.globals
Public Class TimeBlocksEdit
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    Private bLoadComplete As Boolean
    ''' <summary>
    ''' Stays 0 for a non-positive constructor id until GetNewKey assigns it.
    ''' </summary>
    Private TimeBlockId As Integer
    Public Event Populate()
    Public Sub New(ByVal pnTimeBlockId As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        LoadComboxes()
        'Add any initialization after the InitializeComponent() call
        If pnTimeBlockId > 0 Then
            TimeBlockId = pnTimeBlockId
        End If
        ' Shows the raw argument, so a 0 or negative id still appears here while TimeBlockId keeps
        ' its default.
        Me.txtTimeBlockID.Text = pnTimeBlockId.ToString
    End Sub
    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        txtColorName.Visible = False
        If Me.txtColorName.Text <> "" Then
            ' Any failure to apply the stored name is ignored, leaving the picker's current color.
            Try
                Me.cmbTimeBlockColor.Color = System.Drawing.Color.FromName(Me.txtColorName.Text)
            Catch ex As Exception

            End Try


        End If

        If bnew Then Me.cmbStatus.Text = "Active"
        bLoadComplete = True
        Return True
    End Function
    Public Overrides Function GetNewKey() As Boolean
        ' The new key is also written into the current bound record.
        TimeBlockId = GetKey(Me.ZTableName, "time_block_id")
        Me.BindingContext(myDataset, Me.ZTableName).Current("time_block_id") = TimeBlockId
        Return True
    End Function
    Public Overrides Function ValidateForm() As Boolean

        If Me.txtDescription.Text = "" Then Me.AddErrorMessage("Please enter a value for the description field.")
        If Me.cmbWeekDays.Text = "" Then Me.AddErrorMessage("Please enter a value for the day of the week field.")
        If cmbStartTime.Text = "" Then Me.AddErrorMessage("Please enter a value for the start time field.")
        If Me.cmbEndTime.Text = "" Then Me.AddErrorMessage("Please enter a value for the end time field.")
        ' Identical start and end times are rejected, and so is an end before the start.
        If Me.cmbStartTime.Text = Me.cmbEndTime.Text Then Me.AddErrorMessage("Start and End times can not be the same.")
        Dim dStartTime As DateTime
        Dim dEndTime As DateTime
        ' Runs only when both texts parse in the same "hh:mm tt" format used to fill the lists;
        ' e.g. 09:00 AM to 08:30 AM is rejected.
        If DateTime.TryParseExact(Me.cmbStartTime.Text, "hh:mm tt", Nothing, System.Globalization.DateTimeStyles.None, dStartTime) AndAlso DateTime.TryParseExact(Me.cmbEndTime.Text, "hh:mm tt", Nothing, System.Globalization.DateTimeStyles.None, dEndTime) AndAlso dEndTime < dStartTime Then Me.AddErrorMessage("End time can not be earlier than Start time.")

        ' Problems are reported only through AddErrorMessage, not through this return value.
        Return True
    End Function
    Public Overrides Function SaveBegin() As Boolean
        ' Color.Name gives a known name such as "Red", or a hex ARGB string for a custom color.
        Me.txtColorName.Text = Me.cmbTimeBlockColor.Color.Name()
        Me.BindingContext(myDataset, Me.ZTableName).Current("color_code") = Me.txtColorName.Text
        Return True
    End Function
    Public Overrides Function SaveComplete() As Boolean
        SaveColorToTimeBlock()
        RaiseEvent Populate()
        Return True
    End Function
    Private Sub LoadComboxes()
        Me.cmbWeekDays.LoadComboBox()
        Me.cmbStatus.LoadComboBox()
        LoadScheduleTimeInterval()
    End Sub
    Private Sub LoadScheduleTimeInterval()
        Me.cmbStartTime.LoadComboBox()
        Me.cmbEndTime.LoadComboBox()
        Me.cmbStartTime.RemoveStaticItem("XXX")
        Me.cmbEndTime.RemoveStaticItem("XXX")

        ' Builds one day of slots stepping by TimeScale; e.g. a 30-minute scale from midnight
        ' gives 48 entries, 12:00 AM to 11:30 PM.
        Dim dStart As DateTime = gScheduler.CalendarInfo.FirstDate
        Dim dEnd As DateTime = gScheduler.CalendarInfo.FirstDate.AddDays(1)
        While dStart < dEnd
            Me.cmbStartTime.AddItemString(dStart.ToString("hh:mm tt"), dStart.ToString("hh:mm tt"))
            Me.cmbEndTime.AddItemString(dStart.ToString("hh:mm tt"), dStart.ToString("hh:mm tt"))
            dStart = dStart + gScheduler.CalendarInfo.TimeScale
        End While
        ' Leaves both lists with no time preselected.
        Me.cmbStartTime.SelectedValue = -1
        Me.cmbEndTime.SelectedValue = -1
    End Sub

    Private Sub SaveColorToTimeBlock()
        Dim sColorName As String = Me.cmbTimeBlockColor.Color.Name()
        ' Updates only color_code on the row matching TimeBlockId.
        Dim stext As String = "update scheduler_time_blocks set color_code = '" & sColorName & "' where time_block_id = " & TimeBlockId.ToString
        ExecuteNonQuery(gDBConnection1, CommandType.Text, stext)

    End Sub


End Class
