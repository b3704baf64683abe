' Stand-in for the maker's scheduler library globals (SchedulerGlobals.globals): main-window tabs and calendar item look-ups.
Imports System.Windows.Forms

Namespace Global.SchedulerGlobals
    Partial Public Module globals
        Private tabColors As New System.Collections.Generic.List(Of System.Drawing.Color)

        ''' <summary>The tab colours: the Scheduler tab first, then one per patient tab in turn.</summary>
        Public Sub LoadTabColors()
            tabColors.Clear()
            tabColors.AddRange(New System.Drawing.Color() {System.Drawing.SystemColors.Control, System.Drawing.Color.AliceBlue, System.Drawing.Color.Honeydew, System.Drawing.Color.LavenderBlush, System.Drawing.Color.LightYellow})
        End Sub

        ''' <summary>Shows a form inside a new page of the main window's tabs and selects it. A page
        ''' with no title takes the form's caption and is no patient's page (Tag Nothing); otherwise
        ''' the Tag holds the patient id. No form (e.g. no permission) opens nothing.</summary>
        Public Sub AddNewTabPage(ByVal frm As Form, ByVal title As String, ByVal patientId As Integer, ByVal flag As Boolean)
            If frm Is Nothing OrElse Melralin.Solutions.globals.swglobals.gMdiMainTab Is Nothing Then Exit Sub
            Dim tabs As C1.Win.C1Command.C1DockingTab = Melralin.Solutions.globals.swglobals.gMdiMainTab
            Dim page As New C1.Win.C1Command.C1DockingTabPage()
            If title Is Nothing Then
                page.Text = frm.Text
            Else
                page.Text = title
                page.Tag = patientId
            End If
            If tabColors.Count > 0 Then page.BackColor = tabColors(tabs.TabPages.Count Mod tabColors.Count)
            ' A form keeps at least its designed size: a smaller page scrolls instead of squeezing it.
            page.AutoScroll = True
            page.AutoScrollMinSize = frm.ClientSize
            frm.TopLevel = False
            frm.FormBorderStyle = FormBorderStyle.None
            frm.Size = page.AutoScrollMinSize
            frm.Dock = DockStyle.Fill
            page.Controls.Add(frm)
            tabs.TabPages.Add(page)
            frm.Show()
            tabs.SelectedTab = page
        End Sub

        ''' <summary>The item of a calendar collection (contacts, categories, appointments...) whose key is id; Nothing if none.</summary>
        Public Function GetCollectionItem(ByVal id As Integer, ByVal collection As Object) As Object
            If collection Is Nothing Then Return Nothing
            For Each item As Object In collection
                If item IsNot Nothing AndAlso CInt(item.Key(0)) = id Then Return item
            Next
            Return Nothing
        End Function

        ''' <summary>A copy of the visit-type label with this id, so that colouring one appointment leaves the others as they are.</summary>
        Public Function GetLabelCollectionItem(ByVal id As Integer, ByVal labels As C1.C1Schedule.LabelCollection) As C1.C1Schedule.Label
            Return CopyOf(GetCollectionItem(id, labels), New C1.C1Schedule.Label(id))
        End Function

        ''' <summary>A copy of the appointment status with this id (see GetLabelCollectionItem).</summary>
        Public Function GetStatusCollectionItem(ByVal id As Integer, ByVal statuses As C1.C1Schedule.StatusCollection) As C1.C1Schedule.Status
            Return CopyOf(GetCollectionItem(id, statuses), New C1.C1Schedule.Status(id))
        End Function

        Private Function CopyOf(Of T As C1.C1Schedule.BasePersistableObject)(ByVal item As Object, ByVal copy As T) As T
            Dim found As C1.C1Schedule.BasePersistableObject = item
            If found Is Nothing Then Return Nothing
            copy.Text = found.Text
            copy.Color = found.Color
            Return copy
        End Function
    End Module
End Namespace
