' Master page code that gates access, picks the stylesheet and sets the menu state for each page
' using it. On load it reads P80\web.config under the Program Files folder named in the registry
' by GetPFDir. If that file's authorization section has an entry whose users attribute is P80, it
' checks the current user with IsUserInGroup and redirects non-members. It then takes the
' stylesheet from the session. The menu buttons are disabled until Session("Configured") is 1;
' after that, the button matching the current page is marked.
Imports System.Web
Imports System.Web.UI
Imports System.DirectoryServices.AccountManagement

Partial Public Class P80
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With ProgramFilesDir set to C:\Program Files, this gives C:\Program
        ' Files\P80\web.config.
        Dim sConfigFile As String = GetPFDir() & "\P80\web.config"
        Dim xDoc As Xml.XmlDocument = New Xml.XmlDocument()
        xDoc.Load(sConfigFile)
        ' Loops over the child entries of the authorization element; some child nodes, such as
        ' comments, have no Attributes, hence the Nothing check.
        For Each xNode As Xml.XmlNode In xDoc.SelectSingleNode("//configuration/system.web/authorization")
            If (Not xNode.Attributes Is Nothing) AndAlso (Not xNode.Attributes("users") Is Nothing) AndAlso xNode.Attributes("users").InnerText = "P80" Then
                ' ContextType.Machine looks up the user and group among the local machine's
                ' accounts.
                If IsUserInGroup(HttpContext.Current.User.Identity.Name, "P80", ContextType.Machine) = False Then
                    Dim sServername As String
                    sServername = Request.ServerVariables("Server_Name")
                    ' Response.Redirect(url) ends the current response by default, so the rest of
                    ' Page_Load does not run for non-members.
                    Response.Redirect("Https://" & sServername & "/remote/default.aspx")
                End If
            End If
        Next

        ' override the default stylesheet with the one saved in the session variable
        If Session("GUI") <> "" Then
            ' The session value is used unchanged as the link's href.
            lnkStyleSheet.Href = Session("GUI")

        Else
            lnkStyleSheet.Href = "~/css/thin.css"
        End If

        ' Any value other than 1, including an unset session entry, leaves every menu button
        ' disabled.
        If Session("Configured") <> 1 Then
            menuSummary.Enabled = False
            menuServices.Enabled = False
            menuShares.Enabled = False
            menuUsers.Enabled = False
            menuNotifications.Enabled = False
            menuDrives.Enabled = False

            menuSummary.CssClass = "button-disable"
            menuServices.CssClass = "button-disable"
            menuShares.CssClass = "button-disable"
            menuUsers.CssClass = "button-disable"
            menuNotifications.CssClass = "button-disable"
            menuDrives.CssClass = "button-disable"
        Else
            Dim sPage As String

            ' For /P80/Services.aspx this gives Services.aspx; the comparisons are case-sensitive,
            ' so a differently cased name leaves every button unchanged.
            sPage = Request.Url.Segments.Last

            If sPage = "Default.aspx" Then
                menuSummary.CssClass = "button"
            ElseIf sPage = "Services.aspx" Then
                menuServices.CssClass = "button"
            ElseIf sPage = "Drives.aspx" Then
                menuDrives.CssClass = "button"
            ElseIf sPage = "Shares.aspx" Then
                menuShares.CssClass = "button"
            ElseIf sPage = "Users.aspx" Then
                menuUsers.CssClass = "button"
            ElseIf sPage = "Notifications.aspx" Then
                menuNotifications.CssClass = "button"
            ElseIf sPage = "Config.aspx" Then
                ' The configuration and error pages both highlight the Summary button.
                menuSummary.CssClass = "button"
            ElseIf sPage = "ErrorPage.aspx" Then
                menuSummary.CssClass = "button"
            End If

        End If
    End Sub

    Public Shared Function IsUserInGroup(ByVal username As String, ByVal groupname As String, ByVal type As ContextType) As Boolean
        ' The context and any principals found are disposed in Finally, even when the method
        ' returns early.
        Dim ctx As New PrincipalContext(type)
        Dim grp As GroupPrincipal = Nothing
        Dim user As UserPrincipal = Nothing
        Dim bFound As Boolean

        Try
            user = UserPrincipal.FindByIdentity(ctx, IdentityType.SamAccountName, username)
            grp = GroupPrincipal.FindByIdentity(ctx, groupname)

            ' An unknown user or group counts as not a member.
            If user Is Nothing OrElse grp Is Nothing Then
                Return False
            End If

            bFound = user.IsMemberOf(grp)

            Return bFound
        Finally
            If user IsNot Nothing Then user.Dispose()
            If grp IsNot Nothing Then grp.Dispose()
            ctx.Dispose()
        End Try

    End Function

    Private Function GetPFDir() As String
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim installPath As String
        installPath = ""
        Try
            regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion")
            ' The registry value is read under HKEY_LOCAL_MACHINE.
            installPath = regkey.GetValue("ProgramFilesDir").ToString()
            regkey.Close()
            Return installPath
        Catch ex As System.Exception
            Return False
        End Try
    End Function
End Class
