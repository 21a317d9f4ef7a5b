Imports System.IO
Imports Xunit

''' <summary>The Summary page (Default.aspx) on the sample host data.</summary>
Public Class SummaryTests
    Implements IClassFixture(Of Site)

    Private ReadOnly site As Site
    Private ReadOnly b As Browser

    Public Sub New(ByVal site As Site)
        Me.site = site
        site.Configure()
        b = New Browser(site)
    End Sub

    <Fact>
    Public Sub FirstRunGoesToSettings()
        File.WriteAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt"), "Configured=0")
        b.Get("Default.aspx")
        Assert.Equal(302, b.Status)
        Assert.Equal("/Config.aspx", b.Location)
    End Sub

    <Fact>
    Public Sub HealthShowsTheServersNotificationsAndLeadsToThem()
        b.Get("Default.aspx")
        Assert.Contains("id=""ctl00_menuSummary"" class=""button""", b.Page)
        Assert.Contains("src="".\images\Red-Critical.gif""", b.Page)
        Assert.Contains("The server is in a critical state.", b.Page)
        Assert.Contains("Backup missed", b.Page)
        Assert.Contains("Disk failing", b.Page)
        Assert.DoesNotContain("Old disk error", b.Page)
        Dim image As New Browser(site)
        image.Get("images/Red-Critical.gif")
        Assert.Equal(200, image.Status)
        b.Post(b.Name("imgServerHealth") & ".x", "3", b.Name("imgServerHealth") & ".y", "3")
        Assert.Equal("/Notifications.aspx", b.Location)
    End Sub

    <Fact>
    Public Sub StorageBackupDisksAndComputersComeFromTheServer()
        b.Get("Default.aspx")
        Dim text As String = PlainText(b.Page)
        Assert.Contains("Total size: 1.36 TB", text)
        Assert.Contains("Used: 815.08 GB - (58%)", text)
        Assert.Contains("Free: 582.20 GB - (42%)", text)
        Assert.Contains("Shared folders: 400.00 GB", text)
        Assert.Contains("Duplication: 100.00 GB", text)
        Assert.Contains("Backups: 200.00 GB", text)
        Assert.Contains("Storage status: Failing", text)
        Assert.Contains("Free memory: ", text)
        Assert.Contains("Backups start at: 1:00:00 AM", text)
        Assert.Contains("Backups done by: 4:00:00 AM", text)
        Assert.Contains("src="".\images\hd-os.jpg""", b.Page)
        Assert.Contains("src="".\images\USB-error.jpg""", b.Page)
        Assert.Contains("Role: System Disk", text)
        Assert.Contains("Role: Storage Disk", text)
        Assert.Contains("Name: DESKTOP1 Address: 127.0.0.2 Status: Yes Operating system: Windows 7", text)
        Assert.Contains("Name: LAPTOP1 Address: 127.0.0.3 Status: No Operating system: Windows XP", text)
        Assert.Contains("src="".\images\PC-online.jpg""", b.Page)
        Assert.Contains("src="".\images\Laptop-offline.jpg""", b.Page)
    End Sub

    <Fact>
    Public Sub WatchedServicesStartAndStopAndShowAFailure()
        File.WriteAllText(Path.Combine(site.SiteFolder, "App_Data", "Services.txt"), "W3SVC,,|Fax,,|")
        b.Get("Default.aspx")
        Assert.Contains("src="".\images\Services\Service-Running.jpg""", b.Page)
        b.Post(b.Name("lvServices$ctl01$lblService"), "Stop")
        Assert.Equal("Stopped", site.HostValue("/HomeServer/Services/Service[@Name='W3SVC']/@Status"))
        Assert.Contains("value=""Start"" id=""ctl00_cphBody_lvServices_ctl01_lblService_0""", b.Page)
        b.Post(b.Name("lvServices$ctl02$lblService"), "Start")
        Assert.Contains("Cannot start service Fax", b.Page)
        Assert.Contains("id=""ctl00_cphBody_imgServiceError""", b.Page)
        b.Post("__EVENTTARGET", "ctl00$cphBody$Linkbutton1")
        Assert.DoesNotContain("Cannot start service Fax", b.Page)
        Assert.DoesNotContain("id=""ctl00_cphBody_imgServiceError""", b.Page)
        b.Post(b.Name("lvServices$ctl02$lblService"), "Start")
        Assert.Contains("Cannot start service Fax", b.Page)
    End Sub

    <Fact>
    Public Sub AutomaticRefreshIsKeptInTheConfigFile()
        b.Get("Default.aspx")
        b.Post(b.Name("chkRefresh"), "on", "__EVENTTARGET", b.Name("chkRefresh"))
        Assert.Equal(302, b.Status)
        Assert.Contains("Refresh=True,Rate=30", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt")))
        b.Get("Default.aspx")
        Assert.Contains("checked=""checked""", b.Page)
        b.Post(b.Name("chkRefresh"), Nothing, "__EVENTTARGET", b.Name("chkRefresh"))
        Assert.Contains("Refresh=False", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt")))
    End Sub

    <Fact>
    Public Sub ServerPanelShutsDownOrRestartsAndLinksLeadOn()
        b.Get("Default.aspx")
        Assert.DoesNotContain("btnRestart", b.Page)
        b.Post("__EVENTTARGET", b.Name("lnkWHSShutdown"))
        b.Post(b.Name("btnRestart"), "Restart")
        Assert.Equal("Reboot", site.HostValue("/HomeServer/Power/@Requested"))
        b.Post(b.Name("btnShutdown"), "Shut Down")
        Assert.Equal("Shutdown", site.HostValue("/HomeServer/Power/@Requested"))
        b.Post("__EVENTTARGET", b.Name("lnkWHSConsole"))
        Assert.Equal("Https://127.0.0.1/remote/default.aspx", b.Location)
        b.Get("Default.aspx")
        b.Post("__EVENTTARGET", b.Name("lnkConfig"))
        Assert.Equal("/Config.aspx", b.Location)
    End Sub

    <Fact>
    Public Sub ErrorLogShowsAReportedFailureAndIsPurgedAfterYes()
        Dim drives As New Browser(site)
        File.Move(site.HostData, site.HostData & ".off")
        drives.Get("Drives.aspx")
        File.Move(site.HostData & ".off", site.HostData)
        Assert.Equal("/ErrorPage.aspx?aspxerrorpath=/Drives.aspx", drives.Location)
        drives.Get(drives.Location.Substring(1))
        Assert.Contains("An error has occurred", drives.Page)
        Assert.Contains("Could not find file", drives.Page)
        File.WriteAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt"), "Configured=0")
        b.Get("Default.aspx")
        site.Configure()
        b.Get("Default.aspx")
        b.Post("__EVENTTARGET", b.Name("lnkErrorLog"))
        Assert.Equal("/ErrorPage.aspx", b.Location)
        b.Get("ErrorPage.aspx")
        Assert.Contains("Configuration File is Setup Wrong", b.Page)
        Assert.Matches("lblErrorLogSize"">[\d.]+ K?B<", b.Page)
        Assert.Contains("lblErrorLogCount"">1<", b.Page)
        b.Post(b.Name("btnPurgeErrors"), "Purge Error Log")
        b.Post(b.Name("btnYes"), "Yes")
        b.Get("ErrorPage.aspx")
        Assert.Contains("No errors to display for today.", b.Page)
        Assert.Contains("lblErrorLogCount"">0<", b.Page)
        Assert.Empty(Directory.GetFiles(Path.Combine(site.SiteFolder, "Error")))
    End Sub

    Private Shared Function PlainText(ByVal page As String) As String
        Return Text_RegexSpace.Replace(Text_RegexTag.Replace(page, " "), " ").Replace("&nbsp;", " ")
    End Function
    Private Shared ReadOnly Text_RegexTag As New Text.RegularExpressions.Regex("<[^>]+>")
    Private Shared ReadOnly Text_RegexSpace As New Text.RegularExpressions.Regex("\s+")
End Class

''' <summary>The rules of the health state that Summary shows.</summary>
Public Class HealthStateTests
    <Fact>
    Public Sub CriticalWinsOverWarningAndSuppressedItemsAreLeftOut()
        Dim c As New Health_Notifications.NotificationItem.NotificationCallBackClass()
        Health_Notifications.NotificationItem.notificationItems.Clear()
        Dim add = Sub(id As String, severity As Integer, suppressed As Integer) c.NotificationChanged(id, Microsoft.HomeServer.SDK.Interop.v1.WHS_Notification_Type.WHSNotificationOn, CType(severity, Microsoft.HomeServer.SDK.Interop.v1.WHS_Notification_Severity), suppressed, id, "", "", "", "")
        Assert.Equal(Health_Notifications.HealthState.Healthy, c.GetHealthState())
        add("info", 1, 0)
        add("hidden", 3, 1)
        Assert.Equal(Health_Notifications.HealthState.Healthy, c.GetHealthState())
        add("crit", 3, 0)
        add("warn", 2, 0)
        Assert.Equal(Health_Notifications.HealthState.ErrorMSG, c.GetHealthState())
        Assert.Equal(2, Health_Notifications.NotificationItem.aMessages.Length)
        Assert.Equal(4, Health_Notifications.NotificationItem.aNotifications.Length)
        c.NotificationChanged("crit", Microsoft.HomeServer.SDK.Interop.v1.WHS_Notification_Type.WHSNotificationOff, 0, 0, "", "", "", "", "")
        Assert.Equal(Health_Notifications.HealthState.Warning, c.GetHealthState())
    End Sub

    <Fact>
    Public Sub NotificationsArrivingWhileTheStateIsReadWait()
        Dim c As New Health_Notifications.NotificationItem.NotificationCallBackClass()
        Health_Notifications.NotificationItem.notificationItems.Clear()
        Dim server As New Threading.Thread(
            Sub()
                For n As Integer = 1 To 20000
                    c.NotificationChanged("n" & n Mod 7, CType(n Mod 2, Microsoft.HomeServer.SDK.Interop.v1.WHS_Notification_Type), Microsoft.HomeServer.SDK.Interop.v1.WHS_Notification_Severity.WHS_ERROR, 0, "h", "", "", "", "")
                Next
            End Sub)
        server.Start()
        While server.IsAlive
            c.GetHealthState()
        End While
    End Sub
End Class
