Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The site started as the README starts it (stubs/iis/start), on a free loopback port, against a
''' scratch copy of the site folder and of the host data.
''' </summary>
Public Class Site
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "p80-test-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As Integer
    Private ReadOnly start As Process

    Public Shared ReadOnly Repo As String = FindRepo()

    Public Sub New()
        Me.New(Function(config) config)
    End Sub

    ''' <summary>Starts the site with its web.config changed by the given function.</summary>
    Protected Sub New(ByVal webConfig As Func(Of String, String))
        Directory.CreateDirectory(Root)
        Run("cp", "-r", Path.Combine(Repo, "P80"), Root)
        Run("rm", "-rf", Path.Combine(SiteFolder, "App_Data"), Path.Combine(SiteFolder, "Error"))
        File.WriteAllText(Path.Combine(SiteFolder, "web.config"), webConfig(File.ReadAllText(Path.Combine(SiteFolder, "web.config"))))
        Run("cp", Path.Combine(Repo, "stubs", "hostdata.xml"), HostData)
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim psi As New ProcessStartInfo("setsid", Path.Combine(Repo, "stubs", "iis", "start")) With {.UseShellExecute = False}
        psi.EnvironmentVariables("P80_ROOT") = Root
        psi.EnvironmentVariables("P80_RUN") = Path.Combine(Root, "run")
        psi.EnvironmentVariables("P80_PORT") = Port.ToString()
        psi.EnvironmentVariables("P80_HOST_DATA") = HostData
        start = Process.Start(psi)
        For i As Integer = 1 To 120
            Try
                Dim r As HttpWebResponse = CType(WebRequest.Create(Url("P80.master")).GetResponse(), HttpWebResponse)
                r.Close()
                Exit For
            Catch ex As WebException When ex.Response IsNot Nothing AndAlso CType(ex.Response, HttpWebResponse).StatusCode <> HttpStatusCode.BadGateway
                Exit For
            Catch ex As WebException
                Threading.Thread.Sleep(500)
            End Try
        Next
    End Sub

    Public ReadOnly Property HostData As String
        Get
            Return Path.Combine(Root, "hostdata.xml")
        End Get
    End Property

    Public ReadOnly Property SiteFolder As String
        Get
            Return Path.Combine(Root, "P80")
        End Get
    End Property

    ''' <summary>A value of the host data, by XPath, as the stand-ins left it.</summary>
    Public Function HostValue(ByVal xpath As String) As String
        Dim doc As New Xml.XmlDocument()
        doc.Load(HostData)
        Dim n As Xml.XmlNode = doc.SelectSingleNode(xpath)
        Return If(n Is Nothing, Nothing, n.Value)
    End Function

    Public Function Url(ByVal page As String) As String
        Return "http://127.0.0.1:" & Port & "/" & page
    End Function

    ''' <summary>Writes the config file that Settings' Save writes (Configured=1 and the given settings).</summary>
    Public Sub Configure(Optional ByVal settings As String = "")
        File.WriteAllText(Path.Combine(SiteFolder, "App_Data", "Config.txt"), "Configured=1,GUI=~/css/thin.css,AutoExit=Enabled,Refresh=False,Rate=30,SharedSize=False,Language=English,Cloudberry=Disabled,Torrent=Disabled,TLocation=" & settings)
    End Sub

    Public Shared Sub Run(ByVal file As String, ParamArray args() As String)
        Dim p As Process = Process.Start(New ProcessStartInfo(file, String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False})
        p.WaitForExit()
    End Sub

    Private Shared Function FindRepo() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(d, "P80.slnx"))
            d = Path.GetDirectoryName(d.TrimEnd("/"c))
        End While
        Return d
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Run("kill", "-TERM", "--", "-" & start.Id)
        start.WaitForExit(10000)
        Run("rm", "-rf", Root)
    End Sub
End Class

''' <summary>One user's browser: keeps the session cookie, follows no redirect, and posts back the last page's form.</summary>
Public Class Browser
    Private ReadOnly site As Site
    Private ReadOnly cookies As New CookieContainer()
    Public Page As String = ""
    Public Status As Integer
    Public Location As String
    ''' <summary>The user name that the browser signs in with (Basic, any password), and the sign-in that a response asks for.</summary>
    Public User, Challenge As String
    Private lastUrl As String

    Public Sub New(ByVal site As Site)
        Me.site = site
    End Sub

    Public Function [Get](ByVal page As String) As String
        Return Send(site.Url(page), Nothing)
    End Function

    ''' <summary>Posts the last page's form: its hidden, text, selected and checked values, changed by the pairs given (name, value; Nothing leaves a field out).</summary>
    Public Function Post(ParamArray changes() As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Page, "<input[^>]*>")
            Dim name As String = Attr(m.Value, "name"), type As String = Attr(m.Value, "type")
            If name Is Nothing Then Continue For
            If type = "hidden" OrElse type = "text" OrElse ((type = "checkbox" OrElse type = "radio") AndAlso m.Value.Contains("checked")) Then fields(name) = If(Attr(m.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each m As Match In Regex.Matches(Page, "<select name=""([^""]*)""[\s\S]*?</select>")
            Dim opt As Match = Regex.Match(m.Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not opt.Success Then opt = Regex.Match(m.Value, "<option value=""([^""]*)""")
            fields(WebUtility.HtmlDecode(m.Groups(1).Value)) = If(opt.Success, WebUtility.HtmlDecode(opt.Groups(1).Value), "")
        Next
        For i As Integer = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then fields.Remove(changes(i)) Else fields(changes(i)) = changes(i + 1)
        Next
        If Files.Count = 0 Then Return Send(lastUrl, Text.Encoding.UTF8.GetBytes(String.Join("&", fields.Select(Function(f) Uri.EscapeDataString(f.Key) & "=" & Uri.EscapeDataString(f.Value)))), "application/x-www-form-urlencoded")
        Dim boundary As String = "----p80" & Guid.NewGuid().ToString("N")
        Dim body As New MemoryStream()
        Dim put = Sub(s As String)
                      Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(s)
                      body.Write(bytes, 0, bytes.Length)
                  End Sub
        For Each f In fields
            put("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & f.Key & """" & vbCrLf & vbCrLf & f.Value & vbCrLf)
        Next
        For Each f In Files
            put("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & f.Item1 & """; filename=""" & f.Item2 & """" & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf & vbCrLf)
            body.Write(f.Item3, 0, f.Item3.Length)
            put(vbCrLf)
        Next
        put("--" & boundary & "--" & vbCrLf)
        Files.Clear()
        Return Send(lastUrl, body.ToArray(), "multipart/form-data; boundary=" & boundary)
    End Function

    ''' <summary>Files that the next Post uploads: field name, file name, content.</summary>
    Public ReadOnly Files As New List(Of Tuple(Of String, String, Byte()))

    ''' <summary>The name of the control whose id ends with the given id, as the form posts it (or a link posts back).</summary>
    Public Function Name(ByVal id As String) As String
        Dim m As Match = Regex.Match(Page, "(?:name=""|__doPostBack\(&#39;|WebForm_DoPostback\(&quot;)([^""&]*\$" & Regex.Escape(id) & ")(?:""|&#39;|&quot;)")
        Return WebUtility.HtmlDecode(m.Groups(1).Value)
    End Function

    Private Shared Function Attr(ByVal tag As String, ByVal attribute As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & attribute & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    Private Function Send(ByVal url As String, ByVal body As Byte(), Optional ByVal contentType As String = Nothing) As String
        Dim req As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        req.CookieContainer = cookies
        req.AllowAutoRedirect = False
        req.Timeout = 60000
        If User IsNot Nothing Then req.Headers("Authorization") = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(User & ":x"))
        If body IsNot Nothing Then
            req.Method = "POST"
            req.ContentType = contentType
            Using w As Stream = req.GetRequestStream()
                w.Write(body, 0, body.Length)
            End Using
        End If
        Dim resp As HttpWebResponse
        Try
            resp = CType(req.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            resp = CType(ex.Response, HttpWebResponse)
        End Try
        Status = CInt(resp.StatusCode)
        Location = resp.Headers("Location")
        Challenge = resp.Headers("WWW-Authenticate")
        Using r As New StreamReader(resp.GetResponseStream())
            Page = r.ReadToEnd()
        End Using
        resp.Close()
        lastUrl = url
        Return Page
    End Function
End Class
