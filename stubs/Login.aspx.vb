' Stand-in for the pharmacy's sign-in service, which this commit does not hold: it checks no password.
' It puts the counter, the pharmacy code and the head-office code that the eRx linking page reads into the
' session and goes on to that page.
Public Class Login
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Request.HttpMethod = "POST" AndAlso Request.Form("counter") <> "" Then
            Session("PHCounter") = Request.Form("counter").Trim()
            Session("PHCode") = Request.Form("phcode").Trim()
            Session("HoCode") = Request.Form("hocode").Trim()
            Response.Redirect("~/Pharmacy/ErxLinking.aspx")
        End If
    End Sub
End Class
