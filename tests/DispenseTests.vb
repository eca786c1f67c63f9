Imports Xunit

''' <summary>Finding a dispense to cancel, and recording an eRx's dispense.</summary>
<Collection("site")>
Public Class DispenseTests
    ''' <summary>
    ''' Shared across the "site" collection, so the tests see the same database.
    ''' </summary>
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    <Fact>
    Public Sub CancelDispenseListsTheErxsBillsAndBindGridEmptiesThem()
        Dim client As New PageClient(site)
        client.SignIn()
        ' The spaces around the reference number show it is trimmed before the lookup. The regex
        ' checks the row's cells: bill number, patient number, name, reference and amount 40.
        Dim html As String = client.PostBack("btnERXCancelDispense", New Dictionary(Of String, String) From {{"txtErxRefNoCancel", " 2000015 "}})
        Assert.Matches("CS-15\s*</td><td>\s*TP000002\s*</td><td>\s*Test Patient Two\s*</td><td>\s*2000015\s*</td><td[^>]*>\s*40\s", html)
        ' The hidden fields carry the eRx's patient number, upload id, reference and serial for
        ' the later cancel.
        Assert.Equal("TP000002", client.InputValue("hfptno"))
        Assert.Equal("1105", client.InputValue("hiderxupid"))
        Assert.Equal("2000015", client.InputValue("hidrefno"))
        Assert.Equal("15", client.InputValue("hiddrslno"))
        Assert.Contains("$('#divCancelDispense').css('display', 'block');", html)

        ' btbindgrid empties the grid, and searching 2000012 lists no CR-13 row.
        Assert.DoesNotContain("CS-15", client.PostBack("btbindgrid"))
        Assert.DoesNotContain("CR-13", client.PostBack("btnERXCancelDispense", New Dictionary(Of String, String) From {{"txtErxRefNoCancel", "2000012"}}))
    End Sub

    <Fact>
    Public Sub UpdateDispenseStatusRecordsTheErxsDispense()
        Dim client As New PageClient(site)
        client.SignIn()
        ' Only hidrefno is posted. 2000015 staying 'N' shows that only the eRx with that reference
        ' was stamped.
        client.PostBack("btnUpdateDispense", New Dictionary(Of String, String) From {{"hidrefno", "2000014"}})
        Dim rows = site.Query("SELECT ERXREFNO, DRC_DISPENSED, DRD_DISPENSED FROM ERX WHERE ERXREFNO IN ('2000014', '2000015') ORDER BY ERXREFNO").Rows
        Assert.Equal("Y", rows(0)("DRC_DISPENSED"))
        Assert.False(IsDBNull(rows(0)("DRD_DISPENSED")))
        Assert.Equal("N", rows(1)("DRC_DISPENSED"))
    End Sub
End Class
