Imports Xunit

''' <summary>The page as a person uses it in a browser: Consultation.js joins what they click to the server's jobs.</summary>
<Collection("site")>
Public Class BrowserTests
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    Private Const ListedRefs As String = "Array.from(document.querySelectorAll('[id=rptErxtblerxrefno]')).map(function (l) { return l.textContent; }).join(',')"
    Private Const Message As String = "((document.getElementById('divShowError') || {}).innerText || '')"

    <Fact>
    Public Sub SearchActionButtonEditAndSaveWorkFromTheBrowser()
        Using browser As New HeadlessChromium()
            browser.Navigate(site.BaseUrl & "Login.aspx")
            browser.Evaluate("document.querySelector('[name=counter]').value = 'T1'; document.querySelector('[name=phcode]').value = 'PH1';" &
                             "document.querySelector('[name=hocode]').value = 'HO1'; document.getElementById('signIn').click()")
            browser.WaitFor(ListedRefs & ".split(',').length === 7")

            browser.Evaluate("document.getElementById('txterxrefno').value = '2000012'; document.getElementById('searchBtn').click()")
            browser.WaitFor(ListedRefs & " === '2000012'")

            browser.Evaluate("document.querySelector('[id=rptErxtblnxtact]').click()")
            browser.WaitFor(Message & ".indexOf('Download eRx for eRx 2000012') >= 0")

            browser.Evaluate("document.getElementById('txterxrefno').value = ''; document.getElementById('RefreshBtn').click()")
            browser.WaitFor(ListedRefs & ".split(',').length === 7")
            browser.Evaluate("document.querySelector('[id=btnView]').click()")
            browser.WaitFor("document.getElementById('txtPName').value === 'Test Patient One' && getComputedStyle(document.getElementById('divPriorRequest')).display === 'block'")

            browser.Evaluate("document.getElementById('btSave').click()")
            browser.WaitFor(Message & ".indexOf('Data updated Successfully.') >= 0")
        End Using
    End Sub
End Class
