Imports Xunit

''' <summary>The page as a person uses it in a browser: Consultation.js joins what they click to the server's jobs.</summary>
<Collection("site")>
Public Class BrowserTests
    ''' <summary>
    ''' Shared across the "site" collection, so these tests use one running site and its database.
    ''' </summary>
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ''' <summary>
    ''' The repeater renders the same id on every row, hence the attribute selector. The reference
    ''' numbers are joined with commas.
    ''' </summary>
    Private Const ListedRefs As String = "Array.from(document.querySelectorAll('[id=rptErxtblerxrefno]')).map(function (l) { return l.textContent; }).join(',')"
    ''' <summary>
    ''' Falls back to "" when divShowError is absent, so indexOf never runs on null.
    ''' </summary>
    Private Const Message As String = "((document.getElementById('divShowError') || {}).innerText || '')"
    Private Const DialogOpen As String = "getComputedStyle(document.getElementById('divPriorRequest')).display === 'block'"

    Private Sub SignIn(ByVal browser As HeadlessChromium)
        browser.Navigate(site.BaseUrl & "Login.aspx")
        browser.Evaluate("document.querySelector('[name=counter]').value = 'T1'; document.querySelector('[name=phcode]').value = 'PH1';" &
                         "document.querySelector('[name=hocode]').value = 'HO1'; document.getElementById('signIn').click()")
        ' Seven listed eRx is the signed-in starting list.
        browser.WaitFor(ListedRefs & ".split(',').length === 7")
    End Sub

    <Fact>
    Public Sub SearchActionButtonEditAndSaveWorkFromTheBrowser()
        Using browser As New HeadlessChromium()
            SignIn(browser)
            browser.Evaluate("document.getElementById('txterxrefno').value = '2000012'; document.getElementById('searchBtn').click()")
            browser.WaitFor(ListedRefs & " === '2000012'")

            ' Clicks the next-action button of the only listed row and expects a message naming
            ' that eRx.
            browser.Evaluate("document.querySelector('[id=rptErxtblnxtact]').click()")
            browser.WaitFor(Message & ".indexOf('Download eRx for eRx 2000012') >= 0")

            ' Clearing the reference number and refreshing brings back all seven before the first
            ' row is opened.
            browser.Evaluate("document.getElementById('txterxrefno').value = ''; document.getElementById('RefreshBtn').click()")
            browser.WaitFor(ListedRefs & ".split(',').length === 7")
            browser.Evaluate("document.querySelector('[id=btnView]').click()")
            browser.WaitFor("document.getElementById('txtPName').value === 'Test Patient One' && " & DialogOpen)

            browser.Evaluate("document.getElementById('btSave').click()")
            browser.WaitFor(Message & ".indexOf('Data updated Successfully.') >= 0")
        End Using
    End Sub

    <Fact>
    Public Sub F10ListsTheAllergiesAndATypedDiagnosisKeepsItsDescription()
        Const Allergies As String = "getComputedStyle(document.getElementById('divAllergicMedicine')).display === 'block' && " &
            "document.getElementById('divAllergicMedicine').innerText.indexOf('Penicillin V 250mg') >= 0"
        ' The array holds id/value pairs, and only even indexes act. The input event lets the
        ' page's scripts see the typed value. [id$=_x] finds the footer controls by the end of
        ' their ids.
        Const TypeDiagnosis As String = "['txtDiagnosis', 'Typed disease', 'cmbType', 'T01'].forEach(function (v, i, a) { if (i % 2) return; " &
            "var box = document.querySelector('[id$=_' + v + ']'); box.value = a[i + 1]; box.dispatchEvent(new Event('input', { bubbles: true })); });" &
            "document.querySelector('[id$=_cmbLevel]').value = 'SECONDARY'; document.querySelector('[id$=_imgAdd]').click()"
        Using browser As New HeadlessChromium()
            SignIn(browser)
            browser.Evaluate("document.querySelector('[id=btnView]').click()")
            browser.WaitFor("document.getElementById('txtPName').value === 'Test Patient One' && " & DialogOpen)
            ' True.Equals treats any non-boolean result as "not shown".
            Assert.False(True.Equals(browser.Evaluate(Allergies)))

            ' 121 is the key code of F10.
            browser.PressKey("F10", 121)
            browser.WaitFor(Allergies & " && " & DialogOpen)

            browser.Evaluate(TypeDiagnosis)
            browser.WaitFor("Array.from(document.querySelectorAll('[id*=_lblDiagDesc_]')).map(function (l) { return l.textContent.trim(); })" &
                            ".join(',') === 'First disease,Second disease,Typed disease'")
            ' The same description a second time is refused with a warning.
            browser.Evaluate(TypeDiagnosis)
            browser.WaitFor(Message & ".indexOf('Procedure Already added') >= 0")
        End Using
    End Sub
End Class
