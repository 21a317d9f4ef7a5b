' Stand-in for the Windows Home Server's storage manager (Microsoft.HomeServer.Controls.QSM): disks,
' storage figures and open share connections, read from the host data.
Imports System.Xml

Namespace Microsoft.HomeServer.Controls.QSM

    Public Class Disk
        Public BusType As Integer
        Public Capacity As Long
        Public FreeSpace As Long
        Public UsedSpace As Long
        Public ID As Guid
        Public SystemId As Guid
        Public IsConnected As Boolean
        Public IsExternal As Boolean
        Public IsHidden As Boolean
        Public IsUsedByBackupDatabase As Boolean
        Public QsmDisk As Boolean
        Public Location As String
        Public MountPath As String
        Public Name As String
        Public Role As Integer
        Public Status As Integer
        Public StatusText As String
    End Class

    Public Class ShareConnection
        Public ShareName As String
        Public MachineName As String
        Public UserName As String
        Public NumberOfFiles As Integer
    End Class

    Public Class QSMMgr
        Public Shared Function GetDisks() As Disk()
            Dim list As New List(Of Disk)
            For Each n As XmlNode In HostData.Items("Disks/Disk")
                Dim d As New Disk()
                d.Name = HostData.Text(n, "Name")
                d.BusType = CInt(HostData.Number(n, "BusType"))
                d.Capacity = HostData.Number(n, "Capacity")
                d.UsedSpace = HostData.Number(n, "UsedSpace")
                d.FreeSpace = d.Capacity - d.UsedSpace
                d.ID = New Guid(HostData.Text(n, "ID"))
                d.SystemId = New Guid(HostData.Text(n, "SystemId"))
                d.IsConnected = HostData.Flag(n, "IsConnected")
                d.IsExternal = HostData.Flag(n, "IsExternal")
                d.IsHidden = HostData.Flag(n, "IsHidden")
                d.IsUsedByBackupDatabase = HostData.Flag(n, "IsUsedByBackupDatabase")
                d.QsmDisk = HostData.Flag(n, "QsmDisk")
                d.Location = HostData.Text(n, "Location")
                d.MountPath = HostData.Text(n, "MountPath")
                d.Role = CInt(HostData.Number(n, "Role"))
                d.Status = CInt(HostData.Number(n, "Status"))
                d.StatusText = HostData.Text(n, "StatusText")
                list.Add(d)
            Next
            Return list.ToArray()
        End Function

        ''' <summary>The space that the shared folders take, and the part of it that duplication adds.</summary>
        Public Shared Sub GetSharedFoldersSize(ByRef sharedSize As Long, ByRef duplicationSize As Long)
            sharedSize = HostData.Storage("SharedFolders")
            duplicationSize = HostData.Storage("Duplication")
        End Sub

        Public Shared Function GetBackupSize() As Long
            Return HostData.Storage("Backup")
        End Function

        ''' <summary>The storage pool: the sum of the storage disks' capacities.</summary>
        Public Shared Function GetStorageSize() As Long
            Return GetDisks().Where(Function(d) d.QsmDisk).Sum(Function(d) d.Capacity)
        End Function

        Public Shared Function GetStorageUsedSpace() As Long
            Return GetDisks().Where(Function(d) d.QsmDisk).Sum(Function(d) d.UsedSpace)
        End Function

        Public Shared Function GetStorageFreeSpace() As Long
            Return GetStorageSize() - GetStorageUsedSpace()
        End Function

        ''' <summary>Healthy while every disk is; otherwise the status text of the first that is not.</summary>
        Public Shared Function GetGlobalStatus() As String
            For Each d As Disk In GetDisks()
                If d.StatusText <> "Healthy" Then Return d.StatusText
            Next
            Return "Healthy"
        End Function

        Public Shared Function GetShareConnections() As ShareConnection()
            Dim list As New List(Of ShareConnection)
            For Each n As XmlNode In HostData.Items("ShareConnections/Connection")
                Dim c As New ShareConnection()
                c.ShareName = HostData.Text(n, "ShareName")
                c.MachineName = HostData.Text(n, "MachineName")
                c.UserName = HostData.Text(n, "UserName")
                c.NumberOfFiles = CInt(HostData.Number(n, "NumberOfFiles"))
                list.Add(c)
            Next
            Return list.ToArray()
        End Function
    End Class
End Namespace
