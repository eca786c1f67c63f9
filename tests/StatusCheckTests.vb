Imports Xunit

''' <summary>The row buttons' server side: each checks the eRx's current status (hiderxupid) before its next step.</summary>
<Collection("site")>
Public Class StatusCheckTests
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>
    ''' A fresh client signs in and posts the button back with the status id in hiderxupid. The
    ''' reference also acts as a search filter, so a given reference limits the rebound list to that
    ''' row, while the default "" clears the filter.
    ''' </summary>
    Private Function Click(ByVal button As String, ByVal erxUpId As String, Optional ByVal erxRef As String = "") As String
        Dim client As New PageClient(site)
        client.SignIn()
        Return client.PostBack(button, New Dictionary(Of String, String) From {{"hiderxupid", erxUpId}, {"txterxrefno", erxRef}})
    End Function

    <Fact>
    Public Sub SendPaRequestGoesOnForItsStatusAndWarnsOtherwiseThenBindsTheListAgain()
        ' For status id 1101, sendPA is scheduled on document ready, and the list is bound again
        ' filtered to 2000011.
        Dim html As String = Click("aspsendPABtn", "1101", "2000011")
        Assert.Contains("$(document).ready(function() {   sendPA();});", html)
        Assert.Equal({"2000011"}, OpenAndSearchTests.ErxRefs(html))

        ' Id 1106 gets the "already Cancelled" warning. Id 1102, and an id such as 9999 that the
        ' check does not accept, get "Status changed" and no sendPA.
        Assert.Contains("ShowError('Warning', 'eRx Request already Cancelled');", Click("aspsendPABtn", "1106"))
        html = Click("aspsendPABtn", "1102")
        Assert.Contains("ShowError('Warning', 'Status changed');", html)
        Assert.DoesNotContain("sendPA();", html)
        Assert.Contains("ShowError('Warning', 'Status changed');", Click("aspsendPABtn", "9999"))
    End Sub

    <Fact>
    Public Sub DownloadErxGoesOnForItsStatus()
        ' Each button goes on for one status id and stops for another: download goes on for 1102
        ' but not 1101, and update dispense goes on for 1103 but not 1104.
        Assert.Contains("downloadERX();", Click("aspdownloadERXBtn", "1102"))
        Assert.DoesNotContain("downloadERX();", Click("aspdownloadERXBtn", "1101"))
    End Sub

    <Fact>
    Public Sub UpdateDispenseGoesOnForItsStatus()
        Assert.Contains("updatedispnc();", Click("aspupadetDispnBtn", "1103"))
        Assert.DoesNotContain("updatedispnc();", Click("aspupadetDispnBtn", "1104"))
    End Sub

    <Fact>
    Public Sub WaitingForAuthUpdatesTheDispenseOrAsksForANewAuthenticationThenSearches()
        ' Id 1103 updates the dispense and searches for 2000013, while 1104 schedules
        ' GetNewAuthentication instead.
        Dim html As String = Click("aspWaitngForAuthBtn", "1103", "2000013")
        Assert.Contains("updatedispnc();", html)
        Assert.Equal({"2000013"}, OpenAndSearchTests.ErxRefs(html))
        html = Click("aspWaitngForAuthBtn", "1104")
        Assert.DoesNotContain("updatedispnc();", html)
        Assert.Contains("$(document).ready(function() {   GetNewAuthentication();});", html)
    End Sub

    <Fact>
    Public Sub RemoveGoesOnForAnyStatusButCancelled()
        ' Id 1105 goes on to removeUpdatedStat. Id 1106 gets only the cancelled warning, with no
        ' "Record not found." message even though 2000017 is in the search.
        Assert.Contains("removeUpdatedStat();", Click("aspremoveBtn", "1105"))
        Dim html As String = Click("aspremoveBtn", "1106", "2000017")
        Assert.Contains("ShowError('Warning', 'eRx Request already Cancelled');", html)
        Assert.DoesNotContain("removeUpdatedStat();", html)
        Assert.DoesNotContain("Record not found.", html)
    End Sub

    <Fact>
    Public Sub BillNowGoesOnForItsStatus()
        ' btnStatusCheck carries bill now: 1105 goes on to billNow, while 1103 gets "Status
        ' changed".
        Assert.Contains("billNow();", Click("btnStatusCheck", "1105"))
        Assert.Contains("ShowError('Warning', 'Status changed');", Click("btnStatusCheck", "1103"))
    End Sub
End Class
