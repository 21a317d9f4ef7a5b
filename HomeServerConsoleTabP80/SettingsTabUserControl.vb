Imports Microsoft.HomeServer.Controls
Imports Microsoft.HomeServer.Extensibility
Imports System.IO
Imports System.Xml
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices
Imports System.DirectoryServices
Imports System.Security.Principal
Imports Microsoft.Win32

Public Class SettingsTabUserControl

#Region "Public Properties"
    Private m_consoleServices As IConsoleServices
    ''' <summary>
    ''' This is the home page link list and sPrivateFile is the remote page list. Both must have a
    ''' WebSites root element for SetLink.
    ''' </summary>
    Dim sPublicFile As String = "C:\Inetpub\home\WebSites.xml"
    Dim sPrivateFile As String = "C:\Inetpub\remote\WebSites.xml"
    ''' <summary>
    ''' Field initializers run before the constructor body, so this path is built before anything
    ''' below reads it.
    ''' </summary>
    Dim sConfigFile As String = GetPFDir() & "\p80\web.config"
#End Region

#Region "Public Methods"

    Public Sub New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add initialization code after the call to InitializeComponent
        hlpLink.Text = "Double click a user's name in a list box to move them."
        hlpLink.Enabled = False

        lnkBlog.Links.Clear()
        ' The link spans the whole label text, so any part of it opens the address.
        lnkBlog.Links.Add(0, lnkBlog.Text.Length, "http://blog.example")

        lnkEmail.Links.Clear()
        lnkEmail.Links.Add(0, lnkEmail.Text.Length, "mailto:support@mail.example")

        lnkForums.Links.Clear()
        lnkForums.Links.Add(0, lnkForums.Text.Length, "http://forum.wegotserved.com/index.php?/forum/172-p80/")

        lnbSecurityContainer.Header.Text = "P80 Information"

        lbcSupport.Header.Text = "Support Links"

        ' A missing web.config or a missing Version key throws inside P80Version and is caught
        ' here.
        Try
            lblVersion.Text = "P80 Version: " & P80Version()
        Catch
            lblVersion.Text = "P80 Directory Not Exist"
        End Try

        ' The group must exist before BuildGrantedList finds it by name. BuildGrantedList must
        ' also run before BuildRemoteDesktopUsers, which leaves out names already granted.
        CreateP80Group()
        BuildGrantedList()
        BuildRemoteDesktopUsers()

        Dim appConfigDoc As System.Xml.XmlDocument
        Dim authNode As XmlNode

        appConfigDoc = New XmlDocument
        appConfigDoc.Load(sConfigFile)

        authNode = appConfigDoc.SelectSingleNode("//configuration/system.web/authentication")
        ' Item(0) is read as the mode attribute, so mode must be the first attribute of the
        ' authentication element. Setting Checked to True raises chkBypassWHS_CheckedChanged,
        ' which writes the IIS AuthFlags and this same file back. Setting False from the unchecked
        ' default raises nothing.
        If authNode.Attributes.Item(0).Value = "Windows" Then
            chkBypassWHS.Checked = True
        Else
            chkBypassWHS.Checked = False
        End If

        'Read User vs Admin vs Public
        '<allow roles="P80" />
        Dim mySecDoc As XmlDocument

        mySecDoc = New XmlDocument
        mySecDoc.Load(sConfigFile)

        'Check for Private
        Dim aNode As XmlNode
        Dim bNode As XmlNode
        ' The detection order matters. Private is read from an allow roles="P80" rule, Public from
        ' a P80 link in the home list, and anything else is WHS Users. Comment and text nodes have
        ' Nothing for Attributes, hence the checks.
        For Each aNode In mySecDoc.SelectSingleNode("//configuration/system.web/authorization")
            If Not (aNode.Attributes Is Nothing) Then
                If Not (aNode.Attributes("roles") Is Nothing) Then
                    If aNode.Attributes("roles").InnerText = "P80" Then
                        ' Each Checked set that changes state raises that button's CheckedChanged
                        ' handler, so opening the tab reapplies the detected mode to both link
                        ' lists and web.config.
                        btnPrivate.Checked = True
                        btnPublic.Checked = False
                        btnWHSUsers.Checked = False
                        Exit Sub
                    End If
                End If
            End If
        Next

        'Check for Public
        mySecDoc.Load(sPublicFile)
        ' Only Public mode leaves a P80 link in the home list, because every mode handler calls
        ' RemovePrevLink before adding links.
        For Each bNode In mySecDoc.DocumentElement.ChildNodes
            If Not (bNode.Attributes Is Nothing) Then
                If Not (bNode.Attributes("name") Is Nothing) Then
                    If bNode.Attributes("name").InnerText = "P80" Then
                        btnPrivate.Checked = False
                        btnPublic.Checked = True
                        btnWHSUsers.Checked = False
                        Exit Sub
                    End If
                End If
            End If
        Next

        'Must be WHSUsers
        btnWHSUsers.Checked = True
        btnPublic.Checked = False
        btnPrivate.Checked = False

    End Sub

    Public Sub New(ByVal width As Integer, ByVal height As Integer, ByVal consoleServices As IConsoleServices)
        ' Me.New() loads all files and applies the mode before the size and console services are
        ' stored.
        Me.New()
        Me.Width = width
        Me.Height = height
        m_consoleServices = consoleServices
    End Sub

#End Region

#Region "Code to Read Web.config for P80 Version"
    Private Function P80Version() As String
        Dim sVersion As String = ""

        Dim n As Integer = 0
        'Retrieve information from the file itself
        Dim appConfigDoc As XmlDocument

        appConfigDoc = New XmlDocument
        appConfigDoc.Load(GetPFDir() & "\P80\web.config")

        ' This is Nothing when no add element has key Version, and the loop below then throws.
        Dim versionNode As XmlNode = appConfigDoc.SelectSingleNode("//configuration/appSettings/add[@key ='Version']")

        ' n follows the position of Attr so the attribute can be read by index. For example, in
        ' add key="Version" value="x", n is 1 when the value attribute is reached.
        For Each Attr As Object In versionNode.Attributes
            If versionNode.Attributes.Item(n).Name = "value" Then
                sVersion = versionNode.Attributes.Item(n).Value()
            End If
            n = n + 1
        Next Attr

        Return sVersion

    End Function
#End Region

#Region "Code to Read Web.config for authentication mode and Radio Buttons for P80 Security"

    ''' <summary>
    ''' Public lists P80 in both the home and the remote link lists. RemovePrevLink runs first
    ''' because SetLink always appends and would otherwise leave duplicate links.
    ''' </summary>
    Private Sub btnPublic_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles btnPublic.CheckedChanged
        If btnPublic.Checked Then

            'Remove private link from remote webpage config file
            'Remove public link from home webpage config file
            RemovePrevLink()

            'Put public link in /home/webpages config file
            'for everyone to access
            SetLink("Public")

            'Put private link in /remote/webpages config file
            'for admins to access
            SetLink("Private")
            UpdateWebConfig("Public")
            lblPublic.Visible = True
            lblWHSUsers.Visible = False

            lstGranted.Visible = False
            lstNoAccess.Visible = False
            lblGranted.Visible = False
            lblNoAccess.Visible = False
            hlpLink.Visible = False
        End If
    End Sub

    Private Sub btnPrivate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrivate.CheckedChanged
        If btnPrivate.Checked Then
            RemovePrevLink()
            SetLink("Private")
            lstNoAccess.Visible = True
            lstGranted.Visible = True
            lstNoAccess.Enabled = True
            lstGranted.Enabled = True
            UpdateWebConfig("Private")
            lblPublic.Visible = False
            lblWHSUsers.Visible = False
            lblGranted.Visible = True
            lblNoAccess.Visible = True
            hlpLink.Visible = True
        End If
    End Sub

    Private Sub btnWHSUsers_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles btnWHSUsers.CheckedChanged
        If btnWHSUsers.Checked Then

            RemovePrevLink()
            SetLink("Private")

            lstNoAccess.Visible = False
            lstGranted.Visible = False
            UpdateWebConfig("WHSUsers")
            lblPublic.Visible = False
            lblWHSUsers.Visible = True
            lblGranted.Visible = False
            lblNoAccess.Visible = False
            hlpLink.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Every WebSite entry named P80 is removed from both lists and both files are saved, so
    ''' afterwards neither list shows P80.
    ''' </summary>
    Private Sub RemovePrevLink()
        'Remove the link from the /home and /remote webpages
        Dim appConfigDoc As XmlDocument
        Dim WebSiteNode As XmlNode
        Dim WSNode As XmlNode
        appConfigDoc = New XmlDocument
        appConfigDoc.Load(sPublicFile)

        'Check for the Public link to P80
        For Each WebSiteNode In appConfigDoc.DocumentElement.ChildNodes
            If Not (WebSiteNode.Attributes Is Nothing) Then
                If Not (WebSiteNode.Attributes("name") Is Nothing) Then
                    If WebSiteNode.Attributes("name").InnerText = "P80" Then
                        WebSiteNode.ParentNode.RemoveChild(WebSiteNode)
                    End If
                End If
            End If
        Next

        'Save the public file
        appConfigDoc.Save(sPublicFile)

        appConfigDoc.Load(sPrivateFile)
        For Each WSNode In appConfigDoc.DocumentElement.ChildNodes
            If Not (WSNode.Attributes Is Nothing) Then
                If Not (WSNode.Attributes("name") Is Nothing) Then
                    If WSNode.Attributes("name").InnerText = "P80" Then
                        WSNode.ParentNode.RemoveChild(WSNode)
                    End If
                End If
            End If
        Next

        'Save the private/remote file
        appConfigDoc.Save(sPrivateFile)
    End Sub

    ''' <summary>
    ''' sType "Public" writes to the home list and any other value writes to the remote list. The
    ''' entry is appended without checking for an existing one.
    ''' </summary>
    Private Sub SetLink(ByVal sType As String)
        'Add the web site icon and link to the webpage on
        '<WebSite name="P80" uri="/P80" imageUrl="/home/images/P80.ico" absolute="False" />

        Dim appConfigDoc As XmlDocument
        Dim appConfigElement As XmlNode
        Dim appConfigElement_New As XmlNode

        Dim appConfigNamedAttribute_name As XmlAttribute
        Dim appConfigNamedAttribute_uri As XmlAttribute
        Dim appConfigNamedAttribute_imageUrl As XmlAttribute
        Dim appConfigNamedAttribute_Absolute As XmlAttribute

        appConfigDoc = New XmlDocument
        If sType = "Public" Then
            appConfigDoc.Load(sPublicFile)
        Else
            appConfigDoc.Load(sPrivateFile)
        End If

        ' The root must be named WebSites, or appConfigElement is Nothing and AppendChild throws.
        appConfigElement = appConfigDoc.SelectSingleNode("/WebSites")

        appConfigElement_New = appConfigDoc.CreateNode(XmlNodeType.Element, "WebSite", "")

        appConfigNamedAttribute_name = appConfigDoc.CreateAttribute("name")
        appConfigNamedAttribute_uri = appConfigDoc.CreateAttribute("uri")
        appConfigNamedAttribute_imageUrl = appConfigDoc.CreateAttribute("imageUrl")
        appConfigNamedAttribute_Absolute = appConfigDoc.CreateAttribute("absolute")

        appConfigNamedAttribute_name.Value = "P80"
        appConfigNamedAttribute_uri.Value = "/P80"
        appConfigNamedAttribute_imageUrl.Value = "/home/images/p80.ico"
        appConfigNamedAttribute_Absolute.Value = "false"

        appConfigElement_New.Attributes.Append(appConfigNamedAttribute_name)
        appConfigElement_New.Attributes.Append(appConfigNamedAttribute_uri)
        appConfigElement_New.Attributes.Append(appConfigNamedAttribute_imageUrl)
        appConfigElement_New.Attributes.Append(appConfigNamedAttribute_Absolute)
        appConfigElement.AppendChild(appConfigElement_New)

        If sType = "Public" Then
            'Add Public link to P80 to website for Everyone
            appConfigDoc.Save(sPublicFile)
        Else
            'Add private link to P80 to website for Administrators Only
            appConfigDoc.Save(sPrivateFile)
        End If

    End Sub

    ''' <summary>
    ''' This reads ProgramFilesDir from HKLM, the root that the p80 folder and web.config paths are
    ''' built on.
    ''' </summary>
    Private Function GetPFDir() As String
        'Used to get root dir of Program Files
        Dim PFdir As String = ""
        Try
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion")
            PFdir = key.GetValue("ProgramFilesDir").ToString
            key.Close()
            Return PFdir
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Code to move from NoAcess List to Granted List of User Names"

    Private Sub lstGranted_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstGranted.DoubleClick
        Try

            ' Nothing compares equal to an empty string here, so a double click with no selection
            ' does nothing.
            If lstGranted.SelectedItem <> "" Then
                Dim pcDir As New DirectoryServices.DirectoryEntry("WinNT://" & Environment.MachineName & ",computer")
                Dim group As System.DirectoryServices.DirectoryEntry = pcDir.Children.Find("P80", "group")
                Dim name As String = CStr(lstGranted.SelectedItem)
                Dim user As System.DirectoryServices.DirectoryEntry = pcDir.Children.Find(name, "user")
                'remove P80 from group
                group.Invoke("Remove", New Object() {user.Path.ToString})
                group.CommitChanges()
            End If

        Catch
            'Remove from P80 remote Desktop Group, and add user to the list to the right.
        End Try
        ' Both lists are rebuilt even when the removal failed and was swallowed, so they show the
        ' group as it now stands.
        BuildGrantedList()
        BuildRemoteDesktopUsers()

    End Sub

    Private Sub BuildGrantedList()

        ' Clear the ListBox control.
        lstGranted.Items.Clear()
        ' The WinNT provider binds to this machine's local accounts, so P80 here is a local group.
        Dim pcDir As New DirectoryServices.DirectoryEntry("WinNT://" & Environment.MachineName & ",computer")

        Dim group As System.DirectoryServices.DirectoryEntry = pcDir.Children.Find("P80", "group")

        ' Invoke the Members method and convert to an IEnumerable.
        Dim members As Object = group.Invoke("members", Nothing)

        'Populate the Members Listbox
        Dim member As Object
        ' Each member is a native ADSI object, and wrapping it in a DirectoryEntry gives its
        ' account name.
        For Each member In CType(members, IEnumerable)
            ' Create a DirectoryEntry object for each member.
            Using user As New DirectoryEntry(member)
                lstGranted.Items.Add(user.Name)
            End Using
        Next member

    End Sub

    Private Sub BuildRemoteDesktopUsers()
        lstNoAccess.Items.Clear()
        Dim pcDir As New DirectoryServices.DirectoryEntry("WinNT://" & Environment.MachineName & ",computer")

        Dim localizedRemoteDesktops As String
        ' S-1-5-32-555 is the well-known SID of the built-in Remote Desktop Users group.
        ' Translating it gives the group name in the system's language.
        Dim remoteDesktopSid = New SecurityIdentifier("S-1-5-32-555")
        localizedRemoteDesktops = remoteDesktopSid.Translate(GetType(NTAccount)).ToString()
        ' This strips the domain part, so "BUILTIN\Remote Desktop Users" becomes "Remote Desktop
        ' Users". With no backslash, IndexOf returns -1 and the whole name is kept.
        Dim RemoteDesktopUsers As String = localizedRemoteDesktops.Substring(localizedRemoteDesktops.IndexOf("\"c) + 1)

        Dim RDGroup As System.DirectoryServices.DirectoryEntry = pcDir.Children.Find(RemoteDesktopUsers, "group")

        ' Invoke the Members method and convert to an IEnumerable.
        Dim RDMembers As Object = RDGroup.Invoke("members", Nothing)

        'Populate the Members Listbox
        Dim RDMember As Object
        ' The no-access list is the Remote Desktop Users members minus anyone already in
        ' lstGranted, so lstGranted must be filled first.
        For Each RDMember In CType(RDMembers, IEnumerable)
            ' Create a DirectoryEntry object for each member.
            Using RDUser As New DirectoryEntry(RDMember)

                'Only add users not already granted
                If Not lstGranted.Items.Contains(RDUser.Name) Then
                    lstNoAccess.Items.Add(RDUser.Name)
                End If
            End Using
        Next RDMember
    End Sub

    Private Sub lstNoAccess_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstNoAccess.DoubleClick
        If lstNoAccess.SelectedItem <> "" Then
            Try
                Dim pcDir As New DirectoryServices.DirectoryEntry("WinNT://" & Environment.MachineName & ",computer")
                Dim group As System.DirectoryServices.DirectoryEntry = pcDir.Children.Find("P80", "group")
                Dim name As String = CStr(lstNoAccess.SelectedItem)
                Dim user As System.DirectoryServices.DirectoryEntry = pcDir.Children.Find(name, "user")
                'Add P80 from group
                group.Invoke("Add", New Object() {user.Path.ToString})
                group.CommitChanges()
            Catch
                'A group, or an account that cannot be added, stays where it is.
            End Try
            BuildGrantedList()
            BuildRemoteDesktopUsers()
        End If
    End Sub

#End Region

#Region "Code To Update the Web.config file for Public/Private/WHS Authentication Settings"

    ''' <summary>
    ''' The authorization element is emptied and saved before the new rules are added. An sType
    ''' other than the three cases leaves the section empty.
    ''' </summary>
    Private Sub UpdateWebConfig(ByVal sType As String)
        ' Update the config file

        Dim appConfigElement As XmlNode
        Dim appConfigDoc As XmlDocument
        appConfigDoc = New XmlDocument
        appConfigDoc.Load(sConfigFile)
        appConfigElement = appConfigDoc.SelectSingleNode("//configuration/system.web/authorization")
        appConfigElement.InnerXml = ""
        'everyone Public
        'members Private 
        'WHS Users LAN Only
        appConfigDoc.Save(sConfigFile)

        'for public it will always be <configuration><system.web><authorization><allow users="*"/>

        'if else most likely private
        'would be <configuration><system.web><authorization>
        '<deny users="?" /> ---deny anonymous users
        '<allow roles="P80" /> ---allow the members of the P80 group
        '<deny users="*" /> ---deny everyone else
        '</authorization></system.web></configuration>

        'anything other than public or private means default
        'the default configuration is 
        '<authorization>
        '<deny users="?" />
        '<allow users="*" />
        '</authorization>

        Dim authorizationNode As XmlNode
        Dim authorizationRuleNode As XmlNode
        Dim authorizationAllowWHSName As XmlAttribute
        Dim authorizationAllowWHSConfigUsers As XmlAttribute
        Dim authorizationDenyInternetConfigUsers As XmlAttribute

        Select Case sType
            Case "Public" 'allow users="*"
                ' A lone allow users="*" admits anonymous visitors too.
                authorizationNode = appConfigDoc.CreateNode(XmlNodeType.Element, "allow", "")
                authorizationAllowWHSName = appConfigDoc.CreateAttribute("users")
                authorizationAllowWHSName.Value = "*" 'allow everyone
                authorizationNode.Attributes.Append(authorizationAllowWHSName)
                appConfigElement.AppendChild(authorizationNode)

            Case "WHSUsers"
                authorizationRuleNode = appConfigDoc.CreateNode(XmlNodeType.Element, "deny", "")
                authorizationNode = appConfigDoc.CreateNode(XmlNodeType.Element, "allow", "")
                authorizationDenyInternetConfigUsers = appConfigDoc.CreateAttribute("users")
                authorizationAllowWHSConfigUsers = appConfigDoc.CreateAttribute("users")
                authorizationDenyInternetConfigUsers.Value = "?" 'deny Anonymous
                authorizationAllowWHSConfigUsers.Value = "*" 'allow Logged On Users
                authorizationRuleNode.Attributes.Append(authorizationDenyInternetConfigUsers)
                authorizationNode.Attributes.Append(authorizationAllowWHSConfigUsers)
                ' This writes deny ? then allow *, so any signed-in user passes and anonymous
                ' visitors are refused.
                appConfigElement.AppendChild(authorizationRuleNode)
                appConfigElement.AppendChild(authorizationNode)

            Case "Private"
                Dim AuthDenyAnonymous As XmlNode
                Dim AuthDenyAnonymousName As XmlAttribute
                Dim AuthDenyAllName As XmlAttribute
                Dim AuthAllowP80Role As XmlAttribute

                AuthDenyAnonymous = appConfigDoc.CreateNode(XmlNodeType.Element, "deny", "")
                authorizationNode = appConfigDoc.CreateNode(XmlNodeType.Element, "deny", "")
                authorizationRuleNode = appConfigDoc.CreateNode(XmlNodeType.Element, "allow", "")
                AuthDenyAnonymousName = appConfigDoc.CreateAttribute("users")
                AuthDenyAllName = appConfigDoc.CreateAttribute("users")
                AuthAllowP80Role = appConfigDoc.CreateAttribute("roles")
                AuthDenyAnonymousName.Value = "?" 'deny Anonymous
                AuthDenyAllName.Value = "*" 'deny all other users
                AuthAllowP80Role.Value = "P80" 'Allow users in P80 security group
                AuthDenyAnonymous.Attributes.Append(AuthDenyAnonymousName)
                authorizationNode.Attributes.Append(AuthDenyAllName)
                authorizationRuleNode.Attributes.Append(AuthAllowP80Role)
                ' ASP.NET checks these rules top down and stops at the first match, so allow P80
                ' must come before deny *: the written order is deny ?, allow P80, deny *.
                appConfigElement.AppendChild(AuthDenyAnonymous)
                appConfigElement.AppendChild(authorizationRuleNode)
                appConfigElement.AppendChild(authorizationNode)

        End Select

        appConfigDoc.Save(sConfigFile)
    End Sub

    Private Sub CreateP80Group()

        ' Adding a group that already exists fails, and the empty Catch lets this run every time
        ' the tab opens.
        Try

            Dim pcDir As New DirectoryServices.DirectoryEntry("WinNT://" & Environment.MachineName & ",computer")

            Dim group As DirectoryEntry = pcDir.Children.Add("P80", "group")
            group.Invoke("Put", New Object() {"Description", "P80 Security Group used for access to the P80 Add-In for WHS"})
            group.CommitChanges()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' IIS metabase AuthFlags 4 is integrated Windows sign-in and 1 is anonymous. The web.config
    ''' authentication mode is switched to match, Windows or Forms.
    ''' </summary>
    Private Sub chkBypassWHS_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkBypassWHS.CheckedChanged
        Dim sSitePath As String = "IIS://localhost/W3SVC/1/Root/P80"
        Dim oSite As New DirectoryServices.DirectoryEntry(sSitePath)
        Dim AuthFlags As System.DirectoryServices.PropertyValueCollection = oSite.Properties("AuthFlags")

        If chkBypassWHS.Checked Then
            AuthFlags.Value = 4
        Else
            AuthFlags.Value = 1
        End If
        oSite.CommitChanges()

        Dim appConfigDoc As New XmlDocument
        Dim appConfigElement As XmlNode

        appConfigDoc.Load(sConfigFile)

        appConfigElement = appConfigDoc.SelectSingleNode("//configuration/system.web/authentication")
        If chkBypassWHS.Checked Then
            appConfigElement.Attributes.Item(0).Value = "Windows"
        Else
            appConfigElement.Attributes.Item(0).Value = "Forms"
        End If
        appConfigDoc.Save(sConfigFile)

    End Sub

#End Region

End Class
