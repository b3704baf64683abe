' Stand-in for the maker's combo-box lists (Melralin.Solutions.comboboxes): the value/text lists that
' the program loads once (and again after the office is chosen), kept by combo-box id for the sw combo boxes.
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.Solutions.swWindowControls

Namespace Global.Melralin.Solutions.comboboxes
    Public Module ComboBoxLists
        Private ReadOnly lists As New Dictionary(Of Integer, List(Of swComboItem))
        Private ReadOnly databaseLists As Integer() = {5, 6, 44}

        ''' <summary>The query of a list: the providers (5, the office's when multi-office is on), offices (6), fee profiles (44);
        ''' any other id is a static list of combobox_static_values. Values keep their database types.</summary>
        Private Function ListQuery(ByVal id As Integer) As String
            Select Case id
                Case 5
                    If gEnableMultiOffice Then Return "select a.provider_id, a.last_name + ', ' + a.first_name from providers a, office_provider_mapping b where b.provider_id = a.provider_id and b.office_id = @office_id and (a.status = 'Active' or a.status is null) order by b.sequence_no"
                    Return "select provider_id, last_name + ', ' + first_name from providers where (status = 'Active' or status is null) order by seq_no"
                Case 6 : Return "select office_id, name from offices order by name"
                Case 44 : Return "select fee_profile_id, description from fee_profiles where (status = 'Active' or status is null) order by description"
                Case Else : Return "select item_value, item_text from combobox_static_values where combobox_id = @id order by seq_no, item_text"
            End Select
        End Function

        Private Function ReadList(ByVal id As Integer) As List(Of swComboItem)
            Dim items As New List(Of swComboItem)
            Using conn = NewConnection(), cmd As New System.Data.SqlClient.SqlCommand(ListQuery(id), conn)
                cmd.Parameters.AddWithValue("@id", id)
                cmd.Parameters.AddWithValue("@office_id", gSystemOfficeId)
                Using dr = cmd.ExecuteReader()
                    While dr.Read()
                        items.Add(New swComboItem With {.Value = dr(0), .Text = sNullToEmpty(dr(1))})
                    End While
                End Using
            End Using
            Return items
        End Function

        ''' <summary>Reads a list and keeps it under its id.</summary>
        Private Function Keep(ByVal id As Integer) As List(Of swComboItem)
            Dim items = ReadList(id)
            SyncLock lists
                lists(id) = items
            End SyncLock
            Return items
        End Function

        ''' <summary>(Re)loads the database lists: providers, offices, fee profiles.</summary>
        Public Sub LoadComboBoxValues()
            For Each id As Integer In databaseLists
                Keep(id)
            Next
        End Sub

        ''' <summary>(Re)loads every static list of combobox_static_values.</summary>
        Public Sub LoadComboBoxStaticValues()
            Dim ids As New List(Of Integer)
            Using conn = NewConnection(), cmd As New System.Data.SqlClient.SqlCommand("select distinct combobox_id from combobox_static_values", conn), dr = cmd.ExecuteReader()
                While dr.Read()
                    ids.Add(intNullToEmpty(dr(0)))
                End While
            End Using
            For Each id As Integer In ids
                Keep(id)
            Next
        End Sub

        ''' <summary>The list kept under a combo-box id, read on first use.</summary>
        Friend Function GetComboBoxList(ByVal id As Integer) As List(Of swComboItem)
            SyncLock lists
                If lists.ContainsKey(id) Then Return lists(id)
            End SyncLock
            Return Keep(id)
        End Function
    End Module
End Namespace
