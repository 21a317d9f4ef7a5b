Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml
Imports Xunit

''' <summary>
''' One run folder for the console tab, as examples/ConsoleTab/start prepares it, around a scratch site folder
''' (its web.config) and host data. Mono reads its registry folder once a process, so the tests share it.
''' </summary>
Public Class ConsoleTabRun
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "p80-tab-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly RunFolder As String = Path.Combine(Root, "run")

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Root, "P80"))
        Environment.SetEnvironmentVariable("P80_ROOT", Root)
        Environment.SetEnvironmentVariable("P80_RUN", RunFolder)
        Environment.SetEnvironmentVariable("P80_HOST_DATA", Path.Combine(RunFolder, "hostdata.xml"))
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(RunFolder, "registry"))
    End Sub

    ''' <summary>Fresh web.config, host data and link lists, prepared by the example's start, which the tab then works in.</summary>
    Public Sub Prepare()
        File.Copy(Path.Combine(Site.Repo, "P80", "web.config"), Path.Combine(Root, "P80", "web.config"), True)
        Site.Run("rm", "-rf", Path.Combine(RunFolder, "hostdata.xml"), Path.Combine(RunFolder, "C:"))
        Site.Run(Path.Combine(Site.Repo, "examples", "ConsoleTab", "start"), "--prepare")
        Environment.CurrentDirectory = RunFolder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Site.Run("rm", "-rf", Root)
    End Sub
End Class

''' <summary>The console settings tab, created as the console creates it.</summary>
Public Class ConsoleTabTests
    Implements IClassFixture(Of ConsoleTabRun)

    Private ReadOnly run As ConsoleTabRun

    Private Class ConsoleServices
        Implements Microsoft.HomeServer.Extensibility.IConsoleServices
    End Class

    Public Sub New(ByVal run As ConsoleTabRun)
        Me.run = run
        run.Prepare()
    End Sub

    Private Shared Function Open() As Control
        Return New HomeServerConsoleTab.P80.HomeServerTabExtender(400, 320, New ConsoleServices()).TabControl
    End Function

    Private Shared Function Find(Of T As Control)(ByVal tab As Control, ByVal name As String) As T
        Return CType(tab.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Items(ByVal tab As Control, ByVal list As String) As String()
        Return Find(Of ListBox)(tab, list).Items.Cast(Of String)().ToArray()
    End Function

    Private Shared Sub DoubleClick(ByVal tab As Control, ByVal list As String, ByVal item As String)
        Dim box As ListBox = Find(Of ListBox)(tab, list)
        box.SelectedItem = item
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    Private Function Load(ByVal file As String) As XmlDocument
        Dim doc As New XmlDocument()
        doc.Load(Path.Combine(run.Root, file))
        Return doc
    End Function

    Private Function HostValues(ByVal xpath As String) As String()
        Return Load("run/hostdata.xml").SelectNodes(xpath).Cast(Of XmlNode)().Select(Function(n) n.Value).ToArray()
    End Function

    Private Function Links(ByVal site As String) As String()
        Return Load("run/C:/Inetpub/" & site & "/WebSites.xml").SelectNodes("/WebSites/WebSite/@name").Cast(Of XmlNode)().Select(Function(n) n.Value).ToArray()
    End Function

    Private Function Authorization() As String
        Return Load("P80/web.config").SelectSingleNode("//system.web/authorization").InnerXml
    End Function

    <Fact>
    Public Sub ShowsTheVersionAndTheUserListsAndMakesTheP80Group()
        Dim tab As Control = Open()
        Assert.Equal("P80 Version: 2.1", Find(Of Label)(tab, "lblVersion").Text)
        Assert.Equal({"alice"}, Items(tab, "lstGranted"))
        Assert.Equal({"bob"}, Items(tab, "lstNoAccess"))
        Dim doc As XmlDocument = Load("run/hostdata.xml")
        doc.SelectSingleNode("/HomeServer/Groups").RemoveChild(doc.SelectSingleNode("/HomeServer/Groups/Group[@Name='P80']"))
        doc.Save(Path.Combine(run.RunFolder, "hostdata.xml"))
        tab = Open()
        Assert.Equal({"P80 Security Group used for access to the P80 Add-In for WHS"}, HostValues("/HomeServer/Groups/Group[@Name='P80']/@Description"))
        Assert.Empty(Items(tab, "lstGranted"))
        Assert.Equal({"alice", "bob"}, Items(tab, "lstNoAccess"))
    End Sub

    <Fact>
    Public Sub SecurityChoiceRewritesTheLinkListsAndTheAuthorization()
        Dim tab As Control = Open()
        Assert.Equal("<deny users=""?"" /><allow users=""*"" />", Authorization())
        Assert.Equal({"Shared Folders"}, Links("home"))
        Assert.Equal({"Shared Folders", "P80"}, Links("remote"))
        Find(Of RadioButton)(tab, "btnPrivate").Checked = True
        Assert.Equal("<deny users=""?"" /><allow roles=""P80"" /><deny users=""*"" />", Authorization())
        Using site As New RulesSite(Authorization())
            Dim b As New Browser(site) With {.User = "alice"}
            b.Get("Config.aspx")
            Assert.Equal(200, b.Status)
            b.User = "bob"
            b.Get("Config.aspx")
            Assert.Equal(401, b.Status)
        End Using
        Assert.True(Find(Of RadioButton)(Open(), "btnPrivate").Checked)
        Assert.Equal({"Shared Folders"}, Links("home"))
        Assert.Equal({"Shared Folders", "P80"}, Links("remote"))
        Find(Of RadioButton)(tab, "btnPublic").Checked = True
        Assert.Equal("<allow users=""*"" />", Authorization())
        Assert.Equal({"Shared Folders", "P80"}, Links("home"))
        Assert.Equal({"Shared Folders", "P80"}, Links("remote"))
        Assert.True(Find(Of RadioButton)(Open(), "btnPublic").Checked)
    End Sub

    <Fact>
    Public Sub DoubleClickMovesAUserBetweenTheLists()
        Dim tab As Control = Open()
        DoubleClick(tab, "lstNoAccess", "bob")
        Assert.Equal({"alice", "bob"}, HostValues("/HomeServer/Groups/Group[@Name='P80']/Member/text()"))
        Assert.Equal({"alice", "bob"}, Items(tab, "lstGranted"))
        Assert.Empty(Items(tab, "lstNoAccess"))
        DoubleClick(tab, "lstGranted", "alice")
        Assert.Equal({"bob"}, HostValues("/HomeServer/Groups/Group[@Name='P80']/Member/text()"))
        Assert.Equal({"bob"}, Items(tab, "lstGranted"))
        Assert.Equal({"alice"}, Items(tab, "lstNoAccess"))
    End Sub

    <Fact>
    Public Sub BypassSetsTheIisSignInAndTheAuthenticationMode()
        Dim bypass As CheckBox = Find(Of CheckBox)(Open(), "chkBypassWHS")
        Assert.True(bypass.Checked)
        bypass.Checked = False
        Assert.Equal({"1"}, HostValues("/HomeServer/IIS/Entry[@Path='W3SVC/1/Root/P80']/@AuthFlags"))
        Assert.Equal("Forms", Load("P80/web.config").SelectSingleNode("//system.web/authentication/@mode").Value)
        bypass.Checked = True
        Assert.Equal({"4"}, HostValues("/HomeServer/IIS/Entry[@Path='W3SVC/1/Root/P80']/@AuthFlags"))
        Assert.Equal("Windows", Load("P80/web.config").SelectSingleNode("//system.web/authentication/@mode").Value)
    End Sub

    <Fact>
    Public Sub SupportLinksCarryTheirAddresses()
        Dim tab As Control = Open()
        Assert.Equal("http://blog.example", Find(Of LinkLabel)(tab, "lnkBlog").Links(0).LinkData)
        Assert.Equal("mailto:support@mail.example", Find(Of LinkLabel)(tab, "lnkEmail").Links(0).LinkData)
        Assert.StartsWith("http://forum.", CStr(Find(Of LinkLabel)(tab, "lnkForums").Links(0).LinkData))
    End Sub
End Class
