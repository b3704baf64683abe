' Stand-in for the maker's combo-box lists (Melralin.Solutions.comboboxes): the value/text lists that
' the program loads once (and again after the office is chosen), kept by combo-box id for the sw combo boxes.
Namespace Global.Melralin.Solutions.comboboxes
    Public Module ComboBoxLists
        Private ReadOnly lists As New System.Collections.Generic.Dictionary(Of Integer, System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String)))

        ''' <summary>Replaces the list kept under a combo-box id.</summary>
        Public Sub SetComboBoxList(ByVal comboBoxId As Integer, ByVal items As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String)))
            SyncLock lists
                lists(comboBoxId) = items
            End SyncLock
        End Sub

        ''' <summary>The list kept under a combo-box id, or Nothing when none was loaded.</summary>
        Public Function GetComboBoxList(ByVal comboBoxId As Integer) As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String))
            SyncLock lists
                If lists.ContainsKey(comboBoxId) Then Return lists(comboBoxId)
            End SyncLock
            Return Nothing
        End Function
    End Module
End Namespace
