''' <summary>
''' Holds plain records for services, volumes, share connections, disks, users, shares and health
''' messages. Each record is filled through its constructor and read back through properties, and
''' several properties turn stored numeric codes into display words the first time they are read.
''' cTools does the file work behind them. It resolves data file paths from application settings
''' relative to the current web request, reads and overwrites the config, services and backup status
''' files, reads today's error log, and measures, counts or empties the error log folder. It also
''' sets the thread culture from the session language and writes session values and backup plan
''' status to disk as comma-separated text, with failures inside its file methods logged through
''' ErrHandler.WriteError rather than thrown.
''' </summary>
Public Class WHSServices

#Region "     VARIABLE DECLARATIONS    "

    Protected sServiceName As String
    Protected sRunningImage As String
    Protected sStoppedImage As String
    Protected sStatus As String

#End Region

#Region "     CONSTRUCTORS & INITIALIZERS    "

    '******************************************************************
    'Class Constructor
    '******************************************************************
    Public Sub New(ByVal ServiceName As String, _
                   Optional ByVal RunningImage As String = "none", _
                   Optional ByVal StoppedImage As String = "none", _
                   Optional ByVal status As String = "UnKnown")
        ' The image and status arguments default to the literal strings "none" and "UnKnown", so a
        ' service created with only its name carries these values until the properties are set.
        sServiceName = ServiceName
        sRunningImage = RunningImage
        sStoppedImage = StoppedImage
        sStatus = status
    End Sub

#End Region

#Region "     ACCESSORS    "

    Public Property ServiceName() As String
        Get
            Return sServiceName
        End Get
        Set(ByVal Value As String)
            sServiceName = Value
        End Set
    End Property

    Public Property RunningImage() As String
        Get
            Return sRunningImage
        End Get
        Set(ByVal Value As String)
            sRunningImage = Value
        End Set
    End Property

    Public Property StoppedImage() As String
        Get
            Return sStoppedImage
        End Get
        Set(ByVal Value As String)
            sStoppedImage = Value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return sStatus
        End Get
        Set(ByVal Value As String)
            sStatus = Value
        End Set
    End Property

#End Region

End Class

Public Class WHSVolumes

#Region "     VARIABLE DECLARATIONS    "

    Protected strPath As String
    ''' <summary>
    ''' Size and space figures are kept as strings, so whatever formatting the caller applied is
    ''' stored and returned unchanged, and no arithmetic is done on them here.
    ''' </summary>
    Protected iVSize As String
    Protected iUSpace As String
    Protected iFreeSpace As String

#End Region

#Region "     CONSTRUCTORS & INITIALIZERS    "

    '******************************************************************
    'Class Constructor
    '******************************************************************
    Public Sub New(ByVal Path As String, _
    ByVal VolumeSize As String, _
    ByVal UsedSpace As String, _
    ByVal FreeSpace As String)
        strPath = Path
        iVSize = VolumeSize
        iUSpace = UsedSpace
        iFreeSpace = FreeSpace
    End Sub

#End Region

#Region "     ACCESSORS    "

    Public Property Path() As String
        Get
            Return strPath
        End Get
        Set(ByVal Value As String)
            strPath = Value
        End Set
    End Property

    Public Property VolumeSize() As String
        Get
            Return iVSize
        End Get
        Set(ByVal Value As String)
            iVSize = Value
        End Set
    End Property

    Public Property UsedSpace() As String
        Get
            Return iUSpace
        End Get
        Set(ByVal Value As String)
            iUSpace = Value
        End Set
    End Property

    Public Property FreeSpace() As String
        Get
            Return iFreeSpace
        End Get
        Set(ByVal Value As String)
            iFreeSpace = Value
        End Set
    End Property

#End Region

End Class

Public Class WHSShareConnections

#Region "     VARIABLE DECLARATIONS    "

    Protected sShareName As String
    Protected sMachineName As String
    Protected sUserName As String
    ''' <summary>
    ''' The open-file count is a real Integer, unlike the string-typed sizes in WHSVolumes.
    ''' </summary>
    Protected iNumberofFiles As Integer

#End Region

#Region "     CONSTRUCTORS & INITIALIZERS    "

    '******************************************************************
    'Class Constructor
    '******************************************************************
    Public Sub New(ByVal ShareName As String, _
                   ByVal MachineName As String, _
                   ByVal UserName As String, _
                   ByVal NumberofFiles As Integer)
        sShareName = ShareName
        sMachineName = MachineName
        sUserName = UserName
        iNumberofFiles = NumberofFiles
    End Sub

#End Region

#Region "     ACCESSORS    "

    Public Property ShareName() As String
        Get
            Return sShareName
        End Get
        Set(ByVal Value As String)
            sShareName = Value
        End Set
    End Property

    Public Property MachineName() As String
        Get
            Return sMachineName
        End Get
        Set(ByVal Value As String)
            sMachineName = Value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return sUserName
        End Get
        Set(ByVal Value As String)
            sUserName = Value
        End Set
    End Property

    Public Property NumberofFiles() As Integer
        Get
            Return iNumberofFiles
        End Get
        Set(ByVal Value As Integer)
            iNumberofFiles = Value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Disk values are passed through exactly as given; Status here has no code-to-word translation,
''' unlike the user and share records.
''' </summary>
Public Class WHSDisks

#Region "     VARIABLE DECLARATIONS    "

    Protected sDevicePath As String
    Protected sSize As String
    Protected sStatus As String
    Protected sSystemName As String
    Protected sLocationDisplayName As String

#End Region

#Region "     CONSTRUCTORS & INITIALIZERS    "

    '******************************************************************
    'Class Constructor
    '******************************************************************
    Public Sub New(ByVal DevicePath As String, ByVal LocationDisplayName As String, ByVal Size As String, ByVal Status As String, ByVal SystemName As String)
        sDevicePath = DevicePath
        sLocationDisplayName = LocationDisplayName
        sSize = Size
        sStatus = Status
        sSystemName = SystemName
    End Sub

#End Region

#Region "     ACCESSORS    "

    Public Property DevicePath() As String
        Get
            Return sDevicePath
        End Get
        Set(ByVal Value As String)
            sDevicePath = Value
        End Set
    End Property

    Public Property LocationDisplayName() As String
        Get
            Return sLocationDisplayName
        End Get
        Set(ByVal Value As String)
            sLocationDisplayName = Value
        End Set
    End Property

    Public Property Size() As String
        Get
            Return sSize
        End Get
        Set(ByVal Value As String)
            sSize = Value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return sStatus
        End Get
        Set(ByVal Value As String)
            sStatus = Value
        End Set
    End Property

    Public Property SystemName() As String
        Get
            Return sSystemName
        End Get
        Set(ByVal Value As String)
            sSystemName = Value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Every flag and level arrives as a string, and the Enabled, RemoteAllowed and PasswordStrength
''' getters translate the coded forms into words and store the word back in the field.
''' </summary>
Public Class WHSUsers

#Region "     VARIABLE DECLARATIONS    "

    Protected sEnabled As String
    Protected sFirstName As String
    Protected sLastName As String
    Protected sLogOnName As String
    Protected sRemoteAllowed As String
    Protected sPasswordStrength As String

#End Region

#Region "     CONSTRUCTORS & INITIALIZERS    "

    '******************************************************************
    'Class Constructor
    '******************************************************************
    Public Sub New(ByVal Enabled As String, ByVal FirstName As String, ByVal LastName As String, ByVal LogOnName As String, ByVal RemoteAllowed As String, ByVal PasswordStrength As String)
        sEnabled = Enabled
        sFirstName = FirstName
        sLastName = LastName
        sLogOnName = LogOnName
        sRemoteAllowed = RemoteAllowed
        sPasswordStrength = PasswordStrength
    End Sub

#End Region

#Region "     ACCESSORS    "

    Public Property Enabled() As String
        Get
            ' The translated word replaces the raw code in the field, so after the first read the
            ' field holds "No" or "Yes". Values other than "0" and "1" are returned untouched, and
            ' a code put in through the setter is translated again on its next read.
            Select Case sEnabled
                Case "0"
                    sEnabled = "No"
                Case "1"
                    sEnabled = "Yes"
            End Select

            Return sEnabled
        End Get
        Set(ByVal Value As String)
            sEnabled = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return sFirstName
        End Get
        Set(ByVal Value As String)
            sFirstName = Value
        End Set
    End Property

    Public Property LastName() As String
        Get
            Return sLastName
        End Get
        Set(ByVal Value As String)
            sLastName = Value
        End Set
    End Property

    Public Property LogOnName() As String
        Get
            Return sLogOnName
        End Get
        Set(ByVal Value As String)
            sLogOnName = Value
        End Set
    End Property

    Public Property RemoteAllowed() As String
        Get
            ' Same read-time rewrite as Enabled: "1" reads as "Yes" and the field keeps "Yes" from
            ' then on.
            Select Case sRemoteAllowed
                Case "0"
                    sRemoteAllowed = "No"
                Case "1"
                    sRemoteAllowed = "Yes"
            End Select

            Return sRemoteAllowed
        End Get
        Set(ByVal Value As String)
            sRemoteAllowed = Value
        End Set
    End Property

    Public Property PasswordStrength() As String
        Get
            ' Codes map "0" to Bad up through "3" to Strong. For example, "2" reads as "Medium"
            ' and stays "Medium" in the field, while any other value, including an already
            ' translated word, passes through unchanged.
            Select Case sPasswordStrength
                Case "0"
                    sPasswordStrength = "Bad"
                Case "1"
                    sPasswordStrength = "Weak"
                Case "2"
                    sPasswordStrength = "Medium"
                Case "3"
                    sPasswordStrength = "Strong"
            End Select

            Return sPasswordStrength
        End Get
        Set(ByVal Value As String)
            sPasswordStrength = Value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' IsDuplicated and MediaConnectAvailable use the same "0"/"1" to No/Yes rewrite on read as the
''' user record, while the Guid is kept as a System.Guid value.
''' </summary>
Public Class WHSShareInfo

#Region "     VARIABLE DECLARATIONS    "

    Protected sDescription As String
    Protected sIsDuplicated As String
    Protected sName As String
    Protected sPath As String
    Protected sMediaConnectAvailable As String
    Protected sSize As String
    Protected gGuid As System.Guid

#End Region

#Region "     CONSTRUCTORS & INITIALIZERS    "

    '******************************************************************
    'Class Constructor
    '******************************************************************
    Public Sub New(ByVal Description As String, ByVal IsDuplicated As String, ByVal Name As String, _
                   ByVal Path As String, ByVal MediaConnectAvailable As String, ByVal Size As String, ByVal Guid As System.Guid)
        sDescription = Description
        sIsDuplicated = IsDuplicated
        sName = Name
        sPath = Path
        sMediaConnectAvailable = MediaConnectAvailable
        sSize = Size
        gGuid = Guid
    End Sub

#End Region

#Region "     ACCESSORS    "

    Public Property Description() As String
        Get
            Return sDescription
        End Get
        Set(ByVal Value As String)
            sDescription = Value
        End Set
    End Property

    Public Property IsDuplicated() As String
        Get
            Select Case sIsDuplicated
                Case "0"
                    sIsDuplicated = "No"
                Case "1"
                    sIsDuplicated = "Yes"
            End Select

            Return sIsDuplicated
        End Get
        Set(ByVal Value As String)
            sIsDuplicated = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(ByVal Value As String)
            sName = Value
        End Set
    End Property

    ''' <summary>
    ''' System.Guid is a structure, so the getter hands out a copy, and changing the stored id
    ''' requires the setter.
    ''' </summary>
    Public Property Guid() As System.Guid
        Get
            Return gGuid
        End Get
        Set(ByVal Value As System.Guid)
            gGuid = Value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return sPath
        End Get
        Set(ByVal Value As String)
            sPath = Value
        End Set
    End Property

    Public Property Size() As String
        Get
            Return sSize
        End Get
        Set(ByVal Value As String)
            sSize = Value
        End Set
    End Property

    Public Property MediaConnectAvailable() As String
        Get
            ' "0" becomes "No" and "1" becomes "Yes", stored back so later reads return the word
            ' directly.
            Select Case sMediaConnectAvailable
                Case "0"
                    sMediaConnectAvailable = "No"
                Case "1"
                    sMediaConnectAvailable = "Yes"
            End Select

            Return sMediaConnectAvailable
        End Get
        Set(ByVal Value As String)
            sMediaConnectAvailable = Value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Paths for the four data locations are resolved once per instance in the constructor. sPath is
''' scratch state that each read or write call overwrites with the path it chose.
''' </summary>
Public Class cTools

#Region "     CLASS WIDE DECLARATIONS    "

    Private sServicesFile As String
    Private sConfigFile As String
    Private sErrorFile As String
    Private sCloudberryFile As String
    Private sPath As String

#End Region

#Region "     CONSTRUCTORS AND INITIALIZERS    "

    '*****************************************************************************************************
    'Purpose: Initialize variables
    '*****************************************************************************************************
    Public Sub New()
        ' MapPath("") gives the physical folder of the current request, and the setting is
        ' appended by plain concatenation, so each setting must carry any separator it needs.
        ' Constructing cTools outside an HTTP request fails, because HttpContext.Current is then
        ' Nothing.
        sServicesFile = System.Web.HttpContext.Current.Server.MapPath("") & System.Configuration.ConfigurationManager.AppSettings("Services")
        sConfigFile = System.Web.HttpContext.Current.Server.MapPath("") & System.Configuration.ConfigurationManager.AppSettings("Config")
        ' The Error setting names a folder: ReadInText appends a dated file name to it, while
        ' GetDirSize, CountFiles and DeleteFiles treat it as a directory.
        sErrorFile = System.Web.HttpContext.Current.Server.MapPath("") & System.Configuration.ConfigurationManager.AppSettings("Error")
        sCloudberryFile = System.Web.HttpContext.Current.Server.MapPath("") & System.Configuration.ConfigurationManager.AppSettings("Cloudberry")
    End Sub

#End Region

#Region "     PUBLIC METHODS    "

    '*****************************************************************************************************
    'Purpose: Set culture info depending on language set by user
    '*****************************************************************************************************
    Public Sub SetLanguage()
        Dim sCult As String = ""

        ' The thread culture changes only when a language is stored in the session; otherwise the
        ' thread keeps the culture it already had.
        If System.Web.HttpContext.Current.Session("Language") <> Nothing Then
            Dim strLanguage As String = System.Web.HttpContext.Current.Session("Language")
            Select Case strLanguage
                Case "English"
                    sCult = "en-US"
                Case "French"
                    sCult = "fr-FR"
                Case "German"
                    sCult = "de-DE"
                Case "Japanese"
                    sCult = "ja-JP"
            End Select
            ' Both the formatting culture and the resource-lookup culture are set, so numbers,
            ' dates and localized strings all follow the chosen language. For example, "German"
            ' gives de-DE for both.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(sCult)
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
        End If
    End Sub

    '*****************************************************************************************************
    'Purpose: To get the correct path for requested file and read all data from it then return the data
    '*****************************************************************************************************
    Public Function ReadInText(ByVal sType As String, Optional ByRef ErrInfo As String = "") As String
        Dim sr As System.IO.StreamReader
        Dim strDb As String = ""
        Dim strLine As String

        Try
            ' sType picks one of the cached paths and stores it in the shared sPath field.
            Select Case sType
                Case "Config"
                    sPath = sConfigFile
                Case "Services"
                    sPath = sServicesFile
                Case "Error"
                    ' Error logs are one file per day, so the path is the Error folder plus
                    ' today's local date in yyyy-MM-dd form plus ".txt", and only today's log is
                    ' read.
                    sPath = sErrorFile + Date.Today.ToString("yyyy-MM-dd") + ".txt"
                Case "Cloudberry"
                    sPath = sCloudberryFile
                Case Else
                    Return False
            End Select

            ' A missing file is not treated as an error: the function then returns strDb as it was
            ' initialized.
            If System.IO.File.Exists(sPath) Then
                sr = New System.IO.StreamReader(sPath)
                ' The Using block disposes the reader, closing the file even if ReadToEnd throws.
                Using sr
                    strLine = sr.ReadToEnd()
                End Using
                strDb = strLine
            End If

        Catch ex As Exception
            ' The exception is logged and swallowed, so the caller receives whatever strDb held
            ' rather than an exception.
            ErrHandler.WriteError("Error reading text from the " + sType + " file in Tool Class. Error: " + ex.Message)
        End Try
        Return strDb
    End Function

    '*****************************************************************************************************
    'Purpose: To get the file path of the file to be written to. Write out data to the file.
    '*****************************************************************************************************
    Public Function WriteOutText(ByVal sType As String, Optional ByVal sSettings As String = "", Optional ByVal ErrInfo As String = "") As Boolean
        Dim WriteSuccess As Boolean = False
        Dim sw As System.IO.StreamWriter

        Try
            ' Only Config, Services and Cloudberry choose a path here, and there is no case for
            ' the error log. Any other sType leaves sPath as the previous read or write on this
            ' instance set it.
            Select Case sType
                Case "Config"
                    sPath = sConfigFile
                Case "Services"
                    sPath = sServicesFile
                Case "Cloudberry"
                    sPath = sCloudberryFile
            End Select

            ' A StreamWriter opened on a path with no append flag creates or truncates the file,
            ' so each call replaces the whole file content with sSettings.
            sw = New System.IO.StreamWriter(sPath)
            Using sw
                sw.Write(sSettings)
            End Using
            ' This line is reached only after the Using block has flushed and closed the file; any
            ' exception leaves WriteSuccess False.
            WriteSuccess = True
        Catch ex As Exception
            ErrHandler.WriteError("Error writing to " + sType + " file in Tool Class. Error: " + ex.Message)
        End Try
        Return WriteSuccess
    End Function

    '*****************************************************************************************************
    'Purpose: To get the total size of the errors directory
    '*****************************************************************************************************
    Public Function GetDirSize(ByVal strDir As String) As String
        Dim strSize As String = ""
        Dim strTotalSize As Double
        Dim diA As System.IO.DirectoryInfo
        Dim arrFI As System.IO.FileInfo()
        Dim f As System.IO.FileInfo

        Try
            ' The literal "Error" selects the cached log folder; any other argument is used as a
            ' directory path as given.
            If strDir = "Error" Then
                strDir = sErrorFile
            End If

            diA = New System.IO.DirectoryInfo(strDir)
            ' AllDirectories includes files in every subfolder, so the total covers nested files
            ' as well.
            arrFI = diA.GetFiles("*.*", System.IO.SearchOption.AllDirectories)

            strTotalSize = 0
            For Each f In arrFI
                Try
                    ' A failure on a single file skips that file's length without stopping the
                    ' sum. The running total is a Double and is converted with CLng before
                    ' formatting.
                    strTotalSize += f.Length
                Catch
                End Try
            Next

            ' The byte total is handed to LegibleSize for display text. If anything above throws,
            ' the initial value of strSize is returned instead.
            strSize = Microsoft.HomeServer.MiscUtils.LegibleSize(CLng(strTotalSize), 2, 6)
        Catch ex As Exception
            ErrHandler.WriteError("Error Getting Directory Size in Tools Class. Error: " & ex.Message)
        End Try

        Return strSize
    End Function

    '*****************************************************************************************************
    'Purpose: To count all the files within the error directory and subdirectories
    '*****************************************************************************************************
    Public Function CountFiles(ByVal strDir As String) As Long
        Dim lFiles As Long
        Dim diA As System.IO.DirectoryInfo
        Dim arrFI As System.IO.FileInfo()
        Dim f As System.IO.FileInfo

        Try
            If strDir = "Error" Then
                strDir = sErrorFile
            End If

            diA = New System.IO.DirectoryInfo(strDir)
            arrFI = diA.GetFiles("*.*", System.IO.SearchOption.AllDirectories)

            ' The loop only increments, so the result equals the number of files found
            ' recursively. lFiles starts at 0, which is also the result when the folder cannot be
            ' read.
            For Each f In arrFI
                Try
                    lFiles += 1
                Catch
                End Try
            Next
        Catch ex As Exception
            ErrHandler.WriteError("Error Counting Files in Tools Class. Error: " & ex.Message)
        End Try
        Return lFiles
    End Function

    '*****************************************************************************************************
    'Purpose: To delete all files within the error directory and subdirectories.
    '*****************************************************************************************************
    Public Sub DeleteFiles()
        Dim diA As System.IO.DirectoryInfo
        Dim arrDI As System.IO.DirectoryInfo()
        Dim arrFI As System.IO.FileInfo()
        Dim d As Integer

        Try
            ' This always targets the log folder; unlike GetDirSize and CountFiles, it takes no
            ' argument.
            diA = New System.IO.DirectoryInfo(sErrorFile)
            arrDI = diA.GetDirectories
            ' Both lists are captured before anything is deleted. Only top-level files are listed,
            ' because Delete(True) on each subfolder removes that subfolder's contents
            ' recursively.
            arrFI = diA.GetFiles

            If arrDI.Length > 0 Then
                For d = 0 To arrDI.Length - 1
                    ' The first failure, such as a locked file, jumps to the Catch block and stops
                    ' every remaining deletion, while items already removed stay deleted.
                    arrDI(d).Delete(True)
                Next
            End If

            If arrFI.Length > 0 Then
                For d = 0 To arrFI.Length - 1
                    arrFI(d).Delete()
                Next
            End If
        Catch ex As Exception
            ErrHandler.WriteError("Error Deleting Error Log Files in Tool Class. Error: " & ex.Message)
        End Try
    End Sub

    '*****************************************************************************************************
    'Purpose: Collect all current user setting and write to the appropriate file
    '*****************************************************************************************************
    Public Function WriteOutSessions() As Boolean
        Dim WriteSuccess As Boolean = False
        Dim sw As System.IO.StreamWriter
        Dim sSettings As String

        Try
            sPath = sConfigFile
            ' Builds one line of Key=value pairs joined by commas in a fixed order: Configured,
            ' GUI, AutoExit, Refresh, Rate, SharedSize, Language, Cloudberry, Torrent, TLocation.
            ' The & operator turns an unset session value into empty text, so an unset Rate yields
            ' ",Rate=," rather than an exception, and values are written without escaping.
            sSettings = "Configured=" & System.Web.HttpContext.Current.Session("Configured") & ",GUI=" & System.Web.HttpContext.Current.Session("Gui") & ",AutoExit=" & System.Web.HttpContext.Current.Session("AutoExit") & ",Refresh=" & System.Web.HttpContext.Current.Session("Refresh") & ",Rate=" & System.Web.HttpContext.Current.Session("Rate") & ",SharedSize=" & System.Web.HttpContext.Current.Session("SharedSize") & ",Language=" & System.Web.HttpContext.Current.Session("Language") & ",Cloudberry=" & System.Web.HttpContext.Current.Session("Cloudberry") & ",Torrent=" & System.Web.HttpContext.Current.Session("Torrent") & ",TLocation=" & System.Web.HttpContext.Current.Session("TLocation")
            ' This replaces the whole config file, which is the same file that
            ' ReadInText("Config") and WriteOutText("Config") use.
            sw = New System.IO.StreamWriter(sPath)
            Using sw
                sw.Write(sSettings)
            End Using
            WriteSuccess = True
        Catch ex As Exception
            ErrHandler.WriteError("Error Writing Out Sessions to File in Tool Class. Error: " & ex.Message)
        End Try
        Return WriteSuccess
    End Function

    '*****************************************************************************************************
    'Purpose: To get all details on user's CloudBerry backup plans and store in config file
    '*****************************************************************************************************
    Public Function WriteCBPlans() As Boolean
        ' The backup library's plan data is looked up in this fixed settings folder; if the folder
        ' is absent, nothing is written and False is returned.
        Dim sSettingsFolder As String = "C:\Documents and Settings\Administrator\Local Settings\Application Data\CloudBerry Online Backup\"

        If System.IO.Directory.Exists(sSettingsFolder) = True Then
            ' The engine's settings folder is set before the plans are requested, so
            ' GetBackupPlans reads from this location.
            CloudBerryLab.Backup.Engine.EngineSettings.SettingsFolder = sSettingsFolder
            Dim cbCollection As CloudBerryLab.Backup.API.BackupPlan()
            Dim cbplans As String = Nothing
            ' A second cTools instance performs the write, so this method also needs a current
            ' HTTP request.
            Dim tools As New cTools
            cbCollection = CloudBerryLab.Backup.API.BackupProvider.GetBackupPlans
            Dim cbObject As CloudBerryLab.Backup.API.BackupPlan
            ' Each plan becomes 17 comma-separated fields in fixed order, from Name through
            ' UploadedFileCount, closed by "|". For example, two plans give "fields|fields|"
            ' before the trailer. Non-string values are joined with & so they are converted to
            ' text.
            For Each cbObject In cbCollection
                ' cbplans starts as Nothing, and concatenating onto Nothing yields just the
                ' right-hand text, so the first plan's name starts the string.
                cbplans += cbObject.Name + ","
                cbplans += cbObject.Status.LastFile + ","
                cbplans += cbObject.Status.CurrentStatusDescription + ","
                cbplans += cbObject.Status.CurrentStatus & ","
                cbplans += cbObject.Status.LastRunResultDescription + ","
                cbplans += cbObject.Status.Progress & ","
                cbplans += cbObject.Status.LastRunResult.ToString + ","
                cbplans += cbObject.Status.ElapsedTime.ToString + ","
                cbplans += cbObject.Status.LastRunTime & ","
                cbplans += cbObject.Status.DataSize & ","
                cbplans += cbObject.Status.ExistingFilesSkipCount & ","
                cbplans += cbObject.Status.FailedFileCount & ","
                cbplans += cbObject.Status.DeletedFileCount & ","
                cbplans += cbObject.Status.FilesInProgress & ","
                cbplans += cbObject.Status.TotalFileCount & ","
                cbplans += cbObject.Status.TotalFilesToDeleteCount & ","
                cbplans &= cbObject.Status.UploadedFileCount
                cbplans += "|"
            Next

            ' The trailer follows the last "|" with no separator. With no plans, the file holds
            ' only "LastRefreshTime=" and the current local time in the thread culture's format.
            cbplans += "LastRefreshTime=" & Now()

            tools.WriteOutText("Cloudberry", cbplans)
            ' True reports only that the settings folder existed; a failed write is logged inside
            ' WriteOutText and is not reflected here.
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class

''' <summary>
''' Holds a health message whose Severity getter turns the codes "1" to "3" into labelled words.
''' </summary>
Public Class WHSErrorMessage

#Region "     VARIABLE DECLARATIONS    "

    Protected sHeader As String
    Protected sDescription As String
    Protected sSeverity As String

#End Region

#Region "     CONSTRUCTORS & INITIALIZERS    "

    '******************************************************************
    'Class Constructor
    '******************************************************************
    Public Sub New(ByVal Header As String, ByVal Description As String, ByVal Severity As String)
        sDescription = Description
        sHeader = Header
        sSeverity = Severity
    End Sub

#End Region

#Region "     ACCESSORS    "

    Public Property Description() As String
        Get
            Return sDescription
        End Get
        Set(ByVal Value As String)
            sDescription = Value
        End Set
    End Property

    Public Property Header() As String
        Get
            Return sHeader
        End Get
        Set(ByVal Value As String)
            sHeader = Value
        End Set
    End Property

    Public Property Severity() As String
        Get
            ' For example, "2" reads as "Warning (2)" and is stored back, so later reads no longer
            ' match any case. Other values such as "0" are returned as given.
            Select Case sSeverity
                Case "1"
                    sSeverity = "Healthy (1)"
                Case "2"
                    sSeverity = "Warning (2)"
                Case "3"
                    sSeverity = "Error (3)"
            End Select

            Return sSeverity
        End Get
        Set(ByVal Value As String)
            sSeverity = Value
        End Set
    End Property

#End Region

End Class
