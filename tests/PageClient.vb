Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization

''' <summary>
''' A browser's part over HTTP: it keeps the session cookie, posts the form back as __doPostBack does
''' (__EVENTTARGET, __VIEWSTATE and the form's fields) and calls the page's WebMethods as JSON.
''' </summary>
Public Class PageClient
    Public Const PagePath As String = "Pharmacy/ErxLinking.aspx"
    Private ReadOnly http As HttpClient

    ''' <summary>The last page the client received.</summary>
    Public Property Html As String

    Public Sub New(ByVal site As SiteFixture)
        Dim handler As New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False}
        http = New HttpClient(handler) With {.BaseAddress = New Uri(site.BaseUrl), .Timeout = TimeSpan.FromSeconds(60)}
    End Sub

    Public Function [Get](ByVal path As String) As HttpResponseMessage
        Return http.GetAsync(path).Result
    End Function

    ''' <summary>Signs in at the stand-in Login.aspx and opens the eRx linking page.</summary>
    Public Function SignIn(Optional ByVal counter As String = "T1", Optional ByVal phCode As String = "PH1", Optional ByVal hoCode As String = "HO1") As String
        Dim form As New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"counter", counter}, {"phcode", phCode}, {"hocode", hoCode}})
        Dim response As HttpResponseMessage = http.PostAsync("Login.aspx", form).Result
        If response.StatusCode <> HttpStatusCode.Found Then Throw New InvalidOperationException("sign-in answered " & response.StatusCode)
        Html = [Get](PagePath).Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>Posts the form back with target as __EVENTTARGET; fields replace or add form values.</summary>
    Public Function PostBack(ByVal target As String, Optional ByVal fields As Dictionary(Of String, String) = Nothing) As String
        Dim values As Dictionary(Of String, String) = FormValues(Html)
        values("__EVENTTARGET") = target
        values("__EVENTARGUMENT") = ""
        If fields IsNot Nothing Then
            For Each field In fields
                values(field.Key) = field.Value
            Next
        End If
        Dim response As HttpResponseMessage = http.PostAsync(PagePath, New FormUrlEncodedContent(values)).Result
        Html = response.Content.ReadAsStringAsync().Result
        If response.StatusCode <> HttpStatusCode.OK Then Throw New InvalidOperationException("postback answered " & response.StatusCode & ": " & Html)
        Return Html
    End Function

    ''' <summary>Clicks an image button as the browser submits it: its name with the click's x and y.</summary>
    Public Function ClickImage(ByVal name As String, Optional ByVal fields As Dictionary(Of String, String) = Nothing) As String
        Dim values As New Dictionary(Of String, String) From {{name & ".x", "4"}, {name & ".y", "4"}}
        If fields IsNot Nothing Then
            For Each field In fields
                values(field.Key) = field.Value
            Next
        End If
        Return PostBack("", values)
    End Function

    ''' <summary>Calls a WebMethod of the page with {"paramData": {...}} and returns its "d".</summary>
    Public Function CallWebMethod(ByVal name As String, ByVal paramData As Dictionary(Of String, String)) As Dictionary(Of String, Object)
        Dim serializer As New JavaScriptSerializer()
        Dim body As New StringContent(serializer.Serialize(New Dictionary(Of String, Object) From {{"paramData", paramData}}), Encoding.UTF8, "application/json")
        Dim response As HttpResponseMessage = http.PostAsync(PagePath & "/" & name, body).Result
        Dim text As String = response.Content.ReadAsStringAsync().Result
        If response.StatusCode <> HttpStatusCode.OK Then Throw New InvalidOperationException(name & " answered " & response.StatusCode & ": " & text)
        Return CType(serializer.Deserialize(Of Dictionary(Of String, Object))(text)("d"), Dictionary(Of String, Object))
    End Function

    ''' <summary>The value of the input whose id is given, as the page last rendered it.</summary>
    Public Function InputValue(ByVal id As String) As String
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim attributes = ParseAttributes(input.Value)
            If attributes.ContainsKey("id") AndAlso attributes("id") = id Then
                Return If(attributes.ContainsKey("value"), attributes("value"), "")
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>The name of the index-th form field named ...$id, as in a repeater's rows.</summary>
    Public Function FieldName(ByVal id As String, Optional ByVal index As Integer = 0) As String
        Return Regex.Matches(Html, "<(?:input|select)\b[^>]*\bname=""([^""]*\$" & id & ")""").Cast(Of Match)().ElementAt(index).Groups(1).Value
    End Function

    ''' <summary>The texts of the labels (spans) of a repeater whose ID is id, in the order shown.</summary>
    Public Function LabelTexts(ByVal id As String) As String()
        Return Regex.Matches(Html, "<span id=""[^""]*_" & id & "_\d+"">([^<]*)</span>").Cast(Of Match)().Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
    End Function

    ''' <summary>The values the browser would submit: inputs that are not buttons, and each select's chosen option.</summary>
    Public Shared Function FormValues(ByVal html As String) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(html, "<input\b[^>]*>")
            Dim attributes = ParseAttributes(input.Value)
            Dim type As String = If(attributes.ContainsKey("type"), attributes("type").ToLowerInvariant(), "text")
            If Not attributes.ContainsKey("name") OrElse {"button", "submit", "image", "reset"}.Contains(type) Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not attributes.ContainsKey("checked") Then Continue For
            values(attributes("name")) = If(attributes.ContainsKey("value"), attributes("value"), "")
        Next
        For Each selectTag As Match In Regex.Matches(html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim attributes = ParseAttributes("<x " & selectTag.Groups(1).Value & ">")
            If Not attributes.ContainsKey("name") Then Continue For
            Dim options = Regex.Matches(selectTag.Groups(2).Value, "<option\b[^>]*>").Cast(Of Match)().Select(Function(o) ParseAttributes(o.Value)).ToList()
            Dim chosen = If(options.FirstOrDefault(Function(o) o.ContainsKey("selected")), options.FirstOrDefault())
            If chosen IsNot Nothing Then values(attributes("name")) = If(chosen.ContainsKey("value"), chosen("value"), "")
        Next
        Return values
    End Function

    Private Shared Function ParseAttributes(ByVal tag As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each attribute As Match In Regex.Matches(tag, "([\w:.$-]+)\s*=\s*(?:""([^""]*)""|'([^']*)')")
            result(attribute.Groups(1).Value) = WebUtility.HtmlDecode(attribute.Groups(2).Value & attribute.Groups(3).Value)
        Next
        Return result
    End Function
End Class
