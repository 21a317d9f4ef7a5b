Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>The Summary page's AutoExit actions, messages, wake-on-LAN, torrents and Cloudberry plans.</summary>
Public Class SummaryActionTests
    Implements IClassFixture(Of Site)

    Private ReadOnly site As Site
    Private b As Browser

    Public Sub New(ByVal site As Site)
        Me.site = site
        b = New Browser(site)
    End Sub

    ''' <summary>Listens where the start points AutoExit (127.0.0.2, the sample DESKTOP1) and returns each line received.</summary>
    Private Shared Function Listen(ByVal port As Integer, ByVal count As Integer) As Task(Of List(Of String))
        Dim l As New TcpListener(IPAddress.Parse("127.0.0.2"), port)
        l.Start()
        Return Task.Run(Function()
                            Dim lines As New List(Of String)
                            For i As Integer = 1 To count
                                Using c As TcpClient = l.AcceptTcpClient()
                                    lines.Add(New StreamReader(c.GetStream()).ReadLine())
                                    c.GetStream().Write(New Byte() {79, 75}, 0, 2)
                                End Using
                            Next
                            l.Stop()
                            Return lines
                        End Function)
    End Function

    <Fact>
    Public Sub ActionIsConfirmedThenSentToTheComputer()
        site.Configure()
        Dim received = Listen(4510, 1)
        b.Get("Default.aspx")
        Assert.Contains("id=""ctl00_cphBody_ASoftText""", b.Page)
        b.Post("__EVENTTARGET", b.Name("lvComputers$ctl01$lnkAutoExitSend"), b.Name("lvComputers$ctl01$lstAutoExit"), "RebootForce")
        Assert.Contains("Do you want to send RebootForce  to computer 127.0.0.2", b.Page)
        b.Post(b.Name("btnAEActionNo"), "No")
        Assert.DoesNotContain("Do you want to send", b.Page)
        b.Post("__EVENTTARGET", b.Name("lvComputers$ctl01$lnkAutoExitSend"), b.Name("lvComputers$ctl01$lstAutoExit"), "RebootForce")
        b.Post(b.Name("btnAEActionYes"), "Yes")
        Assert.True(received.Wait(20000))
        Assert.StartsWith("ACT|1|5|Rebooting with force", received.Result(0))
        Assert.Contains("Sent action RebootForce to computer 127.0.0.2", b.Page)
        Dim config As String = Path.Combine(site.SiteFolder, "App_Data", "Config.txt")
        File.WriteAllText(config, File.ReadAllText(config).Replace("AutoExit=Enabled", "AutoExit=Disabled"))
        b = New Browser(site)
        b.Get("Default.aspx")
        Assert.DoesNotContain("id=""ctl00_cphBody_ASoftText""", b.Page)
        Assert.Contains("<div class=""hidden"">", b.Page)
        Assert.Contains(".hidden { display: none; }", New Browser(site).Get("css/thin.css"))
    End Sub

    <Fact>
    Public Sub MessageIsSentToTheComputer()
        site.Configure()
        Dim received = Listen(4511, 2)
        b.Get("Default.aspx")
        b.Post("__EVENTTARGET", b.Name("lvComputers$ctl01$lnkAEMessage"))
        Assert.Contains("DESKTOP1", b.Page)
        b.Post(b.Name("bCancelAEMessage"), "Cancel")
        Assert.DoesNotContain("txtAEMessageName", b.Page)
        b.Post("__EVENTTARGET", b.Name("lvComputers$ctl01$lnkAEMessage"))
        b.Post(b.Name("txtAEMessageName"), "Dinner is ready", b.Name("bAEMessage"), "Send message")
        Assert.True(received.Wait(20000))
        Assert.Equal("MSG|1|14|Dinner is ready|10|0|", received.Result(0))
        Assert.Contains("Sent message ""Dinner is ready"" to computer 127.0.0.2", b.Page)
    End Sub

    <Fact>
    Public Sub WakeOnLanSendsTheMagicPacketForTheRecordedMac()
        site.Configure()
        Using udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, 9))
            udp.Client.ReceiveTimeout = 20000
            b.Get("Default.aspx")
            b.Post("__EVENTTARGET", b.Name("lvComputers$ctl02$lnkWOL"))
            Dim from As IPEndPoint = Nothing
            Dim packet As Byte() = udp.Receive(from)
            Assert.Equal(102, packet.Length)
            Assert.Equal("FFFFFFFFFFFF001A2B3C4D5F001A2B3C4D5F", BitConverter.ToString(packet, 0, 18).Replace("-", ""))
        End Using
    End Sub

    <Fact>
    Public Sub TorrentIsSavedIntoItsShareOrItsErrorShown()
        Dim share As String = "p80-torrents-" & Guid.NewGuid().ToString("N")
        site.Configure()
        File.WriteAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt"), File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt")).Replace("Torrent=Disabled,TLocation=", "Torrent=Enabled,TLocation="))
        b.Get("Default.aspx")
        b.Post(b.Name("txtTorrent"), site.Url("css/thin.css"), b.Name("btnLoadTorrent"), "Load")
        Assert.Contains("was not set in the config page", b.Page)
        b.Post(b.Name("btnCloseTorrentError"), "Close")
        Assert.DoesNotContain("was not set in the config page", b.Page)
        File.WriteAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt"), File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt")) & share)
        b = New Browser(site)
        b.Get("Default.aspx")
        b.Post(b.Name("txtTorrent"), site.Url("css/thin.css"), b.Name("btnLoadTorrent"), "Load")
        Assert.Contains("does not exist", b.Page)
        Directory.CreateDirectory("/localhost/" & share)
        Try
            b.Post(b.Name("txtTorrent"), site.Url("css/thin.css"), b.Name("btnLoadTorrent"), "Load")
            Assert.Contains("thin.css was uploaded to \\localhost\" & share, b.Page)
            Assert.Equal(File.ReadAllText(Path.Combine(site.SiteFolder, "css", "thin.css")), File.ReadAllText("/localhost/" & share & "/thin.css"))
            b.Post(b.Name("btnCloseTorrentMessage"), "Close")
            Assert.DoesNotContain("was uploaded", b.Page)
            b.Post(b.Name("txtTorrent"), "http://127.0.0.1:1/missing.torrent", b.Name("btnLoadTorrent"), "Load")
            Assert.Contains("There was an issue with the torrent file", b.Page)
        Finally
            Directory.Delete("/localhost/" & share, True)
        End Try
    End Sub

    <Fact>
    Public Sub CloudberryRefreshReadsTheSamplePlansAndShowsTheirDetails()
        site.Configure()
        Dim config As String = Path.Combine(site.SiteFolder, "App_Data", "Config.txt")
        File.WriteAllText(config, File.ReadAllText(config).Replace("Cloudberry=Disabled", "Cloudberry=Enabled"))
        Dim plans As String = Path.Combine(site.SiteFolder, "App_Data", "Cloudberry.txt")
        File.WriteAllText(plans, "Photos,a.jpg,Idle,Idle,Success,100,Success,00:10:00,1/1/2020 01:00:00,1,0,0,0,0,1,0,1|Documents,b.doc,Idle,Idle,Success,100,Success,00:10:00,1/1/2020 01:00:00,1,0,0,0,0,1,0,1|LastRefreshTime=1/1/2020 00:00:00")
        b.Get("Default.aspx")
        Assert.Contains("lblTotalFileCount"">2<", b.Page)
        b.Post(b.Name("btnCBData"), "Refresh Info")
        Assert.Contains("Photos,\\localhost\Photos\beach.jpg,Idle,", File.ReadAllText(plans))
        Assert.DoesNotContain("2020", File.ReadAllText(plans))
        Assert.Contains("lblTotalFileSize"">8.00 MB<", b.Page)
        Assert.Contains("lblTotalFileCount"">150<", b.Page)
        b.Post("__EVENTTARGET", b.Name("lvCloudberry$" & If(File.ReadAllText(plans).StartsWith("Documents"), "ctl01", "ctl02") & "$lnkShowCBDetails"))
        Assert.Contains("lblCBName"">Documents<", b.Page)
        Assert.Contains("lblCBFailedFileCount"">3<", b.Page)
        b.Post(b.Name("btnCBHideDetails"), "Hide")
        Assert.DoesNotContain("lblCBName", b.Page)
    End Sub
End Class
