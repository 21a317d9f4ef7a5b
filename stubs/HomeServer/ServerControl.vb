' Stand-in for the server's power control (Microsoft.HomeServer.Common.Client.QShutdown) and account
' switch (Microsoft.HomeServer.Controls.UserUtils): each records the change in the host data.
Imports System.Xml

Namespace Microsoft.HomeServer.Common.Client
    Public Class QShutdown
        Public Shared Sub Shutdown()
            Request("Shutdown")
        End Sub

        Public Shared Sub Reboot()
            Request("Reboot")
        End Sub

        Private Shared Sub Request(ByVal action As String)
            Dim doc As XmlDocument = HostData.Load()
            Dim power As XmlElement = CType(doc.SelectSingleNode("/HomeServer/Power"), XmlElement)
            If power Is Nothing Then power = CType(doc.DocumentElement.AppendChild(doc.CreateElement("Power")), XmlElement)
            power.SetAttribute("Requested", action)
            power.SetAttribute("At", DateTime.Now.ToString("s"))
            HostData.Save(doc)
        End Sub
    End Class
End Namespace

Namespace Microsoft.HomeServer.Controls
    Public Class UserUtils
        Public Shared Sub SetUserState(ByVal logOnName As String, ByVal enabled As Boolean)
            Dim doc As XmlDocument = HostData.Load()
            Dim user As XmlElement = CType(doc.SelectSingleNode("/HomeServer/Users/User[@LogOnName='" & logOnName.Replace("'", "") & "']"), XmlElement)
            If user Is Nothing Then Throw New ArgumentException("No such user: " & logOnName)
            user.SetAttribute("Enabled", If(enabled, "1", "0"))
            HostData.Save(doc)
        End Sub
    End Class
End Namespace
