Imports System.IO
Imports System.Xml
Imports Xunit

''' <summary>The Services, Drives, Shares, Users and Notifications pages on the sample host data.</summary>
Public Class PagesTests
    Implements IClassFixture(Of Site)

    Private ReadOnly site As Site
    Private ReadOnly b As Browser

    Public Sub New(ByVal site As Site)
        Me.site = site
        site.Configure()
        b = New Browser(site)
        b.Get("Default.aspx")
    End Sub

    Private Sub EditHostData(ByVal edit As Action(Of XmlDocument))
        Dim doc As New XmlDocument()
        doc.Load(site.HostData)
        edit(doc)
        doc.Save(site.HostData)
    End Sub

    <Fact>
    Public Sub ServiceIsWatchedWithItsImagesThenRemovedAfterYes()
        b.Get("Services.aspx")
        Assert.Contains("Home Server Backup", b.Page)
        b.Post("__EVENTTARGET", b.Name("DataList1$ctl01$linkselect"))
        Assert.Contains("value=""Home Server Backup""", b.Page)
        b.Files.Add(Tuple.Create(b.Name("FileRunningImage"), "notes.txt", New Byte() {65}))
        b.Post(b.Name("btnAddService"), "Add")
        Assert.False(File.Exists(Path.Combine(site.SiteFolder, "App_Data", "Services.txt")))
        b.Files.Add(Tuple.Create(b.Name("FileStoppedImage"), "backup-off.png", New Byte() {1, 2, 3}))
        b.Post(b.Name("btnAddService"), "Add")
        Assert.Equal("Home Server Backup,,backup-off.png|", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Services.txt")))
        Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes(Path.Combine(site.SiteFolder, "Images", "Services", "backup-off.png")))
        Assert.Contains("lblServiceWatched_0"" class=""ServiceText"">Home Server Backup<", b.Page)
        Dim summary As New Browser(site)
        summary.Get("Default.aspx")
        Assert.Contains("src="".\images\Services\backup-off.png""", summary.Page)
        b.Post("__EVENTTARGET", b.Name("lvServicesAdded$ctl01$lnkDeleteService"))
        b.Post(b.Name("btnYes"), "Yes")
        Assert.Equal(302, b.Status)
        Assert.Equal("", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Services.txt")))
        File.WriteAllText(Path.Combine(site.SiteFolder, "App_Data", "Services.txt"), "Fax,,|Fax Monitor,fax.png,|W3SVC,,|")
        Dim other As New Browser(site)
        b.Get("Services.aspx")
        other.Get("Services.aspx")
        b.Post("__EVENTTARGET", b.Name("lvServicesAdded$ctl01$lnkDeleteService"))
        other.Post("__EVENTTARGET", other.Name("lvServicesAdded$ctl03$lnkDeleteService"))
        b.Post(b.Name("btnYes"), "Yes")
        Assert.Equal("Fax Monitor,fax.png,|W3SVC,,|", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Services.txt")))
        other.Post(other.Name("btnYes"), "Yes")
        Assert.Equal("Fax Monitor,fax.png,|", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Services.txt")))
    End Sub

    <Fact>
    Public Sub DrivesShowEveryDiskWithItsDetailsOrNone()
        b.Get("Drives.aspx")
        Dim details As String = System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(b.Page, "<[^>]+>", " "), "\s+", " ")
        Assert.Contains("Name: ST3500 System Status: Healthy Role: System Disk Location: Internal (SATA) Bus: SATA Capacity: 465.76 GB Free: 349.32 GB - (75%) Used: 116.44 GB - (25%)", details)
        Assert.Contains("Name: WD1000 Storage Status: Failing Role: Storage Disk Location: External (USB) Bus: USB", details)
        Assert.Contains("src="".\images\hd-os.jpg""", b.Page)
        EditHostData(Sub(doc) doc.SelectSingleNode("/HomeServer/Disks").RemoveAll())
        b.Get("Drives.aspx")
        Assert.Contains("No disks found.", b.Page)
    End Sub

    <Fact>
    Public Sub SharesShowSizesWhenAskedAndTheOpenConnections()
        Dim music As String = Path.Combine(site.Root, "shares", "Music")
        Directory.CreateDirectory(music)
        File.WriteAllBytes(Path.Combine(music, "song.mp3"), New Byte(2047) {})
        EditHostData(Sub(doc) CType(doc.SelectSingleNode("/HomeServer/Shares/Share[@Name='Music']"), XmlElement).SetAttribute("Path", music))
        b.Get("Shares.aspx")
        Assert.Contains("Size: </b>N/A", b.Page)
        Assert.Contains("DESKTOP1", b.Page)
        b.Post(b.Name("chkSharedSize"), "on", "__EVENTTARGET", b.Name("chkSharedSize"))
        Assert.Contains("SharedSize=True", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt")))
        b.Get("Shares.aspx")
        Assert.Contains("2.00 KB", b.Page)
        Assert.Contains("checked=""checked""", b.Page)
        b.Post(b.Name("chkSharedSize"), Nothing, "__EVENTTARGET", b.Name("chkSharedSize"))
        Assert.Contains("SharedSize=False", File.ReadAllText(Path.Combine(site.SiteFolder, "App_Data", "Config.txt")))
    End Sub

    <Fact>
    Public Sub AccountIsDisabledAfterYes()
        b.Get("Users.aspx")
        b.Post("__EVENTTARGET", b.Name("lvUsers$ctl02$lnkEnableUser"))
        Assert.Contains("Disable the account bob", b.Page)
        b.Post(b.Name("btnYes"), "Yes")
        Assert.Equal(302, b.Status)
        b.Get("Users.aspx")
        Assert.Matches("bob[\s\S]*Enabled:[\s\S]*No", b.Page)
        Assert.Equal("0", site.HostValue("/HomeServer/Users/User[@LogOnName='bob']/@Enabled"))
    End Sub

    <Fact>
    Public Sub NotificationsListTheServersNotificationsBySeverity()
        b.Get("Notifications.aspx")
        Assert.Contains("<span class='notifyHealthy'>", b.Page)
        Assert.Contains("<span class='notifyWarning'>", b.Page)
        Assert.Contains("<span class='notifyError'>", b.Page)
        Assert.Contains("Backup missed", b.Page)
        Assert.Contains("Disk failing", b.Page)
    End Sub
End Class
