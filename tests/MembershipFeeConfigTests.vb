Imports Xunit
Imports C1.Win.C1FlexGrid

' A membership's fee per CPT code: Administration > Memberships, a plan, Config (membership.vb's pbConfig_Click).
<Collection("Program")>
Public Class MembershipFeeConfigTests
    ''' <summary>
    ''' A new id, one above the table's current maximum, is set in the constructor.
    ''' </summary>
    Private ReadOnly membershipId As Integer
    Private ReadOnly cptCodeId As Integer
    Private ReadOnly plan As String = Unique("Family plan")

    ''' <summary>
    ''' The ids are max + 1 in each table, and the plan name comes from Unique, so each test works
    ''' on rows of its own. The CPT code is "MT" followed by its id: id 88 gives "MT88".
    ''' </summary>
    Public Sub New()
        TestDatabase.Start()
        membershipId = CInt(Scalar("select isnull(max(membership_id), 0) + 1 from membership"))
        cptCodeId = CInt(Scalar("select isnull(max(cpt_code_id), 0) + 1 from cpt_codes"))
        Exec("insert into membership (membership_id, description, status) values (@p0, @p1, 'Active')", membershipId, plan)
        Exec("insert into cpt_codes (cpt_code_id, cpt_code, description, status, type) values (@p0, @p1, 'Manual therapy', 'Active', 'Billing')", cptCodeId, "MT" & cptCodeId)
    End Sub

    ''' <summary>
    ''' Selects the plan by its column-1 text, opens its fee editor through Config, and closes the
    ''' list. It then writes fee into column 4 of the CPT code's row, saves, and reads back the
    ''' stored fee_amt. For example, "30.50" is read back as 30.5. For "", the result is expected to
    ''' be Nothing.
    ''' </summary>
    Private Function SaveFee(ByVal fee As String) As Object
        Dim list = Opened(New RenlaRex.Membership)
        ListItem(list, "lvMembership", 1, plan).Selected = True
        Click(list, "pbConfig")
        list.Close()
        Dim frm = Application.OpenForms.OfType(Of RenlaRex.MembershipFeeConfig).Single
        Dim grid = Find(Of C1FlexGrid)(frm, "fgMembershipFees")
        ' Row 0 is skipped. First throws if the CPT code has no row in the grid.
        Dim r = Enumerable.Range(1, grid.Rows.Count - 1).First(Function(i) CInt(grid(i, 0)) = cptCodeId)
        grid(r, 4) = fee
        SaveAndClose(frm)
        Return Scalar("select fee_amt from membership_fee where membership_id = @p0 and cpt_code_id = @p1", membershipId, cptCodeId)
    End Function

    <Fact> Public Sub SetChangeAndClearAFee()
        Assert.Equal(25D, CDec(SaveFee("25")))
        Assert.Equal(30.5D, CDec(SaveFee("30.50")))
        Assert.Null(SaveFee(""))
    End Sub
End Class
