' Stand-in for the local accounts of System.DirectoryServices.AccountManagement, which Mono lacks:
' users and groups are those of the host data.
Imports System.Xml

Namespace System.DirectoryServices.AccountManagement

    Public Enum ContextType
        Machine = 0
        Domain = 1
        ApplicationDirectory = 2
    End Enum

    Public Enum IdentityType
        SamAccountName = 0
        Name = 1
    End Enum

    Public Class PrincipalContext
        Implements IDisposable
        Public ReadOnly ContextType As ContextType

        Public Sub New(ByVal contextType As ContextType)
            Me.ContextType = contextType
        End Sub

        ''' <summary>Nothing to release: the host data is read on each call.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public MustInherit Class Principal
        Implements IDisposable
        Public Property Name As String

        ''' <summary>Nothing to release: the host data is read on each call.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>An account name without its machine or domain part ("SERVER\bob" is "bob").</summary>
        Protected Shared Function AccountName(ByVal identity As String) As String
            If identity Is Nothing Then Return ""
            Return identity.Substring(identity.LastIndexOf("\"c) + 1)
        End Function
    End Class

    Public Class GroupPrincipal
        Inherits Principal

        Public Shared Function FindByIdentity(ByVal context As PrincipalContext, ByVal identityValue As String) As GroupPrincipal
            For Each n As XmlNode In HostData.Items("Groups/Group")
                If String.Equals(HostData.Text(n, "Name"), AccountName(identityValue), StringComparison.OrdinalIgnoreCase) Then
                    Return New GroupPrincipal() With {.Name = HostData.Text(n, "Name")}
                End If
            Next
            Return Nothing
        End Function
    End Class

    Public Class UserPrincipal
        Inherits Principal

        Public Shared Function FindByIdentity(ByVal context As PrincipalContext, ByVal identityType As IdentityType, ByVal identityValue As String) As UserPrincipal
            For Each n As XmlNode In HostData.Items("Users/User")
                If String.Equals(HostData.Text(n, "LogOnName"), AccountName(identityValue), StringComparison.OrdinalIgnoreCase) Then
                    Return New UserPrincipal() With {.Name = HostData.Text(n, "LogOnName")}
                End If
            Next
            Return Nothing
        End Function

        Public Function IsMemberOf(ByVal group As GroupPrincipal) As Boolean
            For Each m As XmlNode In HostData.Items("Groups/Group/Member")
                If String.Equals(HostData.Text(m.ParentNode, "Name"), group.Name, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(m.InnerText, Name, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function
    End Class
End Namespace
