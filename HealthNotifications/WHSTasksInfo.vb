' Holds the data objects behind the home server's health, backup, computer and disk displays.
' NotificationItem keeps a shared dictionary of notifications keyed by unique ID, guarded by a
' lock. Its nested callback class adds or removes entries as the server reports changes.
' GetHealthState later reads that dictionary, rebuilds the shared aNotifications and aMessages
' arrays, and picks one overall HealthState. cCloudberry and WHSComputers are value holders filled
' through their constructors. GetDisks.FromServer queries the server's disk manager, wraps each
' disk with readable sizes and rounded percentages, and several getters turn numeric codes into
' names.
Imports Microsoft.HomeServer.SDK.Interop.v1

''' <summary>
''' States are ordered by seriousness and GetHealthState returns the worst one found; Healthy is
''' zero, so it is also what the function returns when no item sets a value.
''' </summary>
Public Enum HealthState
    Healthy = 0
    Warning
    ErrorMSG
End Enum
Public Class NotificationItem
    ''' <summary>
    ''' These fields are public and are also wrapped by the string properties below, which
    ''' GetHealthState uses for its comparisons.
    ''' </summary>
    Public sUniqueID As String
    Public sSeverity As WHS_Notification_Severity
    Public bIsSuppressed As Boolean
    Public sTextHeader As String
    Public sTextDescription As String
    Public sHelpFilename As String
    Public sHelpSection As String
    Public sHelpLinkText As String
    ''' <summary>
    ''' Shared text that GetHealthState sets back to an empty string on every call.
    ''' </summary>
    Public Shared sError As String
    ''' <summary>
    ''' Shared store of live notifications keyed by UniqueID; it is also the lock object for both
    ''' NotificationChanged and GetHealthState, so any new code touching it should hold SyncLock
    ''' notificationItems too.
    ''' </summary>
    Public Shared notificationItems As New Dictionary(Of String, NotificationItem)()
    ''' <summary>
    ''' Starts with two empty slots until the first GetHealthState call replaces it with one slot
    ''' per stored notification.
    ''' </summary>
    Public Shared aNotifications(1) As NotificationItem
    ''' <summary>
    ''' Starts with six empty slots until GetHealthState resizes it to exactly the number of
    ''' unsuppressed severity 2 and 3 notifications, which may be zero.
    ''' </summary>
    Public Shared aMessages(5) As WHSErrorMessage

    Public Sub New(ByVal UniqueID As String, _
                    ByVal Severity As WHS_Notification_Severity, _
                    ByVal IsSuppressed As Integer, _
                    ByVal textHeader As String, _
                    ByVal textDescription As String, _
                    ByVal helpFilename As String, _
                    ByVal helpSection As String, _
                    ByVal helpLinkText As String)
        sUniqueID = UniqueID
        sSeverity = Severity
        ' Only the integer 1 marks the item suppressed; 0 or any other value leaves it
        ' unsuppressed.
        bIsSuppressed = (IsSuppressed = 1)
        sTextHeader = textHeader
        sTextDescription = textDescription
        sHelpFilename = helpFilename
        sHelpSection = helpSection
        sHelpLinkText = helpLinkText
    End Sub

#Region "Properties"

    Public Property UniqueID() As String
        Get
            Return sUniqueID
        End Get
        Set(ByVal value As String)
            sUniqueID = value
        End Set
    End Property

    ''' <summary>
    ''' The enum is exposed as text through CStr, and GetHealthState compares this string form
    ''' against the numbers 2 and 3.
    ''' </summary>
    Public Property Severity() As String
        Get
            Return CStr(sSeverity)
        End Get
        Set(ByVal value As String)
            sSeverity = CType(value, WHS_Notification_Severity)
        End Set
    End Property

    ''' <summary>
    ''' The getter returns CStr of a Boolean, "True" or "False", which is the exact text
    ''' GetHealthState tests; the setter accepts only text that CBool can convert and throws on
    ''' anything else.
    ''' </summary>
    Public Property IsSuppressed() As String
        Get
            Return CStr(bIsSuppressed)
        End Get
        Set(ByVal value As String)
            bIsSuppressed = CBool(value)
        End Set
    End Property

    Public Property TextHeader() As String
        Get
            Return sTextHeader
        End Get
        Set(ByVal value As String)
            sTextHeader = value
        End Set
    End Property

    Public Property TextDescription() As String
        Get
            Return sTextDescription
        End Get
        Set(ByVal value As String)
            sTextDescription = value
        End Set
    End Property

    Public Property HelpFilename() As String
        Get
            Return sHelpFilename
        End Get
        Set(ByVal value As String)
            sHelpFilename = value
        End Set
    End Property

    Public Property HelpSection() As String
        Get
            Return sHelpSection
        End Get
        Set(ByVal value As String)
            sHelpSection = value
        End Set
    End Property


    Public Property HelpLinkText() As String
        Get
            Return sHelpLinkText
        End Get
        Set(ByVal value As String)
            sHelpLinkText = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Receives server callbacks through INotificationCallback; only NotificationChanged does any
    ''' work, feeding the shared dictionary that GetHealthState reads.
    ''' </summary>
    Class NotificationCallBackClass
        Implements INotificationCallback

        ''' <summary>
        ''' Recomputes the overall state from every stored notification and rebuilds both shared
        ''' arrays. It takes two passes over the same dictionary. The first counts the messages so
        ''' aMessages can be sized exactly, and the second fills it. Both passes hold the dictionary's
        ''' lock, so a notification arriving meanwhile waits and the count and the fill agree.
        ''' Example: with one unsuppressed severity 2 item, one suppressed severity 3 item and one
        ''' severity 1 item, aMessages gets length 1, aNotifications gets length 3, and the result is
        ''' Warning.
        ''' </summary>
        Public Function GetHealthState() As HealthState
            ' i counts unsuppressed severity 3 items, j counts unsuppressed severity 2 items, and
            ' k is the next write position in aNotifications.
            Dim i, j, k As Integer
            Dim errMsg As WHSErrorMessage
            Dim errCnt As Integer = 0

            SyncLock notificationItems
                k = 0
                j = 0
                i = 0
                sError = ""
                ' Sized before the loops so every stored item gets a slot, whether suppressed or
                ' not; an empty dictionary gives bound -1 and so a zero-length array.
                ReDim aNotifications(notificationItems.Count - 1)
                For Each n1 As NotificationItem In notificationItems.Values()
                    ' The first pass only counts; IsSuppressed is compared as text because the
                    ' property returns "True" or "False".
                    If n1.Severity = 2 And n1.IsSuppressed <> "True" Then
                        errCnt = errCnt + 1
                    ElseIf n1.Severity = 3 And n1.IsSuppressed <> "True" Then
                        errCnt = errCnt + 1
                    End If
                Next
                ' Sized from the first pass's count; with no qualifying items the bound -1 yields
                ' an empty array rather than Nothing.
                ReDim aMessages(errCnt - 1)
                ' The counter is reset and reused as the write index into aMessages during the
                ' second pass.
                errCnt = 0
                For Each ni As NotificationItem In notificationItems.Values()
                    ' The second pass must use exactly the same conditions as the first, or errCnt
                    ' would run past the end of aMessages.
                    If ni.Severity = 2 And ni.IsSuppressed <> "True" Then
                        j = j + 1
                        With ni
                            errMsg = New WHSErrorMessage(.TextHeader, .TextDescription, .Severity)
                            aMessages(errCnt) = errMsg
                            errCnt = errCnt + 1
                        End With
                    ElseIf ni.Severity = 3 And ni.IsSuppressed <> "True" Then
                        i = i + 1
                        With ni
                            errMsg = New WHSErrorMessage(.TextHeader, .TextDescription, .Severity)
                            aMessages(errCnt) = errMsg
                            errCnt = errCnt + 1
                        End With
                    End If
                    ' Re-evaluated on every item, but i and j only grow, so the final value is
                    ' ErrorMSG if any unsuppressed severity 3 item exists, else Warning if any
                    ' severity 2 item exists, else Healthy. With an empty dictionary the loop
                    ' never runs and Healthy is returned by default.
                    If i > 0 Then
                        GetHealthState = HealthState.ErrorMSG
                    Else
                        If j > 0 Then
                            If i = 0 Then GetHealthState = HealthState.Warning
                        Else
                            GetHealthState = HealthState.Healthy
                        End If
                    End If
                    ' Every item is copied into aNotifications regardless of severity or
                    ' suppression, in the dictionary's enumeration order.
                    aNotifications(k) = ni
                    k = k + 1
                Next
            End SyncLock
        End Function

        Public Sub NotificationChanged(ByVal UniqueID As String, _
                                        ByVal Type As WHS_Notification_Type, _
                                        ByVal Severity As WHS_Notification_Severity, _
                                        ByVal IsSuppressed As Integer, _
                                        ByVal textHeader As String, _
                                        ByVal textDescription As String, _
                                        ByVal helpFilename As String, _
                                        ByVal helpSection As String, _
                                        ByVal helpLinkText As String) Implements INotificationCallback.NotificationChanged
            Dim ni As NotificationItem
            ' The item is built outside the lock; only the dictionary update has to be serialized
            ' with GetHealthState.
            ni = New NotificationItem(UniqueID, Severity, IsSuppressed, textHeader, textDescription, helpFilename, helpSection, helpLinkText)
            SyncLock notificationItems
                If Type = WHS_Notification_Type.WHSNotificationOn Then
                    ' Assigning through the indexer adds a new ID or replaces an existing one, so
                    ' repeated On reports for one ID keep a single entry holding the latest data.
                    notificationItems(ni.UniqueID) = ni
                ElseIf Type = WHS_Notification_Type.WHSNotificationOff Then
                    ' An Off report for an unknown ID is ignored, and Type values other than On
                    ' and Off change nothing.
                    If notificationItems.ContainsKey(ni.UniqueID) Then
                        notificationItems.Remove(ni.UniqueID)
                    End If
                End If
            End SyncLock
        End Sub

        ''' <summary>
        ''' This and the callbacks that follow are empty bodies that satisfy the interface.
        ''' </summary>
        Public Sub BackupStateChanged(ByVal State As WHSBackupState) Implements INotificationCallback.BackupStateChanged
            ' Not required for this example.
        End Sub

        Public Sub Disconnected() Implements INotificationCallback.Disconnected
            ' Not required for this example.
        End Sub

        Public Sub PhysicalDiskChanged(ByVal pDiskInfo As IDiskInfo) Implements INotificationCallback.PhysicalDiskChanged
            ' Not required for this example.
        End Sub

        Public Sub ReConnected() Implements INotificationCallback.ReConnected
            ' Not required for this example.
        End Sub

        Public Sub UserInfoChanged() Implements INotificationCallback.UserInfoChanged
            ' Not required for this example.
        End Sub
    End Class
End Class


''' <summary>
''' Plain holder for one job's status text, timing and file counters, filled through the constructor
''' or the properties; no member computes or validates anything.
''' </summary>
Public Class cCloudberry

    Protected sName As String
    Protected sLastFile As String
    Protected sCurrentStatusDescription As String
    Protected sStatus As String
    Protected sLastRunResultDescription As String
    Protected sProgress As String
    Protected sLastRunResult As String

    Protected dElapsedTime As TimeSpan
    Protected dLastRunTime As Date

    Protected lDataSize As Long
    Protected lExistingFilesSkipCount As Long
    Protected lFailedFileCount As Long
    Protected lDeletedFileCount As Long
    Protected lFilesInProgress As Long
    Protected lTotalFileCount As Long
    Protected lTotalFilesToDeleteCount As Long
    Protected lUploadedFileCount As Long

    Public Sub New(ByVal Name As String, _
                    ByVal LastFile As String, _
                    ByVal CurrentStatusDescription As String, _
                    ByVal Status As String, _
                    ByVal LastRunResultDescription As String, _
                    ByVal Progress As String, _
                    ByVal LastRunResult As String, _
                    ByVal ElapsedTime As TimeSpan, _
                    ByVal LastRunTime As Date, _
                    ByVal DataSize As Long, _
                    ByVal ExistingFilesSkipCount As Long, _
                    ByVal FailedFileCount As Long, _
                    ByVal DeletedFileCount As Long, _
                    ByVal FilesInProgress As Long, _
                    ByVal TotalFileCount As Long, _
                    ByVal TotalFilesToDeleteCount As Long, _
                    ByVal UploadedFileCount As Long)
        sName = Name
        sLastFile = LastFile
        sCurrentStatusDescription = CurrentStatusDescription
        sStatus = Status
        sLastRunResultDescription = LastRunResultDescription
        sProgress = Progress
        sLastRunResult = LastRunResult

        dElapsedTime = ElapsedTime
        dLastRunTime = LastRunTime

        lDataSize = DataSize
        lExistingFilesSkipCount = ExistingFilesSkipCount
        lFailedFileCount = FailedFileCount
        lDeletedFileCount = DeletedFileCount
        lFilesInProgress = FilesInProgress
        lTotalFileCount = TotalFileCount
        lTotalFilesToDeleteCount = TotalFilesToDeleteCount
        lUploadedFileCount = UploadedFileCount
    End Sub

#Region "Properties"
    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set
    End Property

    Public Property LastFile() As String
        Get
            Return sLastFile
        End Get
        Set(ByVal value As String)
            sLastFile = value
        End Set
    End Property

    Public Property CurrentStatusDescription() As String
        Get
            Return sCurrentStatusDescription
        End Get
        Set(ByVal value As String)
            sCurrentStatusDescription = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return sStatus
        End Get
        Set(ByVal value As String)
            sStatus = value
        End Set
    End Property

    Public Property LastRunResultDescription() As String
        Get
            Return sLastRunResultDescription
        End Get
        Set(ByVal value As String)
            sLastRunResultDescription = value
        End Set
    End Property

    Public Property Progress() As String
        Get
            Return sProgress
        End Get
        Set(ByVal value As String)
            sProgress = value
        End Set
    End Property

    Public Property LastRunResult() As String
        Get
            Return sLastRunResult
        End Get
        Set(ByVal value As String)
            sLastRunResult = value
        End Set
    End Property

    Public Property ElapsedTime() As TimeSpan
        Get
            Return dElapsedTime
        End Get
        Set(ByVal value As TimeSpan)
            dElapsedTime = value
        End Set
    End Property

    Public Property LastRunTime() As Date
        Get
            Return dLastRunTime
        End Get
        Set(ByVal value As Date)
            dLastRunTime = value
        End Set
    End Property

    Public Property DataSize() As Long
        Get
            Return lDataSize
        End Get
        Set(ByVal value As Long)
            lDataSize = value
        End Set
    End Property

    Public Property ExistingFilesSkipCount() As Long
        Get
            Return lExistingFilesSkipCount
        End Get
        Set(ByVal value As Long)
            lExistingFilesSkipCount = value
        End Set
    End Property

    Public Property FailedFileCount() As Long
        Get
            Return lFailedFileCount
        End Get
        Set(ByVal value As Long)
            lFailedFileCount = value
        End Set
    End Property

    Public Property DeletedFileCount() As Long
        Get
            Return lDeletedFileCount
        End Get
        Set(ByVal value As Long)
            lDeletedFileCount = value
        End Set
    End Property

    Public Property FilesInProgress() As Long
        Get
            Return lFilesInProgress
        End Get
        Set(ByVal value As Long)
            lFilesInProgress = value
        End Set
    End Property


    Public Property TotalFileCount() As Long
        Get
            Return lTotalFileCount
        End Get
        Set(ByVal value As Long)
            lTotalFileCount = value
        End Set
    End Property

    Public Property TotalFilesToDeleteCount() As Long
        Get
            Return lTotalFilesToDeleteCount
        End Get
        Set(ByVal value As Long)
            lTotalFilesToDeleteCount = value
        End Set
    End Property

    Public Property UploadedFileCount() As Long
        Get
            Return lUploadedFileCount
        End Get
        Set(ByVal value As Long)
            lUploadedFileCount = value
        End Set
    End Property
#End Region

End Class


''' <summary>
''' Display record for one computer; the constructor turns the online flag and the OS numbers into
''' text.
''' </summary>
Public Class WHSComputers
    Protected sComputerName As String
    Protected sDescription As String
    Protected sIP As String
    Protected sISOnline As String
    Protected sOSVersion As String

    Public Sub New(ByVal ComputerName As String, _
                    ByVal Description As String, _
                    ByVal IPAddress As String, _
                    ByVal IsOnline As Integer, _
                    ByVal OSMajorNumber As Integer, _
                    ByVal OSMinorNumber As Integer)

        sComputerName = ComputerName
        sDescription = Description
        sIP = IPAddress
        ' Inputs 0 and 1 are stored as "0" and "1", which the IsOnline getter later shows as No
        ' and Yes.
        sISOnline = CStr(IsOnline)

        ' Major and minor are first joined as text so the Select can match them; for example 6 and
        ' 1 give "6.1", shown as Windows 7, while 10 and 0 fall through and stay "10.0".
        sOSVersion = CStr(OSMajorNumber) & "." & CStr(OSMinorNumber)

        Select Case sOSVersion
            Case "6.0"
                sOSVersion = "Windows Vista"
            Case "6.1"
                sOSVersion = "Windows 7"
            Case "5.1"
                sOSVersion = "Windows XP"
            Case "5.0"
                sOSVersion = "Windows 2000"
            Case Else
                ' Case Else rebuilds the same text already held, so unknown versions stay as
                ' numbers.
                sOSVersion = CStr(OSMajorNumber) & "." & CStr(OSMinorNumber)
        End Select
    End Sub

    Public Property ComputerName() As String
        Get
            Return sComputerName
        End Get
        Set(ByVal value As String)
            sComputerName = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return sDescription
        End Get
        Set(ByVal value As String)
            sDescription = value
        End Set
    End Property

    Public Property IPAddress() As String
        Get
            Return sIP
        End Get
        Set(ByVal value As String)
            sIP = value
        End Set
    End Property

    Public Property IsOnline() As String
        Get
            ' The getter rewrites the field itself, so after the first read it holds No or Yes and
            ' later reads skip the mapping; any other stored text, including text from the setter,
            ' is returned unchanged.
            Select Case sISOnline
                Case "0"
                    sISOnline = "No"
                Case "1"
                    sISOnline = "Yes"
            End Select
            Return sISOnline
        End Get
        Set(ByVal value As String)
            sISOnline = value
        End Set
    End Property

    Public Property OSVersion() As String
        Get
            Return sOSVersion
        End Get
        Set(ByVal value As String)
            sOSVersion = value
        End Set
    End Property

End Class


''' <summary>
''' Display record for one server disk: sizes are held as readable text, and enum codes as digit
''' text that the BusType and Role getters turn into names.
''' </summary>
Public Class GetDisks

    ''' <summary>
    ''' Every display value is held as text except the two GUIDs and the two percentages.
    ''' </summary>
    Protected sBusType As String
    Protected sCapacity As String
    Protected sFreeSpace As String
    Protected sIsConnected As String
    Protected sIsExternal As String
    Protected sIsHidden As String
    Protected sIsUsedByBackupDatabase As String
    Protected sLocation As String
    Protected sMountPath As String
    Protected sName As String
    Protected SQsmDisk As String
    Protected sRole As String
    Protected sStatus As String
    Protected sStatusText As String
    Protected sSystemID As String
    Protected sUsedSpace As String
    Protected iPercentFree As Integer
    Protected iPercentUsed As Integer
    Protected gID As Guid
    Protected gSystemID As Guid

    Public Sub New(ByVal BusType As String, _
                   ByVal Capacity As String, _
                   ByVal FreeSpace As String, _
                   ByVal ID As Guid, _
                   ByVal IsConnected As String, _
                   ByVal IsExternal As String, _
                   ByVal IsHidden As String, _
                   ByVal IsUsedByBackupDatabase As String, _
                   ByVal Location As String, _
                   ByVal MountPath As String, _
                   ByVal Name As String, _
                   ByVal QsmDisk As String, _
                   ByVal Role As String, _
                   ByVal Status As String, _
                   ByVal StatusText As String, _
                   ByVal SystemID As Guid, _
                   ByVal UsedSpace As String, _
                   ByVal PercentFree As Integer, _
                   ByVal PercentUsed As Integer)

        sBusType = BusType
        sCapacity = Capacity
        sFreeSpace = FreeSpace
        gID = ID
        sIsConnected = IsConnected
        sIsExternal = IsExternal
        sIsHidden = IsHidden
        sIsUsedByBackupDatabase = IsUsedByBackupDatabase
        sLocation = Location
        sMountPath = MountPath
        sName = Name
        SQsmDisk = QsmDisk
        sRole = Role
        sStatus = Status
        sStatusText = StatusText
        gSystemID = SystemID
        sUsedSpace = UsedSpace
        iPercentFree = PercentFree
        iPercentUsed = PercentUsed
    End Sub

    ''' <summary>
    ''' Every disk of the server with its sizes and percentages, as the Summary and Drives pages
    ''' list them.
    ''' </summary>
    Public Shared Function FromServer() As GetDisks()
        ' The array comes from the server's disk manager, and mdd is sized from its length so each
        ' disk fills the slot at the same index.
        Dim disks() = Microsoft.HomeServer.Controls.QSM.QSMMgr.GetDisks()

        Dim pervalue As Double
        Dim perfreeValue As Double

        Dim mdd() As GetDisks

        Dim p As Integer = 0
        ReDim mdd(disks.Length - 1)

        Dim mdp As GetDisks

        For Each md As Microsoft.HomeServer.Controls.QSM.Disk In disks
            With md
                'Creates information percentage for display
                pervalue = Math.Round(.UsedSpace / .Capacity * 100, 0)
                perfreeValue = Math.Round(.FreeSpace / .Capacity * 100, 0)

                'Populates one entry of the disks list
                mdp = New GetDisks(CInt(.BusType), Microsoft.HomeServer.MiscUtils.LegibleSize(.Capacity, 2, 6), Microsoft.HomeServer.MiscUtils.LegibleSize(.FreeSpace, 2, 6), .ID, .IsConnected, .IsExternal, .IsHidden, .IsUsedByBackupDatabase, .Location, .MountPath, .Name, .QsmDisk.ToString(), CInt(.Role), CInt(.Status), .StatusText, .SystemId, Microsoft.HomeServer.MiscUtils.LegibleSize(.UsedSpace, 2, 6), CInt(perfreeValue), CInt(pervalue))
            End With
            ' Enum values were passed through CInt into string parameters, so BusType, Role and
            ' Status hold digit text such as "4"; only BusType and Role are mapped to names by
            ' their getters.
            mdd(p) = mdp
            p = p + 1
        Next

        ' One entry per disk is returned; when the server reports no disks, the array has zero
        ' length.
        Return mdd
    End Function

#Region "Properties"

    Public Property BusType() As String
        Get
            ' Digit codes are mapped to bus names and the name is written back to the field, so a
            ' second read returns it directly; text with no case, such as "7", is returned as it
            ' is.
            Select Case sBusType
                Case "0"
                    sBusType = "SCSI"
                Case "1"
                    sBusType = "USB"
                Case "2"
                    sBusType = "FireWire"
                Case "3"
                    sBusType = "IDE"
                Case "4"
                    sBusType = "SATA"
                Case "5"
                    sBusType = "ATA"
                Case "6"
                    sBusType = "Unknown"
            End Select
            Return sBusType
        End Get
        Set(ByVal value As String)
            sBusType = value
        End Set
    End Property

    Public Property Capacity() As String
        Get
            Return sCapacity
        End Get
        Set(ByVal value As String)
            sCapacity = value
        End Set
    End Property

    Public Property FreeSpace() As String
        Get
            Return sFreeSpace
        End Get
        Set(ByVal value As String)
            sFreeSpace = value
        End Set
    End Property

    Public Property ID() As Guid
        Get
            Return gID
        End Get
        Set(ByVal value As Guid)
            gID = value
        End Set
    End Property

    Public Property IsConnected() As String
        Get
            Return sIsConnected
        End Get
        Set(ByVal value As String)
            sIsConnected = value
        End Set
    End Property

    Public Property IsExternal() As String
        Get
            Return sIsExternal
        End Get
        Set(ByVal value As String)
            sIsExternal = value
        End Set
    End Property

    Public Property IsHidden() As String
        Get
            Return sIsHidden
        End Get
        Set(ByVal value As String)
            sIsHidden = value
        End Set
    End Property

    Public Property IsUsedByBackupDatabase() As String
        Get
            Return sIsUsedByBackupDatabase
        End Get
        Set(ByVal value As String)
            sIsUsedByBackupDatabase = value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return sLocation
        End Get
        Set(ByVal value As String)
            sLocation = value
        End Set
    End Property

    Public Property MountPath() As String
        Get
            Return sMountPath
        End Get
        Set(ByVal value As String)
            sMountPath = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set
    End Property

    ''' <summary>
    ''' FromServer fills this with the ToString text of the disk's QsmDisk value.
    ''' </summary>
    Public Property QsmDisk() As String
        Get
            Return SQsmDisk
        End Get
        Set(ByVal value As String)
            SQsmDisk = value
        End Set
    End Property

    Public Property Role() As String
        Get
            ' Uses the same write-back mapping as BusType; code 3 has no case, so a disk with role
            ' 3 shows "3".
            Select Case sRole
                Case "0"
                    sRole = "New Disk"
                Case "1"
                    sRole = "System Disk"
                Case "2"
                    sRole = "Storage Disk"
                Case "4"
                    sRole = "Archive Disk"
                Case "5"
                    sRole = "Unknown Disk"
            End Select
            Return sRole
        End Get
        Set(ByVal value As String)
            sRole = value
        End Set
    End Property

    Public Property Status() As String
        Get
            ' No mapping is done here, so the value stays as the numeric code text set by
            ' FromServer.
            Return sStatus
        End Get
        Set(ByVal value As String)
            sStatus = value
        End Set
    End Property

    Public Property StatusText() As String
        Get
            Return sStatusText
        End Get
        Set(ByVal value As String)
            sStatusText = value
        End Set
    End Property

    Public Property SystemID() As Guid
        Get
            Return gSystemID
        End Get
        Set(ByVal value As Guid)
            gSystemID = value
        End Set
    End Property

    Public Property UsedSpace() As String
        Get
            Return sUsedSpace
        End Get
        Set(ByVal value As String)
            sUsedSpace = value
        End Set
    End Property

    ''' <summary>
    ''' Whole-number percentage from FromServer, computed before the sizes were converted to text;
    ''' changing the size properties later does not update it.
    ''' </summary>
    Public Property PercentFree() As Integer
        Get
            Return iPercentFree
        End Get
        Set(ByVal value As Integer)
            iPercentFree = value
        End Set
    End Property

    Public Property PercentUsed() As Integer
        Get
            Return iPercentUsed
        End Get
        Set(ByVal value As Integer)
            iPercentUsed = value
        End Set
    End Property
#End Region

End Class
