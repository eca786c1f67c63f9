Imports Xunit

''' <summary>The edit dialog of an eRx: its data, its diagnosis rows, its save, its refresh and the allergies.</summary>
<Collection("site")>
Public Class EditDialogTests
    ''' <summary>
    ''' Shared across the "site" collection. Saves here change the data the other tests read.
    ''' </summary>
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>
    ''' Signs in and opens the dialog for that eRx serial. The returned client keeps the page state
    ''' for later postbacks.
    ''' </summary>
    Private Function OpenDialog(ByVal drslno As String) As PageClient
        Dim client As New PageClient(site)
        client.SignIn()
        client.PostBack("btErxEdit", New Dictionary(Of String, String) From {{"hfDignosysDrslno", drslno}})
        Return client
    End Function

    ''' <summary>Fills the diagnosis footer and clicks its add image.</summary>
    Private Shared Function AddRow(ByVal client As PageClient, ByVal description As String, ByVal code As String, ByVal level As String) As String
        ' The description goes to both the visible box and the hidden field the page reads.
        ' FieldName maps the footer ids to their posted names.
        Return client.ClickImage(client.FieldName("imgAdd"), New Dictionary(Of String, String) From {
            {client.FieldName("txtDiagnosis"), description}, {client.FieldName("hidFootDiagnosis"), description},
            {client.FieldName("cmbType"), code}, {client.FieldName("cmbLevel"), level}})
    End Function

    ''' <summary>The value the browser would post for the first field of that ID in a repeater.</summary>
    Private Shared Function FieldValue(ByVal client As PageClient, ByVal id As String) As String
        ' Reads from the client's latest HTML, so it reflects the last postback.
        Return PageClient.FormValues(client.Html)(client.FieldName(id))
    End Function

    <Fact>
    Public Sub EditShowsTheErxsDiagnosesPatientPayerMedicinesAndAllergyLabel()
        ' eRx 11 has one primary and one secondary diagnosis, and its patient has allergies.
        Dim client As PageClient = OpenDialog("11")
        Assert.Equal({"First disease", "Second disease"}, client.LabelTexts("lblDiagDesc"))
        Assert.Equal({"A01", "B02"}, client.LabelTexts("lblCode"))
        Assert.Equal({"PRIMARY", "SECONDARY"}, client.LabelTexts("lblTypeDesc"))
        Assert.Equal("TP000001", client.InputValue("txtPatNo"))
        Assert.Equal("Test Patient One", client.InputValue("txtPName"))
        Assert.Equal("MEM-11", client.InputValue("txtMemberID"))
        Assert.Equal("784-2000-1111111-1", client.InputValue("txtEmiratesID"))
        ' StartsWith because the order date may carry a time after the day.
        Assert.StartsWith("02/01/2026", client.InputValue("txtOrderDate"))
        Assert.Equal("Test Doctor", client.InputValue("txtDoctor"))
        Assert.Equal("Alpha Payer LLC", client.InputValue("txtPayer"))
        Assert.Contains("<label id=""lblErxrefNo"">2000011</label>", client.Html)
        Assert.Equal("Medicine A 10mg", FieldValue(client, "txtMedicine"))
        Assert.Equal("10", FieldValue(client, "txtQty"))
        Assert.Contains("id=""lblAllergyMedicine""", client.Html)
        Assert.Contains("$('#divPriorRequest').css('display', 'block');", client.Html)

        ' eRx 19's patient has no allergies, so the label is absent.
        Assert.DoesNotContain("id=""lblAllergyMedicine""", OpenDialog("19").Html)
    End Sub

    <Fact>
    Public Sub AddRowAddsTheFooterAsARowButNotASecondPrimaryNorTheSameDescription()
        Dim client As PageClient = OpenDialog("11")
        AddRow(client, "Third disease", "C03", "SECONDARY")
        Assert.Equal({"A01", "B02", "C03"}, client.LabelTexts("lblCode"))
        Assert.Equal({"PRIMARY", "SECONDARY", "SECONDARY"}, client.LabelTexts("lblTypeDesc"))

        ' A second PRIMARY and a repeated description are both refused, and the list stays at
        ' three rows.
        Dim html As String = AddRow(client, "Another disease", "D04", "PRIMARY")
        Assert.Contains("ShowError('Warning','Primary Diagnosis already Selected.');", html)
        html = AddRow(client, "Second disease", "B02", "SECONDARY")
        Assert.Contains("ShowError('Warning','Procedure Already added');", html)
        Assert.DoesNotContain("Failed to Add/Remove Diagnosis.", html)
        Assert.Equal({"A01", "B02", "C03"}, client.LabelTexts("lblCode"))
    End Sub

    <Fact>
    Public Sub EditRowLoadsARowIntoTheFooterAndClearTxtEmptiesIt()
        Dim client As PageClient = OpenDialog("11")
        ' Index 1 is the second row, B02.
        client.ClickImage(client.FieldName("imgEdit", 1))
        Assert.Equal("Second disease", FieldValue(client, "txtDiagnosis"))
        Assert.Equal("B02", FieldValue(client, "cmbType"))
        Assert.Equal("SECONDARY", FieldValue(client, "cmbLevel"))

        ' ImageButton4 clears the footer.
        client.ClickImage(client.FieldName("ImageButton4"))
        Assert.Equal("", FieldValue(client, "txtDiagnosis"))
        Assert.Equal("", FieldValue(client, "cmbType"))
    End Sub

    <Fact>
    Public Sub DeleteRowDropsAnUnsavedRowAndHidesASavedOne()
        Dim client As PageClient = OpenDialog("11")
        AddRow(client, "Third disease", "C03", "SECONDARY")
        ' Index 2 is the unsaved added row, which is dropped. Index 1 is a saved row, which is
        ' hidden. Neither is listed afterwards.
        client.ClickImage(client.FieldName("imgDelete", 2))
        Assert.Equal({"A01", "B02"}, client.LabelTexts("lblCode"))
        client.ClickImage(client.FieldName("imgDelete", 1))
        Assert.Equal({"A01"}, client.LabelTexts("lblCode"))
    End Sub

    <Fact>
    Public Sub SaveWarnsOnMissingOrWrongInput()
        ' Each key is "field|value", split on '|'. Every case opens a fresh dialog so one warning
        ' cannot carry into the next.
        Dim cases As New Dictionary(Of String, String) From {
            {"txtQty|0", "Quantity not entered"},
            {"txtRate|0", "M.R.P should be greater than Zero,Please Check Purchase"},
            {"txtMedicine|", "Medicine not Selected"},
            {"txtDays|", "Days not Specified"}}
        For Each item In cases
            Dim parts As String() = item.Key.Split("|"c)
            Dim client As PageClient = OpenDialog("11")
            Dim html As String = client.PostBack("bterxDiagnosisSave", New Dictionary(Of String, String) From {{client.FieldName(parts(0)), parts(1)}})
            Assert.Contains("ShowError('Warning','" & item.Value & "');", html)
            Assert.DoesNotContain("Data updated Successfully.", html)
        Next
        Dim withoutCode As PageClient = OpenDialog("11")
        ' A row added without a code makes the save stop at "Diagnosis Not Selected".
        AddRow(withoutCode, "", "", "SECONDARY")
        Assert.Contains("ShowError('Warning','Diagnosis Not Selected');", withoutCode.PostBack("bterxDiagnosisSave"))

        ' eRx 20 has no primary diagnosis.
        Assert.Contains("ShowError('Warning','Primary Diagnosis Not Selected');", OpenDialog("20").PostBack("bterxDiagnosisSave"))
        Dim wrongQuantity As PageClient = OpenDialog("11")
        ' A quantity of "ten" makes the save fail. The count that follows shows eRx 11's two
        ' diagnoses survived the failed save.
        Dim failed As String = wrongQuantity.PostBack("bterxDiagnosisSave", New Dictionary(Of String, String) From {{wrongQuantity.FieldName("txtQty"), "ten"}})
        Assert.Contains("ShowError('Error','Failed to update Data.');", failed)
        Assert.DoesNotContain("Data updated Successfully.", failed)
        Assert.Equal(2, site.Query("SELECT * FROM ERX_DIAGNOSIS WHERE DR_SLNO = 11").Rows.Count)
    End Sub

    <Fact>
    Public Sub SaveWritesTheDiagnosesAndMedicineLinesAsPosted()
        ' On eRx 19, C03 is added and the second row, a saved one, is deleted, leaving A01 primary
        ' and C03 secondary.
        Dim client As PageClient = OpenDialog("19")
        AddRow(client, "Third disease", "C03", "SECONDARY")
        client.ClickImage(client.FieldName("imgDelete", 1))
        ' Index 0 is the first medicine line and index 1 the second. The second line gets only a
        ' new rate.
        Dim html As String = client.PostBack("bterxDiagnosisSave", New Dictionary(Of String, String) From {
            {client.FieldName("txtQty", 0), "12"}, {client.FieldName("txtRate", 0), "3.5"}, {client.FieldName("txtDays", 0), "6"},
            {client.FieldName("txtDosage", 0), "6 days"}, {client.FieldName("txtFrequency", 0), "thrice a day"},
            {client.FieldName("txtDiscPerc", 0), "5"}, {client.FieldName("txtRate", 1), "1.25"}})
        Assert.Contains("ShowError('Success', 'Data updated Successfully.');", html)

        Dim diagnoses = site.Query("SELECT DIA_CODE, DIA_TYPE FROM ERX_DIAGNOSIS WHERE DR_SLNO = 19 ORDER BY DIA_TYPE, DIA_CODE").Rows
        Assert.Equal({"A01|1", "C03|2"}, diagnoses.Cast(Of Data.DataRow)().Select(Function(r) r(0) & "|" & r(1)).ToArray())
        Dim lines = site.Query("SELECT IT_CODE, DRN_QTY, ITN_RATE, PTN_DISPER, DOSAGE, DURATION, DAYS FROM ERX_MEDICINE WHERE DR_SLNO = 19 ORDER BY IT_CODE").Rows
        ' txtFrequency lands in DOSAGE and txtDosage in DURATION, as the values read back show.
        Assert.Equal({"ITA", "12", "3.5", "5", "thrice a day", "6 days", "6"}, lines(0).ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)).ToArray())
        Assert.Equal(1.25, CDbl(lines(1)("ITN_RATE")))
        ' The second line's quantity was not posted, so it keeps its 20.
        Assert.Equal(20.0, CDbl(lines(1)("DRN_QTY")))
    End Sub

    <Fact>
    Public Sub RefreshAfterDownloadReloadsTheListAndTheDialog()
        Dim client As PageClient = OpenDialog("11")
        ' The reference number filters the list to one eRx, and the dialog is reloaded from the
        ' database, so the blanked name comes back.
        Dim html As String = client.PostBack("btnRefreshDownload", New Dictionary(Of String, String) From {{"txterxrefno", "2000012"}, {"txtPName", ""}})
        Assert.Equal({"2000012"}, OpenAndSearchTests.ErxRefs(html))
        Assert.Equal("Test Patient One", client.InputValue("txtPName"))
        Assert.Equal({"A01", "B02"}, client.LabelTexts("lblCode"))
        Assert.Contains("$('#divPriorRequest').css('display', 'block');", html)
    End Sub

    <Fact>
    Public Sub AllergiesListThePatientsAllergicMedicines()
        Dim client As PageClient = OpenDialog("11")
        ' eRx 11's patient lists the medicine, its generic name and the other allergy.
        Dim html As String = client.PostBack("btAllergicMed")
        Assert.Contains("<label id=""lblMedDesc"">Penicillin V 250mg</label>", html)
        Assert.Contains("<label id=""lblGenDesc"">Phenoxymethylpenicillin</label>", html)
        Assert.Contains("<label id=""lblotherallergy"">Dust</label>", html)
        Assert.Contains("AllergicMedicine();", html)

        ' eRx 19's patient has no allergies, so the script that shows the list is not registered.
        Assert.DoesNotContain("AllergicMedicine();", OpenDialog("19").PostBack("btAllergicMed"))
    End Sub
End Class
