' Lets a user set a fee amount per code for one membership in a grid and writes those amounts back
' to the membership_fee table. The constructor stores the membership id that scopes every query.
' LoadComplete fills the grid through LoadProfiles and sets ZTableName so that SaveComplete runs.
' SaveComplete then calls UpdateFeeProfiles, which walks the grid rows. Grid column 0 carries each
' code id and column 4 its fee, and both are read back on save.
Imports melralin.solutions.swdbhelper
Imports melralin.solutions.globals

Public Class MembershipFeeConfig

    ' Allows for creation of membership Fee

    ' ***************************************************************************************************************************************************************************************
    Private _MembershipId As Int32

    ' ***************************************************************************************************************************************************************************************
    Public Sub New(pnMembershipId As Int32, pDescription As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _MembershipId = pnMembershipId
        txtDescription.Text = pDescription

        Me.bManualSave = True

    End Sub

    ' ***************************************************************************************************************************************************************************************
    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        ' bnew is ignored, so the grid is filled the same way for new and existing records.
        LoadProfiles()
        ZTableName = "XXX"     ' need this to make sure that a SaveComplete is fired...
        Return True
    End Function

    ' ***************************************************************************************************************************************************************************************
    Public Overrides Function SaveComplete() As Boolean
        UpdateFeeProfiles()
        Return True
    End Function

    ' ***************************************************************************************************************************************************************************************
    Public Overrides Function ValidateForm() As Boolean
        ' No checks are made here, so fee text that cannot be read as a number is only found when
        ' CDec fails during the save.
        Return True
    End Function

    ' ***************************************************************************************************************************************************************************************
    Private Sub LoadProfiles()

        Dim reader As SqlClient.SqlDataReader
        Dim sSQL As String

        ' Keeps the first row, which UpdateFeeProfiles also skips. With only that row present, the
        ' count is 0 and nothing is removed.
        fgMembershipFees.Rows.RemoveRange(1, fgMembershipFees.Rows.Count - 1)

        ' The sixth column is a sort key. Codes that already have a fee come first (key 1), then
        ' active codes without one (key 2), each group ordered by cpt_code. The first part does
        ' not filter on status, so a code that is no longer active still shows if it has a fee.
        sSQL = "select a.cpt_code_id, cpt_code, alternate_code, description, fee_amt, 1 "
        sSQL += " from cpt_codes a, membership_fee b "
        sSQL += " where membership_id = " & _MembershipId.ToString
        sSQL += " and a.cpt_code_id = b.cpt_code_id "
        sSQL += " union all "
        sSQL += " select cpt_code_id, cpt_code, alternate_code, description, null, 2 "
        sSQL += " from cpt_codes a "
        sSQL += " where a.status = 'Active' and not exists (select * from membership_fee b where a.cpt_code_id = b.cpt_code_id and membership_id = " & _MembershipId.ToString & ")"
        sSQL += " order by 6,2 "

        reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSQL)

        While reader.Read()
            With fgMembershipFees.Rows.Add

                ' Column 0 holds cpt_code_id, which UpdateFeeProfiles reads back as the key for
                ' its delete or upsert.
                .Item(0) = intNullToEmpty(reader(0))
                .Item(1) = sNullToEmpty(reader("cpt_code"))
                .Item(2) = sNullToEmpty(reader("alternate_code"))
                .Item(3) = sNullToEmpty(reader("description"))

                ' A null fee leaves the cell empty. On save, that row is sent as a delete, which
                ' removes nothing if no fee row exists.
                If Not reader.IsDBNull(4) Then
                    .Item(4) = reader(4)
                End If

            End With

        End While

        reader.Close()

    End Sub

    ' ***************************************************************************************************************************************************************************************
    Private Sub UpdateFeeProfiles()

        ' Counts rows from 1 so that the first row, the one kept by LoadProfiles, is skipped.
        Dim ilp As Int32 = 1
        Dim sSQL As String
        Dim sFeeAmount As String
        Dim sCPTCode As String

        Try

            For Each ilr As C1.Win.C1FlexGrid.Row In fgMembershipFees.Rows

                If ilp <> 1 Then

                    ' A cell that is Nothing and a cell holding an empty string both give "",
                    ' which means no fee.
                    If fgMembershipFees(ilr.Index, 4) IsNot Nothing Then
                        If fgMembershipFees(ilr.Index, 4).ToString <> "" Then
                            sFeeAmount = fgMembershipFees(ilr.Index, 4).ToString
                        Else
                            sFeeAmount = ""
                        End If
                    Else
                        sFeeAmount = ""
                    End If

                    sCPTCode = fgMembershipFees(ilr.Index, 0).ToString

                    If sFeeAmount = "" Then

                        sSQL = "delete from membership_fee where membership_id = " & _MembershipId.ToString
                        sSQL += " and cpt_code_id = " & sCPTCode


                    Else

                        ' The fee is parsed with the current culture and written with the
                        ' invariant one. For example, "12,50" typed under a comma-decimal culture
                        ' is sent as 12.50.
                        sFeeAmount = CDec(sFeeAmount).ToString(Globalization.CultureInfo.InvariantCulture)

                        ' If no row exists for this membership and code, one is inserted with
                        ' row_version 1 and create stamps. Otherwise fee_amt and the update stamps
                        ' are overwritten. A statement is sent for each row that has a fee, even
                        ' when the fee is unchanged.
                        sSQL = "if not exists (select * from membership_fee where membership_id = " & _MembershipId.ToString & " and cpt_code_id = " & sCPTCode & ")"
                        sSQL += "begin "
                        sSQL += "insert into membership_fee (membership_id, cpt_code_id, fee_amt, row_version, create_dt, create_employee_id) values (" & _
                                        _MembershipId.ToString & "," & sCPTCode & "," & sFeeAmount & ",1,dbo.offsetdate(" & gTimeOffset.ToString & ")," & gnEmployeeId.ToString & ")"
                        sSQL += " end "
                        sSQL += " else "
                        sSQL += " update membership_fee set fee_amt = " & sFeeAmount & ", update_dt = dbo.offsetdate(" & gTimeOffset.ToString & "), update_employee_id = " & gnEmployeeId.ToString
                        sSQL += " where membership_id = " & _MembershipId.ToString & " and cpt_code_id = " & sCPTCode

                    End If

                    ' -----------------------------------------------------------------
                    ' Finally, update !
                    ' -----------------------------------------------------------------
                    dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSQL)
                End If

                ilp = ilp + 1

            Next

        Catch ex As Exception
            ' Any exception ends the loop at that row, so the rows after it are not sent.
            GlobalErrorHandler(ex)
        End Try

    End Sub


End Class
