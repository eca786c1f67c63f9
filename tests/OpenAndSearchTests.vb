Imports System.Net
Imports Xunit

''' <summary>
''' Every class in the "site" collection shares one SiteFixture, so the site is started once, and
''' xUnit runs these classes one after another.
''' </summary>
<Collection("site")>
Public Class OpenAndSearchTests
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    <Fact>
    Public Sub WithoutSignInThePageSendsTheBrowserToLogin()
        ' PageClient does not follow redirects, so the 302 to the login page is seen as it is.
        Dim response = New PageClient(site).Get(PageClient.PagePath)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.EndsWith("/Login.aspx", response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub SignedInThePageShowsTheCounterDateInsurancesAndTheLastFiveDaysOfThePharmacysErx()
        Dim client As New PageClient(site)
        Dim html As String = client.SignIn()
        ' The page's working date is tomorrow, while the from date is five days back from today;
        ' all dates are compared as dd/MM/yyyy.
        Dim workingDate As Date = Date.Today.AddDays(1)
        Assert.Equal(workingDate.ToString("dd/MM/yyyy"), client.InputValue("hidcurdate"))
        Assert.Equal(workingDate.ToString("dd/MM/yyyy"), client.InputValue("txtToDate"))
        Assert.Equal(Date.Today.AddDays(-5).ToString("dd/MM/yyyy"), client.InputValue("txtFromDate"))
        Assert.Contains("<option value=""INS1"">Alpha Insurance</option>", html)
        Assert.Contains("<option value=""INS2"">Beta Insurance</option>", html)
        ' The seven references appear in the order the page renders them; the Clear test relies on
        ' the same count of seven.
        Assert.Equal({"2000011", "2000019", "2000016", "2000012", "2000013", "2000014", "2000015"}, ErxRefs(html))
    End Sub

    <Fact>
    Public Sub SearchFindsTheRowsThatMeetEveryFilterAndOneThatFindsNothingSaysSo()
        Dim client As New PageClient(site)
        client.SignIn()
        Dim html As String = client.PostBack("aspsearchBtn", New Dictionary(Of String, String) From {{"txterxrefno", "2000013"}})
        Assert.Equal({"2000013"}, ErxRefs(html))
        Assert.DoesNotContain("Record not found.", html)

        ' A reference that matches nothing leaves no rows and adds the ShowError warning script to
        ' the page.
        html = client.PostBack("aspsearchBtn", New Dictionary(Of String, String) From {{"txterxrefno", "2000017"}})
        Assert.Empty(ErxRefs(html))
        Assert.Contains("ShowError('Warning', 'Record not found.');", html)

        ' PostBack starts from the last page's form values, which still hold 2000017, so the
        ' reference is cleared here for the status and insurance filters to apply alone.
        html = client.PostBack("aspsearchBtn", New Dictionary(Of String, String) From {{"txterxrefno", ""}, {"cmbStatus", "Update Dispense"}, {"cmbInsurance", "INS2"}})
        Assert.Equal({"2000013"}, ErxRefs(html))
    End Sub

    <Fact>
    Public Sub ClearResetsTheFiltersAndDatesAndReloadsTheList()
        Dim client As New PageClient(site)
        client.SignIn()
        client.PostBack("aspsearchBtn", New Dictionary(Of String, String) From {
            {"txterxrefno", "2000012"}, {"cmbStatus", "Download eRx"}, {"cmbInsurance", "INS2"}, {"txtFromDate", "01/01/2026"}})
        ' Clear follows a search with all four filters set; each filter must come back empty, the
        ' from date must reset, and the full seven-row list must return.
        Dim html As String = client.PostBack("btnClear")
        Assert.Equal("", client.InputValue("txterxrefno"))
        ' For a select, FormValues reports the selected option's value, or the first option's
        ' value when none is selected.
        Assert.Equal("", PageClient.FormValues(html)("cmbStatus"))
        Assert.Equal("", PageClient.FormValues(html)("cmbInsurance"))
        Assert.Equal(Date.Today.AddDays(-5).ToString("dd/MM/yyyy"), client.InputValue("txtFromDate"))
        Assert.Equal(7, ErxRefs(html).Length)
    End Sub

    ''' <summary>
    ''' Returns the text of each rptErxtblerxrefno label in document order, or an empty array when
    ''' the page shows no rows.
    ''' </summary>
    Friend Shared Function ErxRefs(ByVal html As String) As String()
        Return Text.RegularExpressions.Regex.Matches(html, "<label id=""rptErxtblerxrefno"">([^<]*)</label>") _
            .Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function
End Class
