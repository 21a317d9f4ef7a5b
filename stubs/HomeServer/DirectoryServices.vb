' Stand-in for System.DirectoryServices, whose Mono provider speaks LDAP only: the local accounts of
' WinNT://<machine> are the host data's users and groups, and an IIS://localhost/<path> metabase entry is
' the host data's IIS entry of that path. Also SecurityIdentifier and NTAccount in the global namespace,
' where Visual Basic finds them before System.Security.Principal's (Mono cannot name S-1-5-32-555): a
' group's SID is the one that the host data records for it.
Imports System.Xml

Namespace System.DirectoryServices

    Public Class DirectoryEntry
        Inherits Global.System.ComponentModel.Component
        Public ReadOnly Path As String
        Private ReadOnly changes As New Dictionary(Of String, Object)
        Private isNew As Boolean

        Public Sub New(ByVal path As String)
            Me.Path = path
        End Sub

        ''' <summary>An entry for a member that a group's "members" handed out.</summary>
        Public Sub New(ByVal adsObject As Object)
            Me.New(CType(adsObject, DirectoryEntry).Path)
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return Path.Substring(Path.LastIndexOf("/"c) + 1)
            End Get
        End Property

        Public ReadOnly Property Children() As DirectoryEntries
            Get
                Return New DirectoryEntries(Me)
            End Get
        End Property

        Public ReadOnly Property Properties(ByVal propertyName As String) As PropertyValueCollection
            Get
                Return New PropertyValueCollection(Me, propertyName)
            End Get
        End Property

        ''' <summary>The host data element of this entry (Nothing for a new or unknown one).</summary>
        Friend Function Node(ByVal doc As XmlDocument) As XmlElement
            Const iis As String = "IIS://localhost/"
            If Path.StartsWith(iis, StringComparison.OrdinalIgnoreCase) Then
                For Each n As XmlElement In doc.SelectNodes("/HomeServer/IIS/Entry")
                    If String.Equals(n.GetAttribute("Path"), Path.Substring(iis.Length), StringComparison.OrdinalIgnoreCase) Then Return n
                Next
                Return Nothing
            End If
            For Each n As XmlElement In doc.SelectNodes("/HomeServer/Users/User|/HomeServer/Groups/Group")
                If String.Equals(n.GetAttribute(If(n.Name = "User", "LogOnName", "Name")), Name, StringComparison.OrdinalIgnoreCase) Then Return n
            Next
            Return Nothing
        End Function

        Friend Function Value(ByVal propertyName As String) As Object
            If changes.ContainsKey(propertyName) Then Return changes(propertyName)
            Dim n As XmlElement = Node(HostData.Load())
            If n Is Nothing OrElse Not n.HasAttribute(propertyName) Then Return Nothing
            Return n.GetAttribute(propertyName)
        End Function

        Friend Sub SetValue(ByVal propertyName As String, ByVal value As Object)
            changes(propertyName) = value
        End Sub

        Friend Shared Function Create(ByVal path As String) As DirectoryEntry
            Return New DirectoryEntry(path) With {.isNew = True}
        End Function

        ''' <summary>Put sets a property; a group's "members", "Add" and "Remove" read and change its members.</summary>
        Public Function Invoke(ByVal methodName As String, ParamArray args() As Object) As Object
            Dim method As String = methodName.ToLowerInvariant()
            Select Case method
                Case "put"
                    SetValue(CStr(args(0)), args(1))
                    Return Nothing
                Case "members"
                    Dim list As New List(Of DirectoryEntry)
                    For Each m As XmlNode In Node(HostData.Load()).SelectNodes("Member")
                        list.Add(New DirectoryEntry(Path.Substring(0, Path.LastIndexOf("/"c) + 1) & m.InnerText))
                    Next
                    Return list
                Case "add", "remove"
                    Dim doc As XmlDocument = HostData.Load()
                    Dim group As XmlElement = Node(doc)
                    Dim user As String = New DirectoryEntry(CStr(args(0))).Name
                    Dim member As XmlNode = Nothing
                    For Each m As XmlNode In group.SelectNodes("Member")
                        If String.Equals(m.InnerText, user, StringComparison.OrdinalIgnoreCase) Then member = m
                    Next
                    If method = "add" Then
                        If member IsNot Nothing Then Throw New Runtime.InteropServices.COMException("The specified account name is already a member of the group.")
                        group.AppendChild(doc.CreateElement("Member")).InnerText = user
                    Else
                        If member Is Nothing Then Throw New Runtime.InteropServices.COMException("The specified account name is not a member of the group.")
                        group.RemoveChild(member)
                    End If
                    HostData.Save(doc)
                    Return Nothing
            End Select
            Throw New NotSupportedException(methodName)
        End Function

        ''' <summary>Writes the changed properties, and a new group, to the host data.</summary>
        Public Sub CommitChanges()
            Dim doc As XmlDocument = HostData.Load()
            Dim n As XmlElement = Node(doc)
            If isNew Then
                If n IsNot Nothing Then Throw New Runtime.InteropServices.COMException("The account already exists.")
                n = CType(doc.SelectSingleNode("/HomeServer/Groups").AppendChild(doc.CreateElement("Group")), XmlElement)
                n.SetAttribute("Name", Name)
                isNew = False
            End If
            If n Is Nothing Then Throw New Runtime.InteropServices.COMException("The path " & Path & " was not found.")
            For Each c In changes
                n.SetAttribute(c.Key, Convert.ToString(c.Value, Globalization.CultureInfo.InvariantCulture))
            Next
            changes.Clear()
            HostData.Save(doc)
        End Sub
    End Class

    Public Class DirectoryEntries
        Private ReadOnly parent As DirectoryEntry

        Friend Sub New(ByVal parent As DirectoryEntry)
            Me.parent = parent
        End Sub

        Private Function ChildPath(ByVal name As String) As String
            Return parent.Path.Split(","c)(0) & "/" & name
        End Function

        ''' <summary>A user or group of the computer; it must exist.</summary>
        Public Function Find(ByVal name As String, ByVal schemaClassName As String) As DirectoryEntry
            Dim child As New DirectoryEntry(ChildPath(name))
            Dim n As XmlElement = child.Node(HostData.Load())
            If n Is Nothing OrElse Not String.Equals(n.Name, schemaClassName, StringComparison.OrdinalIgnoreCase) Then
                Throw New Runtime.InteropServices.COMException("The " & schemaClassName & " name could not be found: " & name)
            End If
            Return child
        End Function

        ''' <summary>A new group of the computer, made by its CommitChanges.</summary>
        Public Function Add(ByVal name As String, ByVal schemaClassName As String) As DirectoryEntry
            If Not String.Equals(schemaClassName, "group", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException(schemaClassName)
            Return DirectoryEntry.Create(ChildPath(name))
        End Function
    End Class

    Public Class PropertyValueCollection
        Private ReadOnly entry As DirectoryEntry
        Private ReadOnly name As String

        Friend Sub New(ByVal entry As DirectoryEntry, ByVal name As String)
            Me.entry = entry
            Me.name = name
        End Sub

        Public Property Value() As Object
            Get
                Return entry.Value(name)
            End Get
            Set(ByVal value As Object)
                entry.SetValue(name, value)
            End Set
        End Property
    End Class
End Namespace

Public Class NTAccount
    Private ReadOnly name As String

    Public Sub New(ByVal name As String)
        Me.name = name
    End Sub

    Public Overrides Function ToString() As String
        Return name
    End Function
End Class

Public Class SecurityIdentifier
    Private ReadOnly sid As String

    Public Sub New(ByVal sddlForm As String)
        sid = sddlForm
    End Sub

    ''' <summary>The built-in group whose SID the host data records, as BUILTIN\name.</summary>
    Public Function Translate(ByVal targetType As Type) As NTAccount
        For Each n As XmlElement In HostData.Items("Groups/Group")
            If n.GetAttribute("SID") = sid Then Return New NTAccount("BUILTIN\" & n.GetAttribute("Name"))
        Next
        Throw New Security.Principal.IdentityNotMappedException("Some or all identity references could not be translated.")
    End Function
End Class
