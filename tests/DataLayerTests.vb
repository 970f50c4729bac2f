Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Against the seeded database (stubs/seed.sql), as the test command loads it afresh.
Public Class DataLayerTests

    ''' <summary>
    ''' Joins the bill numbers in sorted order so the assertions don't depend on row order. The
    ''' lookup "BillNo" finds the alias billno because DataTable column lookup ignores case.
    ''' </summary>
    Private Function BillNos(dt As DataTable) As String
        Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r("BillNo").ToString()).OrderBy(Function(s) s))
    End Function

    <Fact>
    Public Sub GetBillsFilters()
        Dim bll As New CollectionBLL
        Dim today = Date.Today
        ' A window from 11 to 9 days back picks up only the seed's old bill, 000099.
        Assert.Equal("000099", BillNos(bll.GetBills(today.AddDays(-11), today.AddDays(-9), "", "", "", "", "", "")))
        ' The page's default range, two days back to today, leaves it out.
        Assert.DoesNotContain("000099", BillNos(bll.GetBills(today.AddDays(-2), today, "", "", "", "", "", "")))
        Assert.Equal("000201,000202", BillNos(bll.GetBills(today, today, "PH", "", "", "", "", "")))
        Assert.Equal("000301", BillNos(bll.GetBills(today, today, "", "000301", "", "", "", "")))
        ' The name is matched case-insensitively as a substring.
        Assert.Equal("000101,000103", BillNos(bll.GetBills(today, today, "", "", "mathew", "", "", "")))
        ' The extra clause starts with AND and narrows today's pharmacy bills to outlet PH2.
        Assert.Equal("000202", BillNos(bll.GetBills(today, today, "PH", "", "", "", " AND OU_CODE =  'PH2' ", "")))
        ' The MR number is compared with the stored, zero-padded patient number.
        Assert.Equal("000201,000301", BillNos(bll.GetBills(today, today, "", "", "", "", "", "0000001003")))
    End Sub

    <Fact>
    Public Sub SaveCollectionEntrySavesOnceAndTheBillLeavesTheList()
        Dim bll As New CollectionBLL
        ' Only the bill's serial is taken from this row, and the save needs it.
        Dim bill = bll.GetBills(Date.Today, Date.Today, "LB", "000302", "", "", "", "").Rows(0)
        Dim entry As New BillCollectionDto With {.BMC_SLNO = bill("BMC_SLNO"), .CASHAMT = 650, .CASHSETTLED = 650, .CN_CODE = "OPC1", .US_CODE = "CASH1"}
        Assert.True(bll.SaveCollectionEntry("Billing", entry))
        ' The bill is already flagged, so the update matches no row and the second save returns
        ' False.
        Assert.False(bll.SaveCollectionEntry("Billing", entry))
        ' Once collected, the bill is filtered out of the pending list.
        Assert.Equal(0, bll.GetBills(Date.Today, Date.Today, "LB", "000302", "", "", "", "").Rows.Count)
    End Sub

    <Fact>
    Public Sub CheckUserShiftAnswersZeroOnlyForAnOpenShift()
        Dim bll As New BillingBLL
        Assert.Equal("0", bll.CheckUserShift(Date.Now, "CASH1", "HO1"))
        ' The seed gives CLERK1 no open shift at HO1, so the answer is the message rather than
        ' "0".
        Assert.NotEqual("0", bll.CheckUserShift(Date.Now, "CLERK1", "HO1"))
    End Sub

    <Fact>
    Public Sub CheckCashLimitCountsThePreviousCash()
        Dim bll As New IPAdmissionBLL
        ' 2500 + 2500 equals the 5000 limit, which is still allowed.
        Assert.Equal("", bll.CheckCashLimit(2500, "B", "IP0001", "HO1", 2500))
        ' One more unit passes the limit, and the message shows it with two decimals.
        Assert.Contains("5000.00", bll.CheckCashLimit(2500, "B", "IP0001", "HO1", 2501))
    End Sub

    <Fact>
    Public Sub AddRightOnlyFromTheUsersRow()
        Dim dal As New UserProfileDAL
        Assert.True(dal.GetUserRightsByUniqueid("CASH1", "CL", "CASHCOLLECTION", "HO1").Add)
        ' CLERK1 has no granting row for the screen, so Add is False.
        Assert.False(dal.GetUserRightsByUniqueid("CLERK1", "CL", "CASHCOLLECTION", "HO1").Add)
    End Sub

    <Fact>
    Public Sub PatientNumberConvertPadsDigitsAndTrimsTheRest()
        Dim bll As New PatientBLL
        Assert.Equal("0000001001", bll.PatientNumberConvert("1001"))
        ' Letters stop the padding; the text is only trimmed and upper-cased.
        Assert.Equal("AB12", bll.PatientNumberConvert(" ab12 "))
    End Sub

    <Fact>
    Public Sub ConvertToDateTakesOnlyTheGivenFormat()
        Dim gen As New GenFunction
        Dim value As Date
        Assert.True(gen.ConvertToDate("16/12/2026", value, "dd/MM/yyyy"))
        Assert.Equal(New Date(2026, 12, 16), value)
        ' 31 February is no real date, so the exact parse fails.
        Assert.False(gen.ConvertToDate("31/02/2026", value, "dd/MM/yyyy"))
        Assert.False(gen.ConvertToDate("2026-12-16", value, "dd/MM/yyyy"))
    End Sub

End Class
