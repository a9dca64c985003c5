<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The page's jobs, through the served site as a browser uses it. The sample requests (stubs/sample-data.sql) list
''' 11 lines of the last 30 days for HO1: 5 HR lines (docs 1001, 1004) and 6 HOD lines (1002, 1003, 1005).
''' </summary>
Public Class UniformIssueListPageTests

    ''' <summary>
    ''' Gives a day relative to today in dd/MM/yyyy with the invariant culture, the form the page's
    ''' date boxes show and its search accepts.
    ''' </summary>
    Private Shared Function Today(ByVal days As Integer) As String
        Return Date.Today.AddDays(days).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub OpeningWithoutSignInGoesToTheSignInPageAndBack()
        Dim browser As New Site()
        ' Site does not follow redirects, so the 302 itself and its Location can be checked;
        ' HttpUtility.UrlEncode writes lowercase escapes such as %2f.
        Dim response As HttpResponseMessage = browser.Send(HttpMethod.Get, Site.PagePath)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/Login.aspx?ReturnUrl=%2fLaundry%2fUniformIssueList.aspx", response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub FirstLoadListsTheRequestsOfTheHeadOfficesBackdaysWithTheirCounts()
        Dim browser As Site = Site.SignedIn()
        ' HO1's 30 back days set the From box, and the list holds all 11 lines: 5 HR and 6 HOD.
        Assert.Equal(Today(-30), browser.Value("txtFRMdate"))
        Assert.Equal(Today(0), browser.Value("txtTOdate"))
        Assert.Equal({"1001", "1001", "1002", "1002", "1003", "1003", "1004", "1004", "1004", "1005", "1005"}, browser.Rows("hidSLno"))
        Assert.Equal({"5", "6", "11"}, {browser.Counter("divHr"), browser.Counter("divHod"), browser.Counter("divtotReq")})
    End Sub

    <Fact>
    Public Sub SearchNarrowsByDocNoRequesterAndEmployee()
        Dim browser As Site = Site.SignedIn()
        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"txtDocNo", "1004"}})
        Assert.Equal({"1004", "1004", "1004"}, browser.Rows("hidSLno"))

        ' Each Click reposts the current form, so earlier changes stay unless reset: the doc
        ' number is emptied here and the requester at the next step.
        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"txtDocNo", ""}, {"txtRequestedBy", "Ravi Kumar"}, {"txtRequestedByHideList", "E006"}})
        Assert.Equal({"1003", "1003"}, browser.Rows("hidSLno"))

        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"txtRequestedBy", ""}, {"txtEmployee", "Lakshmi Nair"}, {"txtEmployeeHideList", "E007"}})
        Assert.Equal({"1004 E007", "1004 E007", "1005 E007"}, browser.Rows("hidSLno", "hidEmpCode"))
    End Sub

    <Fact>
    Public Sub SummaryTilesListOnlyHrOrOnlyHod()
        Dim browser As Site = Site.SignedIn()
        ' The Summery radio value picks the HR or HOD tile; the list narrows to that kind while
        ' the counters keep the overall 5, 6 and 11.
        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"Summery", "radHr"}})
        Assert.Equal({"1001", "1001", "1004", "1004", "1004"}, browser.Rows("hidSLno"))
        Assert.Contains("$('.HrSub').addClass('SummaryActive');", browser.Html)

        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"Summery", "radHod"}})
        Assert.Equal({"1002", "1002", "1003", "1003", "1005", "1005"}, browser.Rows("hidSLno"))
        Assert.Equal({"5", "6", "11"}, {browser.Counter("divHr"), browser.Counter("divHod"), browser.Counter("divtotReq")})
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFiltersAndTheList()
        Dim browser As Site = Site.SignedIn()
        ' Clear is posted with filters filled and a changed From date, yet the list empties, the
        ' filters blank and From goes back to 30 days.
        browser.Click("btnClear", New Dictionary(Of String, String) From {
            {"txtDocNo", "1004"}, {"txtEmployee", "Lakshmi Nair"}, {"txtEmployeeHideList", "E007"}, {"hidFrmDate", Today(-5)}})
        Assert.Empty(browser.Rows("hidSLno"))
        Assert.Equal({"", "", "", Today(-30)}, {browser.Value("txtDocNo"), browser.Value("txtEmployee"), browser.Value("txtEmployeeHideList"), browser.Value("txtFRMdate")})
        Assert.Contains("No Data Found !", browser.Html)
    End Sub

    <Fact>
    Public Sub CancelListsAgainFromTheChosenDates()
        Dim browser As Site = Site.SignedIn()
        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"txtDocNo", "1004"}})
        ' cmdCancel goes through __EVENTTARGET rather than as a clicked button; it drops the doc
        ' number and lists from the hidden From date, which leaves docs 1001 and 1002.
        browser.Click("cmdCancel", New Dictionary(Of String, String) From {{"hidFrmDate", Today(-5)}})
        Assert.Equal("", browser.Value("txtDocNo"))
        Assert.Equal({"1001", "1001", "1002", "1002"}, browser.Rows("hidSLno"))
    End Sub

    <Fact>
    Public Sub SaveAddsTheEntryToWhatWasIssuedAndWritesHistory()
        Dim browser As Site = Site.SignedIn()
        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"txtDocNo", "1003"}})
        ' Doc 1003 line 1: 3 aprons requested, 1 issued.
        browser.Click("cmdSave", New Dictionary(Of String, String) From {{"rptItemSelection$ctl01$txtIssued", "2"}}, inUpdatePanel:=True)
        ' Issuing 2 more on doc 1003's first line, as a partial postback of UpdatePanel2, returns
        ' the success script and message.
        Assert.Contains("ShowSuccess();", browser.Html)
        Assert.Contains("ShowError('Info','Data saved successfully ');", browser.Html)
        ' The first line now has 1 + 2 = 3 issued and 0 balance; the second line is unchanged.
        Assert.Equal({"1 3 0", "2 0 2"}, browser.Rows("hidListSerial", "hidIssuedQty", "hidBalanceQty"))
        Using con As New MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("Laundry").ConnectionString)
            con.Open()
            Dim history As MySqlDataReader = New MySqlCommand("SELECT UIH_LISTING_NO, UIH_EMP_CODE, UIH_ITEM_CODE, UIH_REQUESTED_QTY, UIH_ISSUED_QTY," &
                " UIH_BALANCE_QTY, UIH_CURRENT_QTY, UIH_USER_CODE FROM LL_UNIFORM_ISSUE_HISTORY WHERE UIH_DOC_SERIAL = 1003", con).ExecuteReader()
            Assert.True(history.Read())
            ' The history row holds the issued quantity 1 and balance 2 as they stood before this
            ' entry, with the entry itself, 2, as the current quantity.
            Assert.Equal("1 E005 APRON 3 1 2 2 TESTER", String.Join(" ", Enumerable.Range(0, 8).Select(Function(i) history(i))))
            Assert.False(history.Read())
        End Using
    End Sub

    <Fact>
    Public Sub SaveWithNoQuantityAsksForOne()
        Dim browser As Site = Site.SignedIn()
        browser.Click("cmdSave")
        Assert.Contains("ShowError('Warning','Please enter issued quantity')", browser.Html)
    End Sub

    <Fact>
    Public Sub SearchWithADateNotInDdMmYyyySaysInvalidTransactionDate()
        Dim browser As Site = Site.SignedIn()
        Dim errorLog As New IO.FileInfo("../../src/App_Data/ErrorLog.txt")
        ' Recording the log's length before the search lets the check read only the text this
        ' request appends; the path is relative to the test run directory.
        Dim logged As Long = If(errorLog.Exists, errorLog.Length, 0)
        ' A yyyy-MM-dd date fails the dd/MM/yyyy parse, and the page both reports it and logs it.
        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"hidFrmDate", "2026-12-01"}})
        Assert.Contains("ShowError('Error','Invalid transaction date');", browser.Html)
        errorLog.Refresh()
        Assert.Contains("Exception: Invalid transaction date", IO.File.ReadAllText(errorLog.FullName).Substring(CInt(logged)))
    End Sub

    <Fact>
    Public Sub SearchThatFindsNothingSaysNoDataExists()
        Dim browser As Site = Site.SignedIn()
        browser.Click("btnSearch", New Dictionary(Of String, String) From {{"txtDocNo", "9999"}})
        Assert.Empty(browser.Rows("hidSLno"))
        ' An empty search shows this warning, which differs from the No Data Found text that Clear
        ' shows.
        Assert.Contains("ShowError('Warning','No Data exists');", browser.Html)
    End Sub

    <Fact>
    Public Sub TheScriptsTheControlsCallAndTheirFilesAreServed()
        Dim browser As Site = Site.SignedIn()
        For Each script As String In {"ShowError(kind, message)", "ShowSuccess()", "ChangeActive()", "NewCal(id, format)", "NumbersOnly(e)",
                                      "CheckGreater(e)", "tellClickedDivTot()", "PrintInfo(image)", "resizeDiv()", "callSearch()"}
            Assert.Contains("function " & script & " {", browser.Html)
        Next
        Dim page As New Uri(Site.BaseUrl & Site.PagePath)
        Dim jquery As String = Regex.Match(browser.Html, "<script[^>]* src=""([^""]*/jquery\.min\.js)""").Groups(1).Value
        Dim image As String = Regex.Match(browser.Html, "type=""image""[^>]* src=""([^""]*)""").Groups(1).Value
        ' The image and jQuery src values are resolved against the page URL; the last Send
        ' replaces Html with the script file, so the next check reads jQuery itself.
        Assert.Equal(HttpStatusCode.OK, browser.Send(HttpMethod.Get, New Uri(page, image).AbsolutePath).StatusCode)
        Assert.Equal(HttpStatusCode.OK, browser.Send(HttpMethod.Get, New Uri(page, jquery).AbsolutePath).StatusCode)
        Assert.Contains("jQuery", browser.Html)
    End Sub

    <Fact>
    Public Sub TheHeadClicksTheSearchButtonByItsClientId()
        Dim browser As Site = Site.SignedIn()
        ' The second check confirms that the button really carries the id the head script uses, so
        ' a change in control naming would fail here.
        Assert.Contains("document.getElementById('ctl00_ContentPlaceHolder1_btnSearch').click();", browser.Html)
        Assert.Contains("id=""ctl00_ContentPlaceHolder1_btnSearch""", browser.Html)
    End Sub
End Class
