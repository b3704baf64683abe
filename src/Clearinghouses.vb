' Lists clearinghouses in a grid and opens an edit dialog to add or change one. Populate clears
' every grid row except row 0, then reads id and name, ordered by name, from the database and adds
' one grid row per record. New and Edit open EditClearingHouses modally, passing -1 for a new
' record or the selected row's id. Both hook Populate to the dialog's Populate event, so the grid
' reloads whenever the dialog raises it.
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports Melralin.Solutions.dbHelper
Imports Melralin.Solutions.swglobals
Imports Melralin.Solutions.swConnection
Imports Melralin.Solutions.OfficeActivities.office_activities
Imports Melralin.Solutions.comboboxes
Imports Melralin.Solutions.globals
Imports Melralin.Solutions
Imports C1.Win.C1SuperTooltip
Imports Melralin.XtremeLibrary.RTFConverter
Imports Melralin.Solutions.swwindowcontrols

Public Class Clearinghouses
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Fills the grid once at construction, which must come after InitializeComponent has
        ' created it.
        Populate()

        'Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub pbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNew.Click
        'edit the row , call for new
        Dim frmEdit As New EditClearingHouses(-1)
        AddHandler frmEdit.Populate, AddressOf Me.Populate
        frmEdit.StartPosition = FormStartPosition.CenterScreen
        frmEdit.ShowDialog()
    End Sub
    Private Sub pbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEdit.Click
        ' Populate keeps row 0 as the header, so a Row of 0 or below means no data row is
        ' selected.
        If fgClearingHouses.Row <= 0 Then
            MessageBox.Show("Please select a row before pressing Edit")
            Exit Sub
        End If

        ' CInt converts the id cell, which holds what intNullToEmpty returned, for the dialog
        ' constructor.
        Dim frmEdit As New EditClearingHouses(CInt(fgClearingHouses(fgClearingHouses.Row, "clearinghouse_id")))
        AddHandler frmEdit.Populate, AddressOf Me.Populate
        frmEdit.StartPosition = FormStartPosition.CenterScreen
        frmEdit.ShowDialog()

    End Sub
    Public Sub Populate()
        ' Removes all rows but row 0 so repeated calls don't duplicate data; with only row 0 left,
        ' Count 1 gives RemoveRange(1, 0).
        fgClearingHouses.Rows.RemoveRange(1, fgClearingHouses.Rows.Count - 1)
        Dim rowClearingHouse As C1.Win.C1FlexGrid.Row

        Dim Sql As String
        Sql = "select a.clearinghouse_id, a.clearinghouse_name "
        Sql = Sql + " from clearinghouses a "
        Sql = Sql + " order by a.clearinghouse_name "

        Dim dr As SqlDataReader
        dr = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, Sql)
        Do While dr.Read
            rowClearingHouse = fgClearingHouses.Rows.Add
            rowClearingHouse("clearinghouse_id") = globals.intNullToEmpty(dr.Item("clearinghouse_id"))
            rowClearingHouse("clearinghouse_name") = globals.sNullToEmpty(dr.Item("clearinghouse_name"))
        Loop
        dr.Close()

    End Sub

    Private Sub pbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDelete.Click

    End Sub
End Class
