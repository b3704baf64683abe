' Shows the time blocks stored in scheduler_time_blocks in a grid and opens the TimeBlocksEdit
' form to add or change them. Populate rebuilds the grid from the database on load and again
' whenever an edit form raises its Populate event. Each row gets a back color named by its
' color_code, when one is stored. Double-clicking the grid acts like pressing Edit.
Imports Melralin.Solutions.swdbhelper.dbHelper
Imports C1.Win.C1FlexGrid
Imports Melralin.Solutions.globals.swglobals

Public Class TimeBlocks

    Private Sub TimeBlocks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Populate()
    End Sub

    Private Sub Populate()
        ' Load the grid from the database.
        Dim cmdText As String
        Dim sConnect As String
        ' Cells are set by column key, so the grid must have columns with these exact names.
        Dim myRow As Row
        Dim dr As SqlClient.SqlDataReader
        Dim colorName As String

        ' Clear the flexgrid.
        fgTimeBlocks.Rows.RemoveRange(1, fgTimeBlocks.Rows.Count - 1)

        ' The query has no filter or ordering, so every block is listed in the order the database
        ' returns.
        cmdText = "select time_block_id, description, week_day, start_time, end_time, " & _
            "status, color_code from scheduler_time_blocks "

        dr = ExecuteReader(gDBConnection1, CommandType.Text, cmdText)

        Do While dr.Read

            ' Get the code.
            colorName = sNullToEmpty(dr("color_code"))

            ' Pick these fields because they will suite our purposes.
            myRow = fgTimeBlocks.Rows.Add()

            myRow("time_block_id") = intNullToEmpty(dr("time_block_id"))
            myRow("description") = sNullToEmpty(dr("description"))
            myRow("week_day") = sNullToEmpty(dr("week_day"))
            myRow("start_time") = sNullToEmpty(dr("start_time"))
            myRow("end_time") = sNullToEmpty(dr("end_time"))
            myRow("status") = sNullToEmpty(dr("status"))

            ' Only set the color if there is something to set.
            If colorName <> "" Then

                ' Now set the back color for the row.
                Dim myStyle As CellStyle = fgTimeBlocks.Styles.Add(colorName, fgTimeBlocks.Styles.Normal)
                myStyle.BackColor = Color.FromName(colorName)
                myRow.Style = myStyle

            End If
        Loop

        ' Now close the reader.
        dr.Close()

        ' Finally, set the selection back to 0,0.
        fgTimeBlocks.Select(0, 0)

    End Sub

    Private Sub lvTask_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        pbAdd.PerformClick()
    End Sub

    Private Sub pbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAdd.Click
        ' An id of 0 opens the edit form for a new block.
        Dim questionDetails As New TimeBlocksEdit(0)
        ' Hooking Populate lets the edit form refresh this grid after it saves.
        AddHandler questionDetails.Populate, AddressOf Populate
        questionDetails.StartPosition = FormStartPosition.CenterScreen
        ' The dialog is modal, so Dispose runs only after it closes.
        questionDetails.ShowDialog()
        questionDetails.Dispose()
    End Sub

    Private Sub pbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEdit.Click
        Dim questionDetails As TimeBlocksEdit
        Dim labId As Integer

        ' Check that a row is selected.
        If fgTimeBlocks.Row <= 0 Then
            MessageBox.Show("Please select a row before pressing Edit.")
        Else
            labId = CType(fgTimeBlocks.Item(fgTimeBlocks.Row, "time_block_id"), Integer)
            questionDetails = New TimeBlocksEdit(labId)
            AddHandler questionDetails.Populate, AddressOf Populate
            CenterMdiWindow(questionDetails)
            ' The edit form opens modeless, so the user can open several at once.
            questionDetails.Show()
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking the grid goes through Edit, including its selection check.
    ''' </summary>
    Private Sub fgQuestions_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgTimeBlocks.DoubleClick
        pbEdit.PerformClick()
    End Sub

End Class
