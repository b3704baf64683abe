Imports C1.C1Schedule
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

' Drives the program's forms as a user does: find a control by name, click it, answer a dialog once it is shown, read the database.
Public Module FormsUi
    Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
    Private main As RenlaRex.Main
    Private ReadOnly Rnd As New Random()

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True).Single, T)
    End Function

    Public Sub Click(ByVal parent As Control, ByVal name As String)
        Find(Of Button)(parent, name).PerformClick()
        Application.DoEvents()
    End Sub

    Public Function Member(ByVal owner As Object, ByVal name As String) As Object
        Dim t As Type = owner.GetType
        Do
            Dim p = t.GetProperty(name, Hidden)
            If p IsNot Nothing Then Return p.GetValue(owner)
            Dim f = t.GetField(name, Hidden)
            If f IsNot Nothing Then Return f.GetValue(owner)
            t = t.BaseType
        Loop
    End Function

    ''' <summary>Calls a control's protected On... method, as a user's mouse or key would.</summary>
    Public Sub Raise(ByVal ctl As Object, ByVal method As String, ByVal e As EventArgs)
        ctl.GetType.GetMethod(method, Hidden, Nothing, {e.GetType}, Nothing).Invoke(ctl, {e})
    End Sub

    ''' <summary>Runs the action on the first shown form of type T (that passes the test, if given), e.g. a dialog the next click opens with
    ''' ShowDialog. After 10 s without one, every modal form is closed so that no test hangs.</summary>
    Public Function WhenShown(Of T As Form)(ByVal action As Action(Of T), Optional ByVal test As Func(Of T, Boolean) = Nothing) As Timer
        Dim tm As New Timer With {.Interval = 50}
        Dim started = Now
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (test Is Nothing OrElse test(x)))
                                If f Is Nothing AndAlso (Now - started).TotalSeconds < 10 Then Return
                                tm.Stop()
                                tm.Dispose()
                                If f IsNot Nothing Then
                                    action(f)
                                Else
                                    For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                        m.Close()
                                    Next
                                End If
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>Reads and closes the next message boxes or error lists the program shows (one a line); returns a box that receives their text.</summary>
    Public Function WhenMessage(Optional ByVal count As Integer = 1, Optional ByVal text As Text.StringBuilder = Nothing) As Text.StringBuilder
        text = If(text, New Text.StringBuilder)
        WhenShown(Of Form)(Sub(f)
                               ReadMessage(f, text)
                               If count > 1 Then WhenMessage(count - 1, text)
                           End Sub, AddressOf IsMessage)
        Return text
    End Function

    Private Function IsMessage(ByVal f As Form) As Boolean
        Return f.Name = "swErrorMessages" OrElse f.GetType.Name = "MessageBoxForm"
    End Function

    Private Function MessageText(ByVal f As Form) As String
        If f.Name = "swErrorMessages" Then Return Find(Of Windows.Forms.Label)(f, "lblMessages").Text
        Return CStr(f.GetType.GetField("msgbox_text", Hidden).GetValue(f))
    End Function

    Private Sub ReadMessage(ByVal f As Form, ByVal text As Text.StringBuilder)
        If text.Length > 0 Then text.AppendLine()
        text.Append(MessageText(f))
        f.Close()
    End Sub

    ''' <summary>Runs act while a timer answers each dialog it opens: message boxes with reply (their texts are
    ''' returned), any other modal form with other (closed when there is none), each after the timer's tick.</summary>
    Public Function Answering(ByVal act As Action, Optional ByVal reply As DialogResult = DialogResult.OK, Optional ByVal other As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form).ToList.Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not seen.Contains(x))
                                   seen.Add(d)
                                   If IsMessage(d) Then
                                       texts.Add(MessageText(d))
                                       d.DialogResult = reply
                                   Else
                                       d.BeginInvoke(New Action(Sub()
                                                                    Try
                                                                        If other Is Nothing Then d.Close() Else other(d)
                                                                    Catch ex As Exception
                                                                        If failure Is Nothing Then failure = ex
                                                                        d.Close()
                                                                    End Try
                                                                End Sub))
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("while answering a dialog: " & failure.Message, failure)
        Return texts
    End Function

    ''' <summary>For Answering: types into the Logon and presses its Logon button, then Cancel if it was refused
    ''' (its message is answered meanwhile); any other dialog is closed.</summary>
    Public Function LogOn(ByVal userName As String, ByVal password As String) As Action(Of Form)
        Return Sub(f)
                   If TypeOf f IsNot RenlaRex.Logon Then
                       f.Close()
                       Return
                   End If
                   Find(Of Control)(f, "txtUserName").Text = userName
                   Find(Of Control)(f, "txtPassword").Text = password
                   Click(f, "btnOk")
                   If Not f.IsDisposed AndAlso f.Visible Then Click(f, "btnCancel")
               End Sub
    End Function

    ''' <summary>The program's Main window, started standalone on the test database and logged on as the seeded admin
    ''' (opened again once a start test has closed it).</summary>
    Public Function OpenMain() As RenlaRex.Main
        If main IsNot Nothing AndAlso Not main.IsDisposed Then Return main
        TestDatabase.Start()
        TestDatabase.WriteProgramConfig(True)
        gRunStandAlone = True
        gbLogonOk = False
        Answering(Sub()
                      main = New RenlaRex.Main()
                      main.Show()
                      Application.DoEvents()
                  End Sub, other:=LogOn("admin", "admin"))
        Return main
    End Function

    ''' <summary>Main's menu item of that name, at any depth.</summary>
    Public Function MenuItem(ByVal name As String) As ToolStripMenuItem
        Dim found = OpenMain().Controls.OfType(Of MenuStrip)().SelectMany(Function(m) m.Items.OfType(Of ToolStripMenuItem)()).Select(Function(i) MenuItem(i, name)).FirstOrDefault(Function(i) i IsNot Nothing)
        Xunit.Assert.True(found IsNot Nothing, "no menu item " & name)
        Return found
    End Function

    Private Function MenuItem(ByVal parent As ToolStripMenuItem, ByVal name As String) As ToolStripMenuItem
        If parent.Name = name Then Return parent
        Return parent.DropDownItems.OfType(Of ToolStripMenuItem)().Select(Function(i) MenuItem(i, name)).FirstOrDefault(Function(i) i IsNot Nothing)
    End Function

    ''' <summary>Clicks Main's menu item; returns the types of the dialogs it opened (each closed again, a message box as MessageBox).</summary>
    Public Function ClickMenu(ByVal name As String) As List(Of Type)
        Dim opened As New List(Of Type)
        Dim texts = Answering(Sub()
                                  MenuItem(name).PerformClick()
                                  Application.DoEvents()
                              End Sub, other:=Sub(f)
                                                  opened.Add(f.GetType)
                                                  f.Close()
                                              End Sub)
        opened.AddRange(texts.Select(Function(x) GetType(MessageBox)))
        Return opened
    End Function

    ''' <summary>Shows a form as Main's menu handler opens it (centred), without waiting for it to close.</summary>
    Public Function Opened(Of T As Form)(ByVal frm As T) As T
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.Show()
        Return frm
    End Function

    ''' <summary>Clicks an edit form's Save and closes it; returns the text of the message it showed, if any.</summary>
    Public Function SaveAndClose(ByVal dlg As Form) As String
        Dim text As New Text.StringBuilder
        Dim tm = WhenShown(Of Form)(Sub(f) ReadMessage(f, text), AddressOf IsMessage)
        Click(dlg, "swButtonSave")
        tm.Stop()
        dlg.Close()
        Return text.ToString
    End Function

    ''' <summary>Mouse on the schedule where the appointment is drawn, or the slot of a provider's column at a time.</summary>
    Public Sub Press(ByVal sched As C1.Win.C1Schedule.C1Schedule, ByVal target As Func(Of Object, Boolean), Optional ByVal button As MouseButtons = MouseButtons.Left, Optional ByVal twice As Boolean = False)
        sched.Refresh()
        Dim hit = sched.GetType.GetMethod("HitTest", Hidden)
        For y As Integer = 0 To sched.Height - 1 Step 3
            For x As Integer = 0 To sched.Width - 1 Step 25
                Dim h As Object = hit.Invoke(sched, {New Point(x + 5, y)})
                If h IsNot Nothing AndAlso target(h) Then
                    Dim e As New MouseEventArgs(button, 1, x + 5, y, 0)
                    Raise(sched, "OnMouseDown", e)
                    Raise(sched, "OnMouseUp", e)
                    If twice Then Raise(sched, "OnMouseDoubleClick", New MouseEventArgs(button, 2, x + 5, y, 0))
                    Return
                End If
            Next
        Next
        Throw New InvalidOperationException("not on the schedule")
    End Sub

    Public Sub ClickAppointment(ByVal sched As C1.Win.C1Schedule.C1Schedule, ByVal appt As Appointment, Optional ByVal button As MouseButtons = MouseButtons.Left, Optional ByVal twice As Boolean = False)
        Press(sched, Function(h) h.Appointment Is appt, button, twice)
    End Sub

    Public Sub ClickSlot(ByVal sched As C1.Win.C1Schedule.C1Schedule, ByVal provider As String, ByVal start As Date, Optional ByVal button As MouseButtons = MouseButtons.Left, Optional ByVal twice As Boolean = False)
        Press(sched, Function(h) h.Appointment Is Nothing AndAlso h.Start = start AndAlso h.Group IsNot Nothing AndAlso h.Group.DisplayName = provider, button, twice)
    End Sub

    ''' <summary>The grid row (1 up) whose column holds the text, or -1.</summary>
    Public Function GridRow(ByVal parent As Form, ByVal grid As String, ByVal col As String, ByVal text As String) As Integer
        Dim g = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(parent, grid)
        Return Enumerable.Range(1, Math.Max(0, g.Rows.Count - 1)).Where(Function(r) CStr(g(r, col)) = text).DefaultIfEmpty(-1).First
    End Function

    Public Function ListItem(ByVal parent As Form, ByVal list As String, ByVal subItem As Integer, ByVal text As String) As ListViewItem
        Return Find(Of ListView)(parent, list).Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems(subItem).Text = text)
    End Function

    Public Function Scalar(ByVal sql As String, ParamArray params() As Object) As Object
        Using dr = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql, params.Select(Function(p, i) New SqlClient.SqlParameter("@p" & i, p)).ToArray)
            Return If(dr.Read, dr(0), Nothing)
        End Using
    End Function

    Public Sub Exec(ByVal sql As String, ParamArray params() As Object)
        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sql, params.Select(Function(p, i) New SqlClient.SqlParameter("@p" & i, If(p, DBNull.Value))).ToArray)
    End Sub

    ''' <summary>A new appointments row (no status unless given) in office 1 for the patient (and the case of the same id) and provider at the time, 30 minutes long (subject Patient id unless given); its id.</summary>
    Public Function Booked(ByVal patientId As Integer, ByVal providerId As Integer, ByVal start As Date, Optional ByVal statusId As Object = Nothing, Optional ByVal serviceTypeId As Integer = 1, Optional ByVal subject As String = Nothing) As Integer
        Dim id As Integer = GetKey("appointments", "appointment_id")
        Exec("insert into appointments (appointment_id, patient_id, case_id, provider_id, visit_type_id, service_type_id, office_id, start_dt, end_dt, subject, body, status_id, properties) " &
            "values (@p0, @p1, @p1, @p2, 1, @p7, 1, @p3, @p4, @p5, 'notes', @p6, '<AppointmentProps><Label Index=""1"" /><BusyStatus Index=""-1"" /></AppointmentProps>')",
            id, patientId, providerId, start, start.AddMinutes(30), If(subject, "Patient " & patientId), statusId, serviceTypeId)
        Return id
    End Function

    ''' <summary>A new patient (last name Tester) with a mobile number no other test uses; returns its id and the number.</summary>
    Public Function NewPatient(ByVal firstName As String, ByVal dob As Date, ByRef mobile As String) As Integer
        Dim id As Integer = GetKey("patient", "patient_id")
        SyncLock Rnd
            mobile = "(555) " & Rnd.Next(200, 999) & "-" & Rnd.Next(1000, 9999)
        End SyncLock
        Exec("insert into patient (patient_id, first_name, last_name, sex, date_of_birth, mobile_phone_1) values (@p0, @p1, 'Tester', 'F', @p2, @p3)", id, firstName, dob, mobile)
        Return id
    End Function

    ''' <summary>A text no other test uses, for rows this test adds.</summary>
    Public Function Unique(ByVal prefix As String) As String
        Return prefix & " " & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function
End Module

''' <summary>The running program for the schedule tests: Main as OpenMain opens it, large enough to show the working day,
''' logged on as the administrator, with a second provider and two patients.</summary>
Public Class RunningProgram
    Public ReadOnly Main As RenlaRex.Main
    Public ReadOnly Schedule As RenlaRex.Schedule
    ' A weekday well after today, so other rows of the shared database are not on it.
    Public Shared ReadOnly Day As Date = NextMonday(Today.AddDays(400))

    Public Sub New()
        TestDatabase.Start()
        Exec("if not exists (select 1 from providers where provider_id = 2) insert into providers (provider_id, first_name, last_name, status, seq_no) values (2, 'Jamie', 'Lee', 'Active', 2)")
        Exec("if not exists (select 1 from patient where patient_id = 901) insert into patient (patient_id, first_name, last_name, address_1, city, state, zip, phone_1) values (901, 'Ann', 'Testsmith', '12 Oak Road', 'Springfield', 'IL', '62702', '(217) 555-0111')")
        Exec("if not exists (select 1 from patient where patient_id = 902) insert into patient (patient_id, first_name, last_name, mobile_phone_1) values (902, 'Bob', 'Testjones', '(217) 555-0199')")
        Exec("if not exists (select 1 from cases where case_id = 901) insert into cases (case_id, patient_id, case_description, visits_allowed) values (901, 901, 'Back pain', 12)")
        Exec("if not exists (select 1 from cases where case_id = 902) insert into cases (case_id, patient_id, case_description) values (902, 902, 'Knee')")
        Main = OpenMain()
        swglobals.gnEmployeeId = 1
        swglobals.gSecurityAllowAdmin = True
        swglobals.gSecurityAllowEditPatient = True
        Schedule = CType(SchedulerGlobals.globals.gSchedulerForm, RenlaRex.Schedule)
        Main.Size = New Size(1400, 900)
        swglobals.gMdiMainTab.SelectedIndex = 0
        If SchedulerGlobals.globals.gScheduler.DataStorage.ContactStorage.Contacts.Count < 2 Then ' provider 2 came after Main loaded its columns and provider list
            For Each m In {"LoadSchedulerProviders", "LoadMMUProvidersCmb"}
                GetType(RenlaRex.Schedule).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Schedule, Nothing)
            Next
        End If
        CType(Member(Schedule, "tRefreshTimer"), Timer).Stop()
    End Sub

    Private Shared Function NextMonday(ByVal d As Date) As Date
        Return d.AddDays((8 - d.DayOfWeek) Mod 7)
    End Function

    ''' <summary>The calendar's appointment of a row as now loaded, or Nothing.</summary>
    Public Function Loaded(ByVal id As Integer) As Appointment
        Return SchedulerGlobals.globals.gScheduler.DataStorage.AppointmentStorage.Appointments.FirstOrDefault(Function(a) Object.Equals(a.Key(0), id))
    End Function

    ''' <summary>The calendar's appointment of a row, after the schedule has (re)loaded its selected day.</summary>
    Public Function Shown(ByVal id As Integer) As Appointment
        Dim d As Date = SchedulerGlobals.globals.gScheduler.SelectedDates(0)
        Schedule.LoadAppointments(d.ToString, d.AddDays(1).ToString, 1)
        Return Loaded(id)
    End Function
End Class
