Imports System.IO
Imports Xunit

''' <summary>The site's frame: Settings and the master page.</summary>
Public Class FrameTests
    Implements IClassFixture(Of Site)

    Private ReadOnly site As Site

    Public Sub New(ByVal site As Site)
        Me.site = site
        File.Delete(Path.Combine(site.SiteFolder, "App_Data", "Config.txt"))
    End Sub

    <Fact>
    Public Sub SettingsSaveWritesTheConfigFileAndShowsTheValuesAgain()
        Dim b As New Browser(site)
        b.Get("Config.aspx")
        Assert.Contains("Choose your settings", b.Page)
        b.Post(b.Name("lstTorrent"), "Enabled")
        Assert.Contains("txtTorrentLocation", b.Page)
        b.Post(b.Name("lstGUI"), "~/css/expanded.css", b.Name("txtRate"), "45", b.Name("lstAutoExit"), "Enabled", b.Name("txtTorrentLocation"), "Downloads", b.Name("btnConfigSave"), "Save")
        Assert.Equal(302, b.Status)
        Assert.Equal("/Default.aspx", b.Location)
        Assert.Equal("Configured=1,GUI=~/css/expanded.css,AutoExit=Enabled,Refresh=False,Rate=45,SharedSize=False,Language=English,Cloudberry=Disabled,Torrent=Enabled,TLocation=Downloads",
                     File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt")))
        b.Get("Config.aspx")
        Assert.DoesNotContain("Choose your settings", b.Page)
        Assert.Contains("<option selected=""selected"" value=""~/css/expanded.css"">", b.Page)
        Assert.Contains("value=""45""", b.Page)
        Assert.Contains("value=""Downloads""", b.Page)
        b.Post(b.Name("txtRate"), "soon", b.Name("btnConfigSave"), "Save")
        Assert.Equal("/Default.aspx", b.Location)
        Assert.Contains(",Rate=30,", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt")))
    End Sub

    <Fact>
    Public Sub LanguageListSwitchesTheCulture()
        Dim b As New Browser(site)
        b.Get("Config.aspx")
        b.Post(b.Name("lstLanguage"), "German")
        Assert.Equal(302, b.Status)
        b.Get("Config.aspx")
        Assert.Contains("<option selected=""selected"" value=""German"">", b.Page)
    End Sub

    <Fact>
    Public Sub MenuIsDisabledUntilConfiguredThenUsesTheChosenStyleSheetAndHighlight()
        Dim b As New Browser(site)
        b.Get("Config.aspx")
        Assert.Contains("id=""ctl00_menuSummary"" class=""button-disable""", b.Page)
        Assert.Contains("disabled=""disabled"" id=""ctl00_menuServices""", b.Page)
        Assert.Contains("href=""css/thin.css""", b.Page)
        b.Post(b.Name("lstGUI"), "~/css/test.css", b.Name("btnConfigSave"), "Save")
        b.Get("Config.aspx")
        Assert.Contains("href=""css/test.css""", b.Page)
        Assert.Contains("id=""ctl00_menuSummary"" class=""button""", b.Page)
        Assert.Contains("id=""ctl00_menuServices"" class=""button-notactive""", b.Page)
        Assert.Contains("Default.aspx", b.Page)
        Assert.Contains("Notifications.aspx", b.Page)
    End Sub
End Class

''' <summary>A site whose web.config authorization holds the given rules.</summary>
Public Class RulesSite
    Inherits Site

    Public Sub New(ByVal rules As String)
        MyBase.New(Function(config) config.Replace("<allow users=""*"" />", rules))
    End Sub
End Class

''' <summary>A site whose web.config refuses anonymous users and names users "P80".</summary>
Public Class P80GroupSite
    Inherits RulesSite

    Public Sub New()
        MyBase.New("<deny users=""?"" /><allow users=""P80"" />")
    End Sub
End Class

''' <summary>Access to the site for the P80 group.</summary>
Public Class AccessTests
    Implements IClassFixture(Of P80GroupSite)

    Private ReadOnly site As P80GroupSite

    Public Sub New(ByVal site As P80GroupSite)
        Me.site = site
    End Sub

    <Fact>
    Public Sub SignedInUserOutsideTheP80GroupIsSentToRemoteAccess()
        Dim b As New Browser(site)
        b.Get("Config.aspx")
        Assert.Equal(401, b.Status)
        Assert.Equal("Basic realm=""P80""", b.Challenge)
        b.User = "alice"
        b.Get("Config.aspx")
        Assert.Equal(200, b.Status)
        b.User = "bob"
        b.Get("Config.aspx")
        Assert.Equal(302, b.Status)
        Assert.Equal("Https://127.0.0.1/remote/default.aspx", b.Location)
    End Sub
End Class
