' Stand-in for IIS's Windows sign-in (Mono's WindowsAuthenticationModule is not implemented): while
' web.config's authentication mode is Windows, the request's user is the name that nginx passes from the
' request's Basic credentials as REMOTE_USER, in the roles of the local groups that the host data
' (P80_HOST_DATA) lists it in. No password is checked.
Imports System.Security.Principal
Imports System.Web
Imports System.Web.Configuration

Public Class WindowsAuthentication
    Implements IHttpModule

    Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
        AddHandler application.AuthenticateRequest, AddressOf Authenticate
    End Sub

    Private Sub Authenticate(ByVal sender As Object, ByVal e As EventArgs)
        Dim context As HttpContext = CType(sender, HttpApplication).Context
        Dim section As AuthenticationSection = CType(WebConfigurationManager.GetSection("system.web/authentication"), AuthenticationSection)
        Dim name As String = context.Request.ServerVariables("REMOTE_USER")
        If section.Mode = AuthenticationMode.Windows AndAlso Not String.IsNullOrEmpty(name) Then
            context.User = New GenericPrincipal(New GenericIdentity(name, "Windows"), Groups(name))
        End If
    End Sub

    Private Shared Function Groups(ByVal name As String) As String()
        Dim doc As New Xml.XmlDocument()
        doc.Load(Environment.GetEnvironmentVariable("P80_HOST_DATA"))
        Dim list As New List(Of String)
        For Each m As Xml.XmlNode In doc.SelectNodes("/HomeServer/Groups/Group/Member")
            If String.Equals(m.InnerText, name, StringComparison.OrdinalIgnoreCase) Then list.Add(m.ParentNode.Attributes("Name").Value)
        Next
        Return list.ToArray()
    End Function

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub
End Class
