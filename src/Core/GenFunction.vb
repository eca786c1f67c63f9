Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Shared helpers of the pharmacy pages: session check, client scripts, logging and date text.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request that has no signed-in session to the sign-in page.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session Is Nothing OrElse context.Session.Count = 0 Then
                context.Response.Redirect("~/Login.aspx")
            End If
        End Sub

        ''' <summary>
        ''' Registers a client script with the page's ScriptManager; with addScriptTag it runs once the document is ready.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then
                script = "$(document).ready(function() {   " & script & "});"
            End If
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Guid.NewGuid().ToString("N"), script, True)
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to the site's log file under App_Data.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userName As String, ByVal formName As String)
            Dim folder As String = HttpContext.Current.Server.MapPath("~/App_Data")
            Directory.CreateDirectory(folder)
            Dim entry As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message
            If userName <> "" Then entry &= " User: " & userName
            If formName <> "" Then entry &= " Form: " & formName
            If ex IsNot Nothing Then entry &= Environment.NewLine & ex.ToString()
            SyncLock GetType(GenFunction)
                File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), entry & Environment.NewLine)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Parses the text exactly in the given format; returns False and leaves the date at its least value when it does not fit.
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
