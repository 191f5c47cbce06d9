Imports System.Globalization
Imports System.IO
Imports Xunit

' The page's jobs, through the running site as a browser posts them.
Public Class SearchPageTests

    ''' <summary>
    ''' Posts the search type as ReqID in both the list and its hidden copy, with BtnSearchTemp as
    ''' the event target, as a click on that control would send it.
    ''' </summary>
    Private Shared Function SearchByNumber(ByVal requisitionNo As String) As SitePage
        Dim page As New SitePage("TEST1")
        page.Post("ddlSearchType", "ReqID", "txthidSearchType", "ReqID", "txtRequesitionNo", requisitionNo, "__EVENTTARGET", "BtnSearchTemp")
        Return page
    End Function

    ''' <summary>
    ''' Like SearchByNumber but with ReqDATE and duration DT; dates are day/month/year text, as the
    ''' test of the first load expects.
    ''' </summary>
    Private Shared Function SearchByDates(ByVal dateFrom As String, ByVal dateTo As String) As SitePage
        Dim page As New SitePage("TEST1")
        page.Post("ddlSearchType", "ReqDATE", "txthidSearchType", "ReqDATE", "ddlSearchDuration", "DT",
                  "txtReqSitionDateFrom", dateFrom, "txtReqSitionDateTo", dateTo, "__EVENTTARGET", "BtnSearchTemp")
        Return page
    End Function

    <Fact>
    Public Sub WithoutSessionSendsToSignIn()
        ' An empty counter makes SitePage skip sign-in, so the plain GET should end on the sign-in
        ' form with its StoreCounter input.
        Assert.Contains("name=""StoreCounter""", New SitePage("").Html)
    End Sub

    <Fact>
    Public Sub FirstLoadSetsToDateToToday()
        ' The invariant culture keeps the expected text in dd/MM/yyyy whatever the machine's
        ' culture is.
        Assert.Matches("id=""txtReqSitionDateTo""[^>]* value=""" & Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & """", New SitePage("TEST1").Html)
    End Sub

    <Fact>
    Public Sub SearchByNumberListsThatRequisition()
        Assert.Equal({"T-2"}, SearchByNumber("T-2").Requisitions())
    End Sub

    <Fact>
    Public Sub SearchByDateListsThePeriod()
        Assert.Equal({"T-2", "T-3"}, SearchByDates("02/03/2026", "03/03/2026").Requisitions())
    End Sub

    <Fact>
    Public Sub EmptyNumberWarnsAndKeepsTheList()
        Dim page As SitePage = SearchByNumber("T-1")
        ' Post carries every other field over from the last response, so only the number box is
        ' blanked here.
        page.Post("txtRequesitionNo", "", "__EVENTTARGET", "BtnSearchTemp")
        Assert.Contains("ShowError('Warning','Enter the Requesition no');", page.Html)
        ' The earlier search's result must still be listed after the warning.
        Assert.Equal({"T-1"}, page.Requisitions())
    End Sub

    <Fact>
    Public Sub NoMatchSaysNoData()
        Dim page As SitePage = SearchByNumber("NONE")
        Assert.Contains("ShowError('Warning','No Data Available ');", page.Html)
        Assert.Empty(page.Requisitions())
    End Sub

    <Fact>
    Public Sub BadDateFailsAndLogs()
        Dim logFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/App_Data/ErrorLog.log")
        ' Taking the log's length first means only text this search appends is checked; a missing
        ' log counts as length zero.
        Dim logged As Long = If(File.Exists(logFile), New FileInfo(logFile).Length, 0)
        ' The first day does not exist in that month, so the from-date cannot parse.
        Assert.Contains("ShowError('Warning','Failed to load List ');", SearchByDates("31/02/2026", "03/03/2026").Html)
        Assert.Contains("Invalid From Date", File.ReadAllText(logFile).Substring(CInt(logged)))
    End Sub

    <Fact>
    Public Sub ShowItemListsItsItemsAndMarksTheRow()
        Dim page As SitePage = SearchByDates("01/03/2026", "03/03/2026")
        ' Sending the button's name with its caption acts as a click on Show Item in the first
        ' row, ctl01.
        page.Post("rptRequestionList$ctl01$btnFindVal", "Show Item")
        Assert.Contains("Paracetamol 500Mg", page.Html)
        Assert.Contains("setactive('rptRequestionList_ctl01_btnFindVal_0');", page.Html)
    End Sub

    <Fact>
    Public Sub FindListsTheItemsOfTheChosenRequisition()
        Dim page As SitePage = SearchByDates("01/03/2026", "03/03/2026")
        ' hdnActive carries the hidden SRC_SLNO of T-2, so btnFind should list that requisition's
        ' items alone.
        page.Post("hdnActive", page.SerialOf("T-2"), "__EVENTTARGET", "btnFind")
        Assert.Contains("Saline", page.Html)
        Assert.DoesNotContain("Paracetamol", page.Html)
    End Sub

    <Fact>
    Public Sub ClearEmptiesBothLists()
        Dim page As SitePage = SearchByDates("01/03/2026", "03/03/2026")
        page.Post("rptRequestionList$ctl01$btnFindVal", "Show Item")
        ' Clear is sent after items are shown so both the requisition list and the item list are
        ' checked as emptied.
        page.Post("__EVENTTARGET", "btnClearTemp")
        Assert.Empty(page.Requisitions())
        Assert.DoesNotContain("Paracetamol", page.Html)
    End Sub
End Class
