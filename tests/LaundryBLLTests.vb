Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' The data rules the page rests on, against the sample requests (stubs/sample-data.sql).
''' </summary>
Public Class LaundryBLLTests

    ''' <summary>
    ''' Returns each row's SLno as text in the query's order (document, then line serial), so the
    ''' assertions check order as well as content.
    ''' </summary>
    Private Shared Function SLnos(ByVal dt As DataTable) As String()
        Return (From row As DataRow In dt.Rows Select CStr(row("SLno"))).ToArray()
    End Function

    <Fact>
    Public Sub BackdaysComeFromTheHeadOfficeSettingAndAreZeroWithoutOne()
        ' HO1 has a settings row giving 30; HO9 has none, and the Nothing check turns that into 0.
        Assert.Equal(30, New LaundryBLL().GetLaundryQueryBackdays("HO1"))
        Assert.Equal(0, New LaundryBLL().GetLaundryQueryBackdays("HO9"))
    End Sub

    <Fact>
    Public Sub TheDateRangeIncludesBothOfItsDays()
        ' Doc 1004 is dated 12 days ago, doc 1003 7 days ago.
        Dim bu As New LaundryBLL()
        ' The range from 12 to 7 days ago touches only the two documents' own days, which shows
        ' that both bounds are included; 1003 comes first because rows are sorted by SLno.
        Assert.Equal({"1003", "1003", "1004", "1004", "1004"}, SLnos(bu.GetDtlsSearchResult(0, "uniformRequestHRHOD", Date.Today.AddDays(-12), Date.Today.AddDays(-7))))
        ' Moving each end in by one day leaves nothing, so no other request lies between those
        ' days.
        Assert.Empty(SLnos(bu.GetDtlsSearchResult(0, "uniformRequestHRHOD", Date.Today.AddDays(-11), Date.Today.AddDays(-8))))
    End Sub

    <Fact>
    Public Sub RequestedDataIsNarrowedByEachGivenArgument()
        Dim bu As New LaundryBLL()
        Dim fromDate As Date = Date.Today.AddDays(-30)
        Assert.Equal(11, bu.GetHRHODrequestedData(fromDate, Date.Today, "", "", 0).Rows.Count)
        ' Filters combine with AND: requester E001 gives docs 1001 and 1004, employee E005 gives
        ' lines of 1003 and 1004, and both together give only the 1004 line.
        Assert.Equal({"1001", "1001", "1004", "1004", "1004"}, SLnos(bu.GetHRHODrequestedData(fromDate, Date.Today, "E001", "", 0)))
        Assert.Equal({"1003", "1003", "1004"}, SLnos(bu.GetHRHODrequestedData(fromDate, Date.Today, "", "E005", 0)))
        Assert.Equal({"1002", "1002"}, SLnos(bu.GetHRHODrequestedData(fromDate, Date.Today, "", "", 1002)))
        Assert.Equal({"1004"}, SLnos(bu.GetHRHODrequestedData(fromDate, Date.Today, "E001", "E005", 0)))
    End Sub

    <Fact>
    Public Sub SaveRollsBackEverythingWhenALineIsNotFound()
        Dim issue As New LLuniformIssue With {
            .UnfrmISSUElist = New List(Of LLuniformIssueDTL) From {
                New LLuniformIssueDTL With {.SerialNo = 1005, .DepartmentCode = "LAB", .EmployeeCode = "E008", .ItemCode = "COAT", .IssuedQty = 1},
                New LLuniformIssueDTL With {.SerialNo = 1005, .DepartmentCode = "LAB", .EmployeeCode = "E008", .ItemCode = "CAP", .IssuedQty = 1}},
            .TransactionHistory = New List(Of LLuniformIssueHistory) From {
                New LLuniformIssueHistory With {.ListingNo = 2, .DocSerial = 1005, .Department = "LAB", .Employee = "E008", .Item = "COAT", .RequestedQty = 1, .CurrentQty = 1, .User = "TESTER"}}}
        Dim bu As New LaundryBLL()
        ' The COAT line exists but the CAP line does not, so the save returns False.
        Assert.False(bu.SaveLLuniformIssue(issue))
        Dim line As DataRow = bu.GetHRHODrequestedData(Date.Today.AddDays(-20), Date.Today, "", "E008", 1005).Rows(0)
        ' The first E008 line of doc 1005 still shows 0 issued, so the update made before the
        ' failure was rolled back.
        Assert.Equal(0, CInt(line("IssuedQty")))
        Using con As New MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("Laundry").ConnectionString)
            con.Open()
            ' No history row for doc 1005 means the inserts never ran.
            Assert.Equal(0L, CLng(New MySqlCommand("SELECT COUNT(*) FROM LL_UNIFORM_ISSUE_HISTORY WHERE UIH_DOC_SERIAL = 1005", con).ExecuteScalar()))
        End Using
    End Sub
End Class
