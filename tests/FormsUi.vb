Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

' Drives the program's forms as a user does: find a control by name, click it, act on a dialog once it is shown, read the database.
Public Module FormsUi
    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True).Single, T)
    End Function

    Public Sub Click(ByVal parent As Control, ByVal name As String)
        Find(Of Button)(parent, name).PerformClick()
        Application.DoEvents()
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

    Private Sub ReadMessage(ByVal f As Form, ByVal text As Text.StringBuilder)
        If text.Length > 0 Then text.AppendLine()
        If f.Name = "swErrorMessages" Then text.Append(Find(Of Label)(f, "lblMessages").Text) Else text.Append(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f))
        f.Close()
    End Sub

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
        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sql, params.Select(Function(p, i) New SqlClient.SqlParameter("@p" & i, p)).ToArray)
    End Sub

    ''' <summary>A text no other test uses, for rows this test adds.</summary>
    Public Function Unique(ByVal prefix As String) As String
        Return prefix & " " & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function
End Module
