Imports Xunit

''' <summary>The page's WebMethods, posted as JSON with {"paramData": {...}} as the browser's script does.</summary>
<Collection("site")>
Public Class WebMethodTests
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>
    ''' Pairs alternate key and value, so ("drslno", "12") becomes {"drslno": "12"}; an odd count
    ''' throws on pairs(i + 1), and a repeated key keeps its last value.
    ''' </summary>
    Private Function CallMethod(ByVal name As String, ByVal ParamArray pairs As String()) As Dictionary(Of String, Object)
        Dim paramData As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            paramData(pairs(i)) = pairs(i + 1)
        Next
        ' A new PageClient is built for every call, sharing only the fixture, so calls carry no
        ' state between them.
        Return New PageClient(site).CallWebMethod(name, paramData)
    End Function

    <Fact>
    Public Sub RateUpdationCountsTheLinesWithoutARate()
        ' Every reply value is compared as a string, so "12" and "1" must match the returned text
        ' exactly.
        Dim result = CallMethod("RateUpdation", "drslno", "12")
        Assert.Equal("True", result("success"))
        Assert.Equal("12", result("gsdrslno"))
        Assert.Equal("1", result("count"))
        Assert.Equal("False", CallMethod("RateUpdation", "drslno", "11")("success"))
        ' An empty drslno yields "undefined" rather than "False".
        Assert.Equal("undefined", CallMethod("RateUpdation", "drslno", "")("success"))
    End Sub

    <Fact>
    Public Sub CheckErxMedicineReturnStatusIsTrueOnceTheBillsMedicineCameBack()
        Dim result = CallMethod("CheckErxMedicineReturnStatus", "erxrefno", "2000013", "ptno", "TP000002")
        Assert.Equal("31", result("bmcslno"))
        Assert.Equal("True", result("success"))
        ' Same patient, other erx number: it still returns its own bmcslno (32) but success is
        ' "False".
        result = CallMethod("CheckErxMedicineReturnStatus", "erxrefno", "2000015", "ptno", "TP000002")
        Assert.Equal("32", result("bmcslno"))
        Assert.Equal("False", result("success"))
        ' The erx number that succeeds for TP000002 fails for another patient.
        Assert.Equal("False", CallMethod("CheckErxMedicineReturnStatus", "erxrefno", "2000013", "ptno", "TP000001")("success"))
        Assert.Equal("False", CallMethod("CheckErxMedicineReturnStatus", "erxrefno", "", "ptno", "TP000002")("success"))
    End Sub

    <Fact>
    Public Sub CheckErxUpdateStatusIsTrueOnlyWithoutCashOrCreditBills()
        ' The success reply here is lowercase "true", unlike the "False" replies, so casing
        ' matters.
        Assert.Equal("true", CallMethod("CheckErxUpdateStatus", "erxrefno", "2000012")("success"))
        Assert.Equal("False", CallMethod("CheckErxUpdateStatus", "erxrefno", "2000015")("success"))
        Assert.Equal("False", CallMethod("CheckErxUpdateStatus", "erxrefno", "2000013")("success"))
        Assert.Equal("False", CallMethod("CheckErxUpdateStatus", "erxrefno", "")("success"))
    End Sub
End Class
