Imports Xunit

' Administration > Wish List (Main.Menus.vb): the waiting list, its edit dialog and the patient search it uses.
<Collection("Program")>
Public Class WaitingListTests
    Private ReadOnly patientId As Integer
    Private ReadOnly lastName As String = Unique("Waitley")

    Public Sub New()
        TestDatabase.Start()
        ' The key is the next free one, max + 1 or 1 on an empty table, and each test adds a new
        ' patient.
        patientId = CInt(Scalar("select isnull(max(patient_id), 0) + 1 from patient"))
        ' This phone number is expected later in column 5 of the list.
        Exec("insert into patient (patient_id, first_name, last_name, phone_1) values (@p0, 'Wanda', @p1, '(217) 555-0142')", patientId, lastName)
    End Sub

    ''' <summary>Adds an entry through Add, the patient search and Save; returns the list, still open.</summary>
    Private Function AddEntry(ByVal comment As String) As RenlaRex.WaitingList
        ' The handler is set up before pbAdd is clicked, since the dialog opens during that click.
        ' The search form and the dialog are then both open, so the search is found among the open
        ' forms.
        Dim list = Opened(New RenlaRex.WaitingList)
        WhenShown(Of RenlaRex.WaitingListEdit)(Sub(dlg)
                                                    Click(dlg, "pbSearch")
                                                    Dim search = Application.OpenForms.OfType(Of Melralin.Solutions.chirowrite.patient.PatientSearch).Single
                                                    ' Searching by the unique last name makes this
                                                    ' test's patient the one found, which btnSelect then
                                                    ' picks.
                                                    Find(Of TextBox)(search, "txtSearch").Text = lastName
                                                    Click(search, "btnSearch")
                                                    Click(search, "btnSelect")
                                                    Find(Of TextBox)(dlg, "txtComments").Text = comment
                                                    SaveAndClose(dlg)
                                                End Sub)
        Click(list, "pbAdd")
        Return list
    End Function

    <Fact> Public Sub AddAnEntryForAPatientFoundBySearch()
        Dim comment = Unique("mornings only")
        Dim list = AddEntry(comment)
        Dim item = ListItem(list, "lvWaitingList", 4, comment)
        list.Close()
        ' Column 2 shows the name as "first last", column 3 the date added and column 5 the phone,
        ' while column 4 holds the comment used to find the row.
        Assert.Equal({"Wanda " & lastName, Today.ToShortDateString, "(217) 555-0142"}, {item.SubItems(2).Text, item.SubItems(3).Text, item.SubItems(5).Text})
        Assert.Equal(patientId, CInt(Scalar("select patient_id from patient_waiting_list where comment = @p0", comment)))
    End Sub

    <Fact> Public Sub EditAnEntry()
        Dim comment = Unique("any afternoon")
        Dim list = AddEntry(comment)
        ListItem(list, "lvWaitingList", 4, comment).Selected = True
        WhenShown(Of RenlaRex.WaitingListEdit)(Sub(dlg)
                                                    ' The editor shows the name the other way round from
                                                    ' the list, as "last, first".
                                                    Assert.Equal(lastName & ", Wanda", Find(Of TextBox)(dlg, "txtPatientName").Text)
                                                    Find(Of TextBox)(dlg, "txtComments").Text = comment & " or Friday"
                                                    SaveAndClose(dlg)
                                                End Sub)
        Click(list, "pbEdit")
        Dim item = ListItem(list, "lvWaitingList", 4, comment & " or Friday")
        list.Close()
        Assert.NotNull(item)
        ' The edit changes the entry in place: the patient still has one row, not a second one.
        Assert.Equal(1, CInt(Scalar("select count(*) from patient_waiting_list where patient_id = @p0", patientId)))
    End Sub

    <Fact> Public Sub RemoveAnEntry()
        Dim comment = Unique("call first")
        Dim list = AddEntry(comment)
        ListItem(list, "lvWaitingList", 4, comment).Selected = True
        Click(list, "pbRemove")
        Dim item = ListItem(list, "lvWaitingList", 4, comment)
        list.Close()
        ' ListItem gives Nothing when no row matches, so a null here means the entry left the
        ' list.
        Assert.Null(item)
        Assert.Equal(0, CInt(Scalar("select count(*) from patient_waiting_list where patient_id = @p0", patientId)))
    End Sub

    <Fact> Public Sub SaveIsRefusedUntilAPatientIsChosen()
        Dim comment = Unique("no patient")
        ' An id of 0 opens the dialog with no patient chosen.
        Dim dlg = Opened(New RenlaRex.WaitingListEdit(0))
        Find(Of TextBox)(dlg, "txtComments").Text = comment
        Click(dlg, "swButtonSave")
        ' Visible is read before Close, which would hide the dialog. Staying visible shows that
        ' the save was refused.
        Dim stillOpen = dlg.Visible
        dlg.Close()
        Assert.True(stillOpen)
        ' The refused save wrote no row with this comment.
        Assert.Equal(0, CInt(Scalar("select count(*) from patient_waiting_list where comment = @p0", comment)))
    End Sub
End Class
