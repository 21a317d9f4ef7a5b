' Stand-in for the Windows Home Server SDK (Microsoft.HomeServer.SDK.Interop.v1): the server's
' notifications, backup times, client computers, shares and users, read from the host data.
Imports System.Xml

Namespace Microsoft.HomeServer.SDK.Interop.v1

    Public Enum WHS_Notification_Severity
        WHS_INFO = 1
        WHS_WARNING = 2
        WHS_ERROR = 3
    End Enum

    Public Enum WHS_Notification_Type
        WHSNotificationOn = 0
        WHSNotificationOff = 1
    End Enum

    Public Enum WHSBackupState
        WHSBackupIdle = 0
        WHSBackupRunning = 1
    End Enum

    Public Interface IDiskInfo
        ReadOnly Property Name() As String
    End Interface

    Public Interface INotificationCallback
        Sub NotificationChanged(ByVal UniqueID As String, ByVal Type As WHS_Notification_Type, ByVal Severity As WHS_Notification_Severity, ByVal IsSuppressed As Integer, ByVal textHeader As String, ByVal textDescription As String, ByVal helpFilename As String, ByVal helpSection As String, ByVal helpLinkText As String)
        Sub BackupStateChanged(ByVal State As WHSBackupState)
        Sub Disconnected()
        Sub PhysicalDiskChanged(ByVal pDiskInfo As IDiskInfo)
        Sub ReConnected()
        Sub UserInfoChanged()
    End Interface

    Public Interface IComputerInfo
        ReadOnly Property ComputerName() As String
        ReadOnly Property Description() As String
        ReadOnly Property IPAddress() As String
        ReadOnly Property IsOnline() As Integer
        ReadOnly Property OSMajorNumber() As Integer
        ReadOnly Property OSMinorNumber() As Integer
    End Interface

    Public Interface IShareInfo2
        ReadOnly Property Description() As String
        ReadOnly Property IsDuplicated() As Integer
        ReadOnly Property Name() As String
        ReadOnly Property Path() As String
        ReadOnly Property MediaConnectEnabled() As Integer
        ReadOnly Property GUID() As Guid
    End Interface

    Public Interface IUserInfo
        ReadOnly Property Enabled() As Integer
        ReadOnly Property FirstName() As String
        ReadOnly Property LastName() As String
        ReadOnly Property LogOnName() As String
        ReadOnly Property RemoteAllowed() As Integer
        ReadOnly Property PasswordStrength() As Integer
    End Interface

    ''' <summary>One element of the host data, seen through the SDK's info interfaces.</summary>
    Friend Class HostItem
        Implements IComputerInfo, IShareInfo2, IUserInfo

        Private ReadOnly node As XmlNode

        Public Sub New(ByVal node As XmlNode)
            Me.node = node
        End Sub

        Private Function S(ByVal name As String) As String
            Return HostData.Text(node, name)
        End Function

        Private Function I(ByVal name As String) As Integer
            Return CInt(HostData.Number(node, name))
        End Function

        Public ReadOnly Property ComputerName() As String Implements IComputerInfo.ComputerName
            Get
                Return S("Name")
            End Get
        End Property
        Public ReadOnly Property Description() As String Implements IComputerInfo.Description, IShareInfo2.Description
            Get
                Return S("Description")
            End Get
        End Property
        Public ReadOnly Property IPAddress() As String Implements IComputerInfo.IPAddress
            Get
                Return S("IPAddress")
            End Get
        End Property
        Public ReadOnly Property IsOnline() As Integer Implements IComputerInfo.IsOnline
            Get
                Return I("IsOnline")
            End Get
        End Property
        Public ReadOnly Property OSMajorNumber() As Integer Implements IComputerInfo.OSMajorNumber
            Get
                Return I("OSMajor")
            End Get
        End Property
        Public ReadOnly Property OSMinorNumber() As Integer Implements IComputerInfo.OSMinorNumber
            Get
                Return I("OSMinor")
            End Get
        End Property
        Public ReadOnly Property IsDuplicated() As Integer Implements IShareInfo2.IsDuplicated
            Get
                Return I("IsDuplicated")
            End Get
        End Property
        Public ReadOnly Property Name() As String Implements IShareInfo2.Name
            Get
                Return S("Name")
            End Get
        End Property
        Public ReadOnly Property Path() As String Implements IShareInfo2.Path
            Get
                Return S("Path")
            End Get
        End Property
        Public ReadOnly Property MediaConnectEnabled() As Integer Implements IShareInfo2.MediaConnectEnabled
            Get
                Return I("MediaConnectEnabled")
            End Get
        End Property
        Public ReadOnly Property GUID() As Guid Implements IShareInfo2.GUID
            Get
                Return New Guid(S("GUID"))
            End Get
        End Property
        Public ReadOnly Property Enabled() As Integer Implements IUserInfo.Enabled
            Get
                Return I("Enabled")
            End Get
        End Property
        Public ReadOnly Property FirstName() As String Implements IUserInfo.FirstName
            Get
                Return S("FirstName")
            End Get
        End Property
        Public ReadOnly Property LastName() As String Implements IUserInfo.LastName
            Get
                Return S("LastName")
            End Get
        End Property
        Public ReadOnly Property LogOnName() As String Implements IUserInfo.LogOnName
            Get
                Return S("LogOnName")
            End Get
        End Property
        Public ReadOnly Property RemoteAllowed() As Integer Implements IUserInfo.RemoteAllowed
            Get
                Return I("RemoteAllowed")
            End Get
        End Property
        Public ReadOnly Property PasswordStrength() As Integer Implements IUserInfo.PasswordStrength
            Get
                Return I("PasswordStrength")
            End Get
        End Property
    End Class

    Public Class WHSInfoClass
        ''' <summary>The notifications handed on as On, so that those gone from the server are handed on as Off.</summary>
        Private Shared ReadOnly handedOn As New List(Of String)

        Public Sub Init(ByVal applicationId As Integer)
        End Sub

        ''' <summary>Hands the server's current notifications to the callback, as the server does on registering.</summary>
        Public Sub RegisterForNotifications(ByVal callback As INotificationCallback)
            Dim current As New List(Of String)
            For Each n As XmlNode In HostData.Items("Notifications/Notification")
                Dim id As String = HostData.Text(n, "UniqueID")
                current.Add(id)
                callback.NotificationChanged(id, WHS_Notification_Type.WHSNotificationOn, CType(HostData.Number(n, "Severity"), WHS_Notification_Severity), CInt(HostData.Number(n, "IsSuppressed")), HostData.Text(n, "Header"), HostData.Text(n, "Description"), HostData.Text(n, "HelpFilename"), HostData.Text(n, "HelpSection"), HostData.Text(n, "HelpLinkText"))
            Next
            SyncLock handedOn
                For Each id As String In handedOn
                    If Not current.Contains(id) Then
                        callback.NotificationChanged(id, WHS_Notification_Type.WHSNotificationOff, WHS_Notification_Severity.WHS_INFO, 0, "", "", "", "", "")
                    End If
                Next
                handedOn.Clear()
                handedOn.AddRange(current)
            End SyncLock
        End Sub

        ''' <summary>Minutes after midnight at which the nightly backup starts.</summary>
        Public Function GetBackupStartTime() As Integer
            Return CInt(HostData.Number(HostData.Load().SelectSingleNode("/HomeServer/Backup"), "StartTime"))
        End Function

        ''' <summary>Minutes that the backup is expected to take.</summary>
        Public Function GetBackupEstimatedCompletionTime() As Integer
            Return CInt(HostData.Number(HostData.Load().SelectSingleNode("/HomeServer/Backup"), "EstimatedCompletionTime"))
        End Function

        Public Function GetClientComputerInfo() As IComputerInfo()
            Return Wrap(Of IComputerInfo)("Computers/Computer")
        End Function

        Public Function GetShareInfo2() As IShareInfo2()
            Return Wrap(Of IShareInfo2)("Shares/Share")
        End Function

        Public Function GetUsersInfo() As IUserInfo()
            Return Wrap(Of IUserInfo)("Users/User")
        End Function

        Private Shared Function Wrap(Of T)(ByVal path As String) As T()
            Dim list As New List(Of T)
            For Each n As XmlNode In HostData.Items(path)
                list.Add(CType(CObj(New HostItem(n)), T))
            Next
            Return list.ToArray()
        End Function
    End Class
End Namespace
