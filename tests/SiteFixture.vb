Imports System.Data
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' The site as a user starts it (host/start.sh: nginx and mono-fastcgi-server4) on free loopback ports, serving a
''' copy of the built src/ whose database is made fresh from src/Domain/Schema.sql and TestRows.sql.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' BaseUrl ends with a slash, so relative paths such as Login.aspx resolve under it.
    ''' </summary>
    Public ReadOnly BaseUrl As String
    Private ReadOnly siteRoot As String
    ''' <summary>
    ''' The setsid process, whose id Dispose uses as the process group to signal.
    ''' </summary>
    Private ReadOnly host As Process

    Public Sub New()
        ' Two levels above the test binaries is taken as the folder holding src, tests and host.
        Dim top As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))
        siteRoot = Path.Combine(Path.GetTempPath(), "erx-site-" & Guid.NewGuid().ToString("N"))
        ' Both "img" and "Img" are copied because paths on Linux are case sensitive.
        For Each folder As String In {"bin", "Pharmacy", "jqueryui", "img", "Img", "node_modules"}
            CopyFolder(Path.Combine(top, "src", folder), Path.Combine(siteRoot, folder))
        Next
        For Each name As String In {"web.config", "PrecompiledApp.config", "Login.aspx"}
            File.Copy(Path.Combine(top, "src", name), Path.Combine(siteRoot, name))
        Next
        ' SQLite creates the database file but not its folder, so App_Data must exist before the
        ' connection opens.
        Directory.CreateDirectory(Path.Combine(siteRoot, "App_Data"))
        Using connection As New SqliteConnection("Data Source=" & DatabasePath)
            connection.Open()
            ' Schema.sql runs before TestRows.sql, because the rows need the tables to exist.
            For Each script As String In {Path.Combine(top, "src", "Domain", "Schema.sql"), Path.Combine(top, "tests", "TestRows.sql")}
                Using cmd As New SqliteCommand(File.ReadAllText(script), connection)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using

        Dim httpPort As Integer = FreePort()
        ' setsid gives start.sh its own session, so the kill in Dispose reaches nginx and the
        ' fastcgi server along with it. The script's output goes to a log file beside siteRoot.
        Dim info As New ProcessStartInfo("setsid", "bash -c 'exec bash """ & Path.Combine(top, "host", "start.sh") & """ > """ & siteRoot & "-run.log"" 2>&1'")
        info.UseShellExecute = False
        ' start.sh receives the site folder, its run folder and both ports through the
        ' environment.
        info.EnvironmentVariables("SITE_ROOT") = siteRoot
        info.EnvironmentVariables("RUN_DIR") = siteRoot & "-run"
        info.EnvironmentVariables("HTTP_PORT") = httpPort.ToString()
        info.EnvironmentVariables("FCGI_PORT") = FreePort().ToString()
        host = Process.Start(info)
        ' BaseUrl must be set before WaitUntilServing, which requests it.
        BaseUrl = "http://127.0.0.1:" & httpPort & "/"
        WaitUntilServing()
    End Sub

    Private ReadOnly Property DatabasePath As String
        Get
            Return Path.Combine(siteRoot, "App_Data", "pharmacy.db")
        End Get
    End Property

    ''' <summary>Reads the site's database, to see what a job wrote.</summary>
    Public Function Query(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
        ' Each value is bound as @p0, @p1 and so on, in order: Query("... where a=@p0 and b=@p1",
        ' 5, "x") binds 5 and "x". Each call opens its own connection, so it sees what the site
        ' has committed.
        Dim table As New DataTable
        Using connection As New SqliteConnection("Data Source=" & DatabasePath), cmd As New SqliteCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            connection.Open()
            table.Load(cmd.ExecuteReader())
        End Using
        Return table
    End Function

    Private Sub WaitUntilServing()
        ' Login.aspx is polled every 500 ms. Refused connections and error statuses (GetResponse
        ' throws WebException for both) are retried until 90 s have passed; after that the filter
        ' no longer matches, the exception escapes, and the fixture fails.
        Dim deadline As Date = Date.Now.AddSeconds(90)
        Do
            Try
                Dim request As HttpWebRequest = CType(WebRequest.Create(BaseUrl & "Login.aspx"), HttpWebRequest)
                request.Timeout = 30000
                Using response As WebResponse = request.GetResponse()
                    Return
                End Using
            Catch ex As WebException When Date.Now < deadline
                Threading.Thread.Sleep(500)
            End Try
        Loop
    End Sub

    Private Shared Function FreePort() As Integer
        ' Binding to port 0 makes the OS choose a free port. The listener is stopped right away so
        ' the site can bind that port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Private Shared Sub CopyFolder(ByVal source As String, ByVal target As String)
        Directory.CreateDirectory(target)
        For Each file As String In Directory.GetFiles(source)
            IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)))
        Next
        For Each folder As String In Directory.GetDirectories(source)
            CopyFolder(folder, Path.Combine(target, Path.GetFileName(folder)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The negative id signals the whole process group, and "--" stops kill from reading it as
        ' an option.
        Process.Start(New ProcessStartInfo("kill", "-TERM -- -" & host.Id) With {.UseShellExecute = False}).WaitForExit()
        ' After up to 10 s for the host to end, the site copy, its run folder and its log are
        ' removed.
        host.WaitForExit(10000)
        Directory.Delete(siteRoot, True)
        Directory.Delete(siteRoot & "-run", True)
        File.Delete(siteRoot & "-run.log")
    End Sub
End Class

''' <summary>
''' Ties the "site" collection name to a single SiteFixture for every class that carries it.
''' </summary>
<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class
