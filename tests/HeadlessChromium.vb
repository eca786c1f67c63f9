Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.WebSockets
Imports System.Text
Imports System.Threading
Imports System.Web.Script.Serialization

''' <summary>
''' Debian's Chromium, headless, driven over the DevTools protocol: the person's part in the browser tests.
''' </summary>
Public Class HeadlessChromium
    Implements IDisposable

    Private ReadOnly browser As Process
    ''' <summary>
    ''' Each instance gets its own profile folder, so browsers never share state; Chromium writes
    ''' its DevToolsActivePort file here, and Dispose deletes the folder.
    ''' </summary>
    Private ReadOnly profile As String = Path.Combine(Path.GetTempPath(), "erx-chromium-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly socket As New ClientWebSocket()
    Private ReadOnly serializer As New JavaScriptSerializer()
    ''' <summary>
    ''' Send increments this counter once per command, and each answer is matched to its command by
    ''' that id.
    ''' </summary>
    Private lastId As Integer

    ''' <summary>
    ''' The browser is started with debugging port 0, so it picks a free port and writes it to
    ''' DevToolsActivePort in the profile. The constructor then waits up to 30 s for that file,
    ''' reads the port, asks /json/list for the targets and connects the socket to the first "page"
    ''' target. All later commands go to that page.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(profile)
        browser = Process.Start(New ProcessStartInfo("chromium",
            "--headless --no-sandbox --disable-gpu --disable-quic --no-first-run --disable-background-networking " &
            "--disable-component-update --disable-sync --remote-debugging-port=0 --user-data-dir=""" & profile & """ about:blank") With {
            .UseShellExecute = False, .RedirectStandardError = True})
        ' Stderr is redirected, so it must be read asynchronously to keep the pipe drained;
        ' otherwise the browser can stall once the pipe's buffer fills.
        browser.BeginErrorReadLine()
        Dim portFile As String = Path.Combine(profile, "DevToolsActivePort")
        Dim deadline As Date = Date.Now.AddSeconds(30)
        ' The file can exist before its content is written, so an empty file counts as not ready
        ' yet.
        While Not File.Exists(portFile) OrElse New FileInfo(portFile).Length = 0
            If Date.Now > deadline Then Throw New TimeoutException("Chromium did not open its DevTools port")
            Thread.Sleep(100)
        End While
        Dim port As String = File.ReadAllLines(portFile)(0)
        Dim targets = serializer.Deserialize(Of List(Of Dictionary(Of String, Object)))(New WebClient().DownloadString("http://127.0.0.1:" & port & "/json/list"))
        ' First throws if no target is of type "page".
        Dim pageUrl As String = CStr(targets.First(Function(t) CStr(t("type")) = "page")("webSocketDebuggerUrl"))
        socket.ConnectAsync(New Uri(pageUrl), CancellationToken.None).Wait()
    End Sub

    ''' <summary>
    ''' The url is serialized as a JavaScript string literal, so quotes in it stay literal. The wait
    ''' compares it exactly with location.href, so it must be written as the browser reports it;
    ''' otherwise WaitFor times out after 30 s.
    ''' </summary>
    Public Sub Navigate(ByVal url As String)
        Send("Page.navigate", New Dictionary(Of String, Object) From {{"url", url}})
        WaitFor("location.href === " & serializer.Serialize(url) & " && document.readyState === 'complete'")
    End Sub

    ''' <summary>Runs script in the page and returns its value; Nothing while the page is being replaced.</summary>
    Public Function Evaluate(ByVal script As String) As Object
        ' returnByValue makes the answer carry the result as a JSON value rather than as a
        ' reference to a remote object.
        Dim result = Send("Runtime.evaluate", New Dictionary(Of String, Object) From {{"expression", script}, {"returnByValue", True}})
        ' Send also puts protocol errors under this key, so both a thrown script and a failed
        ' command (for example, during navigation) give Nothing.
        If result.ContainsKey("exceptionDetails") Then Return Nothing
        Dim value = CType(result("result"), Dictionary(Of String, Object))
        ' A script that yields undefined has no "value" key and so gives Nothing.
        Return If(value.ContainsKey("value"), value("value"), Nothing)
    End Function

    ''' <summary>Waits until the condition holds in the page, across the page loads that postbacks bring.</summary>
    Public Sub WaitFor(ByVal condition As String, Optional ByVal seconds As Integer = 30)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        ' Only a Boolean True ends the wait: Nothing from an exception, for example a condition
        ' that touches an element not yet rendered, keeps polling every 100 ms. The !! turns any
        ' truthy condition into that Boolean.
        While Not True.Equals(Evaluate("document.readyState === 'complete' && !!(" & condition & ")"))
            If Date.Now > deadline Then Throw New TimeoutException("not seen in the browser: " & condition)
            Thread.Sleep(100)
        End While
    End Sub

    ''' <summary>Presses and releases a key, as on the keyboard, in the focused page.</summary>
    Public Sub PressKey(ByVal key As String, ByVal keyCode As Integer)
        ' Each key is sent as rawKeyDown then keyUp. The key name doubles as its code, and
        ' windowsVirtualKeyCode is what the page sees as keyCode.
        For Each type As String In {"rawKeyDown", "keyUp"}
            Send("Input.dispatchKeyEvent", New Dictionary(Of String, Object) From {{"type", type}, {"key", key}, {"code", key}, {"windowsVirtualKeyCode", keyCode}})
        Next
    End Sub

    ''' <summary>
    ''' Each call sends one command and blocks until the answer with its own id comes back,
    ''' discarding events and any other messages on the way. An "error" answer is turned into an
    ''' exceptionDetails entry, so Evaluate treats it like a thrown script.
    ''' </summary>
    Private Function Send(ByVal method As String, ByVal parameters As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
        lastId += 1
        Dim message As String = serializer.Serialize(New Dictionary(Of String, Object) From {{"id", lastId}, {"method", method}, {"params", parameters}})
        socket.SendAsync(New ArraySegment(Of Byte)(Encoding.UTF8.GetBytes(message)), WebSocketMessageType.Text, True, CancellationToken.None).Wait()
        Do
            Dim answer = serializer.Deserialize(Of Dictionary(Of String, Object))(Receive())
            If answer.ContainsKey("id") AndAlso CInt(answer("id")) = lastId Then
                If answer.ContainsKey("error") Then Return New Dictionary(Of String, Object) From {{"exceptionDetails", answer("error")}}
                Return CType(answer("result"), Dictionary(Of String, Object))
            End If
        Loop
    End Function

    ''' <summary>
    ''' A message longer than the 64 KiB buffer arrives in several parts: a 150,000-byte answer
    ''' takes reads of 65,536, 65,536 and 18,928 bytes. Decoding happens only after EndOfMessage, so
    ''' a UTF-8 character split across parts still decodes correctly.
    ''' </summary>
    Private Function Receive() As String
        Dim buffer(65535) As Byte
        Using text As New MemoryStream()
            Dim part As WebSocketReceiveResult
            Do
                part = socket.ReceiveAsync(New ArraySegment(Of Byte)(buffer), CancellationToken.None).Result
                text.Write(buffer, 0, part.Count)
            Loop Until part.EndOfMessage
            Return Encoding.UTF8.GetString(text.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' The socket is closed before the process is killed. The wait of up to 10 s lets the browser
    ''' release the profile's files before deletion, and an IOException on delete is swallowed so
    ''' disposal does not fail a test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        socket.Dispose()
        If Not browser.HasExited Then browser.Kill()
        browser.WaitForExit(10000)
        Try
            Directory.Delete(profile, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
