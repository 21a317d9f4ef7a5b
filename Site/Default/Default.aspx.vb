Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Management
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports Microsoft.HomeServer.SDK.Interop.v1
Imports System.Math
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Web.Security
Imports Microsoft.HomeServer.HomeServerConsoleTab.AutoExit
Imports Microsoft.Win32
Imports Microsoft.HomeServer
Imports System.ServiceProcess
Imports System.Threading
Imports System.Configuration
Imports System.Web.UI.HtmlControls
Imports Microsoft.HomeServer.Controls.QSM

Public Class _Default
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents chkRefresh As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents Localize8 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize26 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblAEActionMessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnAEActionYes As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnAEActionNo As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hdnAEActionComputer As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents hdnAEAction As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents pnlAEAction As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image3 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Localize29 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize30 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize31 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblAEMessageComputerName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents hdnAEMessageComputerIP As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents txtAEMessageName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents bAEMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents bCancelAEMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents pnlAEMessage As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image4 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Localize27 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize28 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblAELastAction As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnCloseAELastAction As Global.System.Web.UI.WebControls.Button
    Protected WithEvents pnlAEStatus As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image5 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Localize40 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize63 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblTorrentUploaded As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnCloseTorrentMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents pnlTorrent As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image6 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Localize64 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize65 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblTorrentError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnCloseTorrentError As Global.System.Web.UI.WebControls.Button
    Protected WithEvents pnlTorrentError As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Localize1 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents imgServerHealth As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents Localize2 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblNotification1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize3 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblGlobalStatus As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize4 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblP80Version As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize5 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lnkWHSConsole As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents Localize6 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lnkConfig As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents Localize7 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lnkErrorLog As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents Localize9 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lnkWHSShutdown As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents Localize10 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize11 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnShutdown As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnRestart As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnCancelShutdown As Global.System.Web.UI.WebControls.Button
    Protected WithEvents HiddenField1 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents HiddenField2 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents pnlShutdown As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Localize12 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize13 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize14 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblTotalSize As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize15 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblTotalUsed As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblPercentUsed As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize16 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblTotalFree As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblPercentFree As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize17 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblSharedFolderSize As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize18 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblFolderDupeSize As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize19 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblBackupStart As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize20 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblBackupComplete As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize21 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblBackupSize As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize39 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblMemory As Global.System.Web.UI.WebControls.Label
    Protected WithEvents pnlVolumes As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents txtTorrent As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnLoadTorrent As Global.System.Web.UI.WebControls.Button
    Protected WithEvents pnlTorrents As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Localize22 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lvServices As Global.System.Web.UI.WebControls.ListView
    Protected WithEvents imgServiceError As Global.System.Web.UI.WebControls.Image
    Protected WithEvents linkselect As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents lblServiceError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Linkbutton1 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Localize61 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents btnCBData As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblCBLastRefresh As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize41 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblTotalFileSize As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize42 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblTotalFileCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lvCloudberry As Global.System.Web.UI.WebControls.ListView
    Protected WithEvents Localize43 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize47 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBDataSize As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize48 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBCurrentStatusDescription As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize49 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBLastRunResultDescription As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize50 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBElapsedTime As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize51 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBDeletedFileCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize52 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBExistingFilesSkipCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize53 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBFailedFileCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize54 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBFilesInProgress As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize55 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBLastFile As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize56 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBLastRunTime As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize57 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBProgress As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize58 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBTotalFileCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize59 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBTotalFilesToDeleteCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Localize60 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lblCBUploadedFileCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnCBHideDetails As Global.System.Web.UI.WebControls.Button
    Protected WithEvents pnlCloudberryDetails As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents pnlCloudberryPlans As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents pnlCloudberry As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Localize23 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents ASoftText As Global.System.Web.UI.HtmlControls.HtmlAnchor
    Protected WithEvents lvComputers As Global.System.Web.UI.WebControls.ListView
    Protected WithEvents Localize32 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lvGetDisks As Global.System.Web.UI.WebControls.ListView

    Private mySC As ServiceController
    Private miscutils As Microsoft.HomeServer.MiscUtils
    Private notificationClass As Health_Notifications.NotificationItem.NotificationCallBackClass = New Health_Notifications.NotificationItem.NotificationCallBackClass()
    Private pInfo As New Microsoft.HomeServer.SDK.Interop.v1.WHSInfoClass()

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Checks to see if this is the first time the page loads. If it is not it loads into this script.
        If Not IsPostBack Then

            If CheckConfig() <> "True" Then
                'Redirect to Config page as the configuration file is either empty or set wrongly.
                Response.Redirect("./Config.aspx")
            End If

            'Checks to see if the user has it set to refresh the default page automatically.
            CheckRefresh()

            'This lists the services you are monitoring in the services listview
            ListWatchedServices()

            'This function gathers the backup information from WHS and puts the information in the Backup Status Table
            BackupInfo()

            'Gets information about the disks on the WHS machine
            GetDisks()

            'Adds the computers to the Computers list
            ListComputers()

            'Code implementing notifications
            pInfo.Init(272727)
            pInfo.RegisterForNotifications(notificationClass)

            'Populate information about the QSM module.
            QSMInfo()

            GetNotifications()

        End If

        If Session("Cloudberry") = "Enabled" Then
            'This function enabled the use of cloudberry 
            ShowCloudberry()
        End If
        If Session("AutoExit") = "Disabled" Then
            ASoftText.Visible = False
        Else
            ASoftText.Visible = True
        End If

        'If the user decides to use the Torrent function on the config page, this part shows if they choose it to be enabled.
        If Session("Torrent") = "Enabled" Then
            pnlTorrents.Visible = True
        Else
            pnlTorrents.Visible = False
        End If

        'Labels for Webpage
        lblP80Version.Text = ConfigurationManager.AppSettings("Version")
        'This part is trying to retrieve the memory available on the home server
        Try
            Using memoryCounter As New PerformanceCounter("Memory", "Available MBytes")
                lblMemory.Text = memoryCounter.NextValue() & " MB"
            End Using
        Catch ex As Exception
            lblMemory.Text = "N/A"
            ErrHandler.WriteError("Line " & ex.Message & "stack trace:" & ex.StackTrace & "is not valid and will be skipped.")
            Return
        End Try

    End Sub

    Private Function CheckConfig() As String
        Dim ctools As cTools = New cTools

        Dim sConfigPath As String
        sConfigPath = Server.MapPath("") & ConfigurationManager.AppSettings("Config")

        Dim intPosition As Integer
        'Checks to see if the configuration file is found in the location
        If File.Exists(sConfigPath) Then
            If InStr(ctools.ReadInText("Config", ""), "Configured=1") < 1 Then
                If InStr(ctools.ReadInText("Config", ""), "Configured") < 1 Then
                    'Somehow this file is empty or the application can't read it
                    ErrHandler.WriteError("Configuration File is Empty. Config File Exists." & Chr(13) & Chr(10) & "Path it was looking for is: " & sConfigPath & Chr(13) & Chr(10) & "Part in Code: Failed in the Check Config Function at second If Statement")
                Else
                    'It couldn't find the place where it is supposed to be instead it found the word configured but it is not set to 1
                    ErrHandler.WriteError("Configuration File is Setup Wrong as configured exists but it is not set to 1. Config File Exists." & Chr(13) & Chr(10) & "Path it was looking for is: " & sConfigPath & Chr(13) & Chr(10) & "Part in Code: Failed in the Check Config Function at second If Statement")
                End If
                Return False
            End If
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(sConfigPath)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                Dim currentRow As String()
                Dim currentField As String
                'Loop Through the fields in the file.
                Try
                    While Not MyReader.EndOfData
                        currentRow = MyReader.ReadFields()
                        For Each currentField In currentRow
                            If InStr(currentField, "GUI=") Then
                                intPosition = InStr(currentField, "=")
                                Session("GUI") = Mid(currentField, intPosition + 1)
                            ElseIf InStr(currentField, "AutoExit=") Then
                                intPosition = InStr(currentField, "=")
                                Session("AutoExit") = Mid(currentField, intPosition + 1)
                            ElseIf InStr(currentField, "Refresh=") Then
                                intPosition = InStr(currentField, "=")
                                Session("Refresh") = Mid(currentField, intPosition + 1)
                            ElseIf InStr(currentField, "Rate=") Then
                                intPosition = InStr(currentField, "=")
                                Session("Rate") = Mid(currentField, intPosition + 1)
                            ElseIf InStr(currentField, "Configured=") Then
                                intPosition = InStr(currentField, "=")
                                Session("Configured") = Mid(currentField, intPosition + 1)
                            ElseIf InStr(currentField, "SharedSize=") Then
                                intPosition = InStr(currentField, "=")
                                Session("SharedSize") = Mid(currentField, intPosition + 1)
                            ElseIf InStr(currentField, "Torrent=") Then
                                intPosition = InStr(currentField, "=")
                                Session("Torrent") = Mid(currentField, intPosition + 1)
                            ElseIf InStr(currentField, "TLocation=") Then
                                intPosition = InStr(currentField, "=")
                                Session("TLocation") = Mid(currentField, intPosition + 1)
                            ElseIf InStr(currentField, "Language=") Then
                                intPosition = InStr(currentField, "=")
                                Session("Language") = Mid(currentField, intPosition + 1)
                                'Sets the default language
                                ctools.SetLanguage()
                                'Calls the initializeculture code below automatically
                                InitializeCulture()
                            ElseIf InStr(currentField, "Cloudberry=") Then
                                intPosition = InStr(currentField, "=")
                                Session("Cloudberry") = Mid(currentField, intPosition + 1)
                            End If

                        Next
                    End While
                Catch ex As Exception
                    'Send error code if something goes wrong.
                    ErrHandler.WriteError("Line " & ex.Message & "stack trace:" & ex.StackTrace & "is not valid and will be skipped.")
                End Try
            End Using
            Return "True"
        Else
            Return False
        End If

    End Function

    Private Sub CheckRefresh()
        'Checks if user has the reload option set from the config page
        If Session("Refresh") <> Nothing Then
            If Session("Refresh") = True Then
                If Session("Rate") <> Nothing Then
                    Response.AppendHeader("Refresh", Session("Rate"))
                End If
            End If
        End If

        If Session("Refresh") = True Then
            chkRefresh.Checked = True
        Else
            chkRefresh.Checked = False
        End If

        If Session("Rate") <> Nothing Then
            chkRefresh.Text = GetLocalResourceObject("AutoRefresh.Text").ToString() & "(" & Session("Rate").ToString & "s)"
        End If
    End Sub

    Private Sub QSMInfo()
        'Code to display WHS storage on the summary page.
        Dim duplicationSize As Long, sharedSize As Long
        Microsoft.HomeServer.Controls.QSM.QSMMgr.GetSharedFoldersSize(sharedSize, duplicationSize)

        lblBackupSize.Text = Microsoft.HomeServer.MiscUtils.LegibleSize(Microsoft.HomeServer.Controls.QSM.QSMMgr.GetBackupSize(), 2, 6)
        lblSharedFolderSize.Text = Microsoft.HomeServer.MiscUtils.LegibleSize(sharedSize, 2, 6)
        lblFolderDupeSize.Text = Microsoft.HomeServer.MiscUtils.LegibleSize(duplicationSize, 2, 6)
        lblTotalSize.Text = Microsoft.HomeServer.MiscUtils.LegibleSize(Microsoft.HomeServer.Controls.QSM.QSMMgr.GetStorageSize(), 2, 6)
        lblTotalFree.Text = Microsoft.HomeServer.MiscUtils.LegibleSize(Microsoft.HomeServer.Controls.QSM.QSMMgr.GetStorageFreeSpace(), 2, 6)
        lblTotalUsed.Text = Microsoft.HomeServer.MiscUtils.LegibleSize(Microsoft.HomeServer.Controls.QSM.QSMMgr.GetStorageUsedSpace(), 2, 6)
        Dim usedPercent As Double = Math.Round((Microsoft.HomeServer.Controls.QSM.QSMMgr.GetStorageUsedSpace() / Microsoft.HomeServer.Controls.QSM.QSMMgr.GetStorageSize()) * 100, 0)
        Dim freePercent As Double = Math.Round((Microsoft.HomeServer.Controls.QSM.QSMMgr.GetStorageFreeSpace() / Microsoft.HomeServer.Controls.QSM.QSMMgr.GetStorageSize()) * 100, 0)
        lblPercentUsed.Text = " - (" & usedPercent & "%)"
        lblPercentFree.Text = " - (" & freePercent & "%)"
        lblGlobalStatus.Text = lblGlobalStatus.Text & QSMMgr.GetGlobalStatus()
    End Sub

    Private Sub BackupInfo()
        Dim objWHSInfo As New WHSInfoClass()
        Dim startBackupTime As Integer
        startBackupTime = objWHSInfo.GetBackupStartTime()

        'This get the time in military time it will convert it to regular time
        Dim midnight As DateTime = TimeValue("12:00 am")
        Dim startTime As DateTime = midnight.AddMinutes(startBackupTime)
        lblBackupStart.Text = lblBackupStart.Text & startTime
        lblBackupComplete.Text = lblBackupComplete.Text & startTime.AddMinutes(objWHSInfo.GetBackupEstimatedCompletionTime())
    End Sub

    Private Sub GetDisks()
        lvGetDisks.DataSource = Health_Notifications.GetDisks.FromServer()
        lvGetDisks.DataBind()
    End Sub

    Private Sub GetNotifications()
        'Get Health Notifications
        Dim sMessage As String = ""
        Dim sHealth As String = notificationClass.GetHealthState().ToString()

        For Each errMessage As WHSErrorMessage In Health_Notifications.NotificationItem.aMessages
            If errMessage.Header <> Nothing Then
                sMessage = sMessage & "<br />---------------------------<br /><b>" & GetLocalResourceObject("Type.Text").ToString() & " </b>" & errMessage.Header & "<br /><b>" & GetLocalResourceObject("Description.Text").ToString() & " </b> " & errMessage.Description & "<br /><b>" & GetLocalResourceObject("Severity.Text").ToString() & " </b> " & errMessage.Severity
            End If
        Next

        Select Case sHealth
            Case "Healthy"
                imgServerHealth.ImageUrl = ".\images\Green-Healthy.gif"
                lblNotification1.Text = GetLocalResourceObject("Healthy.Text").ToString()
            Case "Warning"
                imgServerHealth.ImageUrl = ".\images\Yellow-AtRisk.gif"
                lblNotification1.Text = GetLocalResourceObject("Warning.Text").ToString() & sMessage & "<br />---------------------------<br />"
            Case "ErrorMSG"
                imgServerHealth.ImageUrl = ".\images\Red-Critical.gif"
                lblNotification1.Text = GetLocalResourceObject("Critical.Text").ToString() & sMessage & "<br />---------------------------<br />"
        End Select
    End Sub

    Private Sub ListComputers()
        Dim objWHSInfo As New WHSInfoClass()
        Dim objComputerInfo As Array = objWHSInfo.GetClientComputerInfo()

        Dim objComputers() As WHSComputers
        Dim objComputer As WHSComputers
        Dim p As Integer = 0
        ReDim objComputers(objComputerInfo.Length - 1)

        Dim info As IComputerInfo
        For Each info In objComputerInfo
            With info
                objComputer = New WHSComputers(.ComputerName, .Description, .IPAddress, .IsOnline, .OSMajorNumber, .OSMinorNumber)
            End With
            objComputers(p) = objComputer
            p = p + 1
        Next

        lvComputers.DataSource = objComputers
        lvComputers.DataBind()
    End Sub

    Private Sub ListWatchedServices()
        'This pull the numbers for the services from the services.txt, tokenizes them, then uses the arrary to query to display them.

        Dim objWhsServices(1) As WHSServices
        Dim allServices() As String
        Dim serviceFields() As String
        Dim i As Integer
        Dim ServicesLine As String
        Dim sc As ServiceProcess.ServiceController
        Dim ObjWhsService As WHSServices
        Dim ctools As cTools

        ctools = New cTools

        Try
            'Get all lines in the text file
            ServicesLine = ctools.ReadInText("Services", "")
            'See if there are any items in the text file other than configured
            If ServicesLine <> "False" Then
                allServices = ServicesLine.Split("|")
                ReDim objWhsServices(allServices.GetUpperBound(0) - 1)
                For i = 0 To allServices.GetUpperBound(0) - 1
                    'add each line to the allServices array
                    serviceFields = allServices(i).Split(",")
                    sc = New ServiceController(serviceFields(0))
                    If sc.Status = ServiceControllerStatus.Stopped Then
                        ObjWhsService = New WHSServices(serviceFields(0), serviceFields(1), serviceFields(2), "Stopped")
                    Else
                        ObjWhsService = New WHSServices(serviceFields(0), serviceFields(1), serviceFields(2), "Running")
                    End If
                    sc.Close()
                    'this part will add the services to the array
                    objWhsServices(i) = ObjWhsService
                Next i
                lvServices.DataSource = objWhsServices
            End If
            lvServices.DataBind()
        Catch ex As Exception
            'Send error code if something goes wrong.
            ErrHandler.WriteError("Error happened trying to List services on the summary page. Error: " & ex.Message)
            Return
        End Try

    End Sub

    Protected Sub lvServices_ItemCommand(sender As Object, e As System.Web.UI.WebControls.ListViewCommandEventArgs) Handles lvServices.ItemCommand
        'Set vairables for parameters
        Dim serviceField As Web.UI.WebControls.HiddenField = e.Item.FindControl("hdnServiceError")
        DoService(serviceField.Value)
    End Sub

    'This sub starts or starts the services when clicking on an image on the services table in the summary page.
    Private Sub DoService(ByVal sService As String)
        Try
            Dim sc As New ServiceController(sService)

            If sc.Status = ServiceControllerStatus.Stopped Then
                sc.Start()
            ElseIf sc.Status = ServiceControllerStatus.Running Then
                sc.Stop()
            End If
            Thread.Sleep(3000)
            ListWatchedServices()
        Catch ex As Exception
            imgServiceError.Visible = True
            lblServiceError.Visible = True
            lblServiceError.Text = ex.Message & " - This service is most likely disabled. Please enable it or remove it from being monitored in WHS."
        End Try
    End Sub

    'Client Script to hide service error
    Public Sub HideServiceError()
        imgServiceError.Visible = False
        lblServiceError.Visible = False
        lblServiceError.Text = ""
    End Sub

    'Code to refresh the page
    Public Sub RefreshPage()
        Page.Response.Redirect(Page.Request.Url.ToString(), True)
    End Sub

    Protected Sub chkRefresh_CheckedChanged(sender As Object, e As EventArgs) Handles chkRefresh.CheckedChanged
        Dim ctool As cTools = New cTools
        'This literial control object will insert a meta tag which will be inserted into the page
        Dim metaRefresh As New HtmlMeta()
        metaRefresh.HttpEquiv = "Refresh=" & Session("Rate")
        If chkRefresh.Checked Then
            'Adds the tag needed for the Refresh tag
            Session("Refresh") = True
            Header.Controls.Add(metaRefresh)
            'Write the session to memory.
            ctool.WriteOutSessions()
            Page.Response.Redirect(Page.Request.Url.ToString(), True)
        Else
            Session("Refresh") = False
            'Write the session to memory.
            ctool.WriteOutSessions()
            Header.Controls.Remove(metaRefresh)
            Page.Response.Redirect(Page.Request.Url.ToString(), True)
        End If
    End Sub

    Protected Sub lnkWHSConsole_Command(sender As Object, e As CommandEventArgs) Handles lnkWHSConsole.Command
        'Open browser to WHS console
        Dim serverName As String = Request.ServerVariables("Server_Name")
        Response.Redirect("Https://" & serverName & "/remote/default.aspx")
    End Sub

    Protected Sub imgServerHealth_Click(sender As Object, e As System.Web.UI.ImageClickEventArgs)
        'Open the server's notifications behind the health image
        Response.Redirect("~/Notifications.aspx")
    End Sub

    Protected Sub lnkConfig_Click(sender As Object, e As EventArgs) Handles lnkConfig.Click
        'Open browser to Configuration Page
        Response.Redirect("~/Config.aspx")
    End Sub

    'Client Script for setting the Auto Exit Code Below
    Private Sub SendAutoExit(sMachineIP As String, sType As String, Optional sMessage As String = "")
        Dim iEng As New AutoExitEngine()

        Dim sinfo As New AutoExitShutdownInfo()
        sinfo.Machine = sMachineIP
        Select Case sType

            Case "LogOff"
                'Alert to Log Off
                sinfo.ShutdownMethod = AutoExitShutdownMethod.LogOff
            Case "LogOffForce"
                'It will attempt to log off without asking if anything else needs saving
                sinfo.ShutdownMethod = AutoExitShutdownMethod.LogOffForce
            Case "Shutdown"
                'Alert to Shutdown
                sinfo.ShutdownMethod = AutoExitShutdownMethod.Shutdown
            Case "ShutdownForce"
                'It will attempt to shutdown without asking if anything else needs saving
                sinfo.ShutdownMethod = AutoExitShutdownMethod.ShutdownForce
            Case "Reboot"
                'Alert to Reboot
                sinfo.ShutdownMethod = AutoExitShutdownMethod.Reboot
            Case "RebootForce"
                'It will attempt to Reboot without asking if anything else needs saving
                sinfo.ShutdownMethod = AutoExitShutdownMethod.RebootForce
            Case "Hibernate"
                'Alert to Hibernate
                sinfo.ShutdownMethod = AutoExitShutdownMethod.Hibernate
            Case "HibernateForce"
                'It will attempt to Hibernate without asking if anything else needs saving
                sinfo.ShutdownMethod = AutoExitShutdownMethod.HibernateForce
            Case "Suspend"
                'Alert to Suspend
                sinfo.ShutdownMethod = AutoExitShutdownMethod.Suspend
            Case "SuspendForce"
                'It will attempt to Suspend without asking if anything else needs saving
                sinfo.ShutdownMethod = AutoExitShutdownMethod.SuspendForce
            Case "LockWorkstation"
                sinfo.ShutdownMethod = AutoExitShutdownMethod.LockWorkstation
            Case "Message"
                sinfo.ShutdownMethod = AutoExitShutdownMethod.Message
                iEng.SendMessageToClient(sinfo, sMessage)
            Case "WOL"
                sinfo.Machine = sMachineIP
                sinfo.Reserved = 9
                sinfo.ShutdownMethod = AutoExitShutdownMethod.WakeOnLan
            Case Else

        End Select
        Try
            Thread.Sleep(3000)
            iEng.SendActionToClient(sinfo)
            pnlAEStatus.Visible = True
            If sType = "Message" Then
                lblAELastAction.Text = GetLocalResourceObject("SentMessage.Text").ToString() & " """ & sMessage & """ " & GetLocalResourceObject("ToComputer.Text").ToString() & " " & sMachineIP
            Else
                lblAELastAction.Text = GetLocalResourceObject("SentAction.Text").ToString() & " " & sType & " " & GetLocalResourceObject("ToComputer.Text").ToString() & " " & sMachineIP
            End If
            CheckRefresh()
        Catch ex As Exception
            ErrHandler.WriteError(ex.Message)
        End Try
    End Sub

    Protected Sub lvComputers_ItemCommand(sender As Object, e As System.Web.UI.WebControls.ListViewCommandEventArgs) Handles lvComputers.ItemCommand
        'Gathers information on which Automatic exit action was acted on.
        Dim sCommand As String = e.CommandArgument.ToString()
        Select Case sCommand
            Case "AEMessage"
                'Shows AE message Pending Action
                If pnlAEAction.Visible Then pnlAEAction.Visible = False
                pnlAEMessage.Visible = True
                Dim Computername As Web.UI.WebControls.HiddenField = e.Item.FindControl("hdnAEComputerName")
                Dim MachineIPAEM As Web.UI.WebControls.HiddenField = e.Item.FindControl("hdnAEComputerIP")

                'Sets the action for Auto Exit
                lblAEMessageComputerName.Text = Computername.Value.ToString()
                hdnAEMessageComputerIP.Value = MachineIPAEM.Value.ToString()
            Case "WOL"
                Dim Computername As Web.UI.WebControls.HiddenField = e.Item.FindControl("hdnWOLComputerName")

                SendAutoExit(GetMacFromRegistry(Computername.Value.ToString()), "WOL", "")
            Case Else
                If pnlAEMessage.Visible Then pnlAEMessage.Visible = False
                Dim MachineIPAE As Web.UI.WebControls.HiddenField = e.Item.FindControl("hdnMachineIP")
                Dim lstAutoExit As Web.UI.WebControls.DropDownList = e.Item.FindControl("lstAutoExit")


                'Sets the action for Auto Exit
                hdnAEActionComputer.Value = MachineIPAE.Value
                hdnAEAction.Value = lstAutoExit.SelectedValue

                'Sets the message for the user to verify before taikng action on the computer.
                lblAEActionMessage.Text = GetLocalResourceObject("AEQuestion.Text").ToString() & " " & hdnAEAction.Value & " " & GetLocalResourceObject("Computer.Text").ToString() & hdnAEActionComputer.Value

                'Shows AE Pending Action
                pnlAEAction.Visible = True
        End Select
    End Sub

    Protected Sub bCancelAEMessage_Click(sender As Object, e As EventArgs) Handles bCancelAEMessage.Click
        'Code to toggle the AE Message
        If pnlAEMessage.Visible Then
            pnlAEMessage.Visible = False
        Else
            pnlAEMessage.Visible = True
        End If
    End Sub

    Protected Sub bAEMessage_Click(sender As Object, e As EventArgs) Handles bAEMessage.Click
        If pnlAEMessage.Visible Then
            pnlAEMessage.Visible = False
            If pnlAEAction.Visible Then pnlAEAction.Visible = False
        Else
            pnlAEMessage.Visible = True
        End If
        SendAutoExit(hdnAEMessageComputerIP.Value, "Message", txtAEMessageName.Text)
    End Sub

    Protected Sub lnkErrorLog_Command(sender As Object, e As CommandEventArgs) Handles lnkErrorLog.Command
        Session("ErrorLink") = True
        Response.Redirect("~/ErrorPage.aspx")
    End Sub

    Protected Sub btnCloseAELastAction_Click(sender As Object, e As EventArgs) Handles btnCloseAELastAction.Click
        pnlAEStatus.Visible = False
    End Sub

    Protected Sub btnAEActionNo_Click(sender As Object, e As EventArgs) Handles btnAEActionNo.Click
        pnlAEAction.Visible = False
    End Sub

    Protected Sub btnAEActionYes_Click(sender As Object, e As EventArgs) Handles btnAEActionYes.Click
        'Sends the Command to Close Client
        pnlAEAction.Visible = False
        SendAutoExit(hdnAEActionComputer.Value, hdnAEAction.Value)
    End Sub

    Protected Sub lvComputers_ItemUpdating(sender As Object, e As System.Web.UI.WebControls.ListViewUpdateEventArgs) Handles lvComputers.ItemUpdating
        'this will hide the action message
        pnlAEAction.Visible = False
    End Sub

    Protected Sub lnkWHSShutdown_Click(sender As Object, e As EventArgs) Handles lnkWHSShutdown.Click
        'this will show the shutdown panel
        pnlShutdown.Visible = True
    End Sub

    Protected Sub btnCancelShutdown_Click(sender As Object, e As EventArgs) Handles btnCancelShutdown.Click
        'this will hide the shutdown panel
        pnlShutdown.Visible = False
    End Sub

    Protected Sub btnShutdown_Click(sender As Object, e As EventArgs) Handles btnShutdown.Click
        Microsoft.HomeServer.Common.Client.QShutdown.Shutdown()
    End Sub


    Protected Sub btnRestart_Click(sender As Object, e As EventArgs) Handles btnRestart.Click
        Microsoft.HomeServer.Common.Client.QShutdown.Reboot()
    End Sub

    Private Function ReadStringFromRegistry(key As String, name As String) As String
        Dim result As String = ""
        Try

            Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey(key, False)
            If regKey IsNot Nothing Then
                result = regKey.GetValue(name, "").ToString()
                regKey.Close()
            End If
        Catch
            result = String.Empty
        End Try
        Return result
    End Function

    Private Function GetMacFromRegistry(computerName As String) As String
        Try
            Dim MacAddress As String = "00:00:00:00:00:00"

            Dim clientsKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows Home Server\Transport\Clients")
            Dim subs As String() = clientsKey.GetSubKeyNames()
            For Each s As String In subs
                Dim testName As String = ReadStringFromRegistry("SOFTWARE\Microsoft\Windows Home Server\Transport\Clients\" & s, "MachineName")
                If testName.Equals(computerName, StringComparison.OrdinalIgnoreCase) Then
                    MacAddress = ReadStringFromRegistry("SOFTWARE\Microsoft\Windows Home Server\Transport\Clients\" & s, "MACAddress")
                    Exit For
                End If
            Next
            clientsKey.Close()

            Return MacAddress
        Catch ex As Exception
            Return False
        End Try
    End Function

    Protected Sub Page_PreInit(sender As Object, e As System.EventArgs) Handles Me.PreInit
        Dim ctools As cTools = New cTools

        If Session("Language") <> "" Then
            'Sets the default language
            ctools.SetLanguage()
            'Calls the initializeculture code below automatically
            InitializeCulture()
        Else
            CheckConfig()
        End If
    End Sub

    Protected Sub lvCloudberry_ItemCommand(sender As Object, e As ListViewCommandEventArgs) Handles lvCloudberry.ItemCommand
        Dim ctool As cTools = New cTools
        Dim sCommand As String
        Dim sfileContents As String
        Dim sRows() As String
        Dim rowFiles() As String
        Dim i As Integer


        pnlCloudberryDetails.Visible = True
        'Sets the command passed from the listview button
        sCommand = e.CommandArgument.ToString()
        'Data Management
        'Break out the data file into columns and rows
        'Split each entry in the file into an array
        Select Case sCommand
            Case Else
                sfileContents = ctool.ReadInText("Cloudberry", "")

                '   Place line into an array called sRows which is divided when there is a | symbol.  The array split and type differ greatly for the type of document to split
                sRows = sfileContents.Split("|")
                For i = 0 To sRows.GetUpperBound(0) - 1
                    'Place each column into an array. These rows represent one entry in the textfile.
                    rowFiles = sRows(i).Split(",")
                    'If it is equal to the plan name we are looking for then we set that plan
                    'If command matches the row list then we process this line and set the variables.
                    If rowFiles(0).ToString = sCommand Then
                        lblCBCurrentStatusDescription.Text = rowFiles(2)
                        lblCBDataSize.Text = rowFiles(9)
                        lblCBDeletedFileCount.Text = rowFiles(12)
                        lblCBElapsedTime.Text = rowFiles(7)
                        lblCBExistingFilesSkipCount.Text = rowFiles(10)
                        lblCBFailedFileCount.Text = rowFiles(11)
                        lblCBFilesInProgress.Text = rowFiles(13)
                        lblCBLastFile.Text = rowFiles(1)
                        lblCBLastRunResultDescription.Text = rowFiles(4)
                        lblCBLastRunTime.Text = rowFiles(8)
                        lblCBName.Text = rowFiles(0)
                        lblCBProgress.Text = rowFiles(5)
                        lblCBTotalFileCount.Text = rowFiles(14)
                        lblCBTotalFilesToDeleteCount.Text = rowFiles(15)
                        lblCBUploadedFileCount.Text = rowFiles(16)
                    End If
                Next
                ReadCBPlans()
        End Select
    End Sub

    Protected Sub btnCBHideDetails_Click(sender As Object, e As EventArgs) Handles btnCBHideDetails.Click
        pnlCloudberryDetails.Visible = False
        'Reload the plans
        ReadCBPlans()
    End Sub

    Protected Sub btnCBData_Click(sender As Object, e As EventArgs) Handles btnCBData.Click
        RefreshCloudberry()
    End Sub

    Sub RefreshCloudberry()
        Dim ctool As cTools = New cTools
        Dim done As Boolean

        done = ctool.WriteCBPlans()

        'Populates Cloudberry Plan List
        If done Then
            ReadCBPlans()
        End If

    End Sub

    Sub ShowCloudberry()
        'Show Page Tab and List Plans
        pnlCloudberry.Visible = True
        pnlCloudberryPlans.Visible = True
        ReadCBPlans()
    End Sub

    Function ReadCBPlans() As Boolean
        Dim ctool As cTools = New cTools
        Dim sfileContents As String
        Dim sRows() As String
        Dim newcb() As cCloudberry
        Dim rowFiles() As String
        Dim i As Integer
        Dim intTotalFileCount As Long
        Dim intTotalFileSize As Long

        If File.Exists(HttpContext.Current.Server.MapPath("") & ConfigurationManager.AppSettings("Cloudberry")) Then
            Try
                'Data Management
                'Break out the data file into columns and rows
                'Split each entry in the file into an array
                btnCBData.Text = "Refresh Info"
                sfileContents = ctool.ReadInText("Cloudberry", "")

                '   Place line into an array called sRows which is divided when there is a | symbol.  The array split and type differ greatly for the type of document to split
                sRows = sfileContents.Split("|")
                'Set the array data based on the number of lines in the file.
                ReDim newcb(sRows.GetUpperBound(0) - 1)
                For i = 0 To sRows.GetUpperBound(0) - 1
                    'Place each column into an array. These rows represent one entry in the textfile.
                    rowFiles = sRows(i).Split(",")
                    newcb(i) = New cCloudberry(rowFiles(0), rowFiles(1), rowFiles(2), rowFiles(3), rowFiles(4), rowFiles(5), rowFiles(6), TimeSpan.Parse(rowFiles(7)), rowFiles(8), rowFiles(9), rowFiles(10), rowFiles(11), rowFiles(12), rowFiles(13), rowFiles(14), rowFiles(15), rowFiles(16))
                    intTotalFileSize = intTotalFileSize + rowFiles(9)
                    intTotalFileCount = intTotalFileCount + rowFiles(14)
                Next
                lblCBLastRefresh.Text = "Last Data Refresh from Amazon:" & Mid(sfileContents, InStr(sfileContents, "LastRefreshTime") + 16)
                lvCloudberry.DataSource = newcb
                lvCloudberry.DataBind()
                lblTotalFileCount.Text = intTotalFileCount
                lblTotalFileSize.Text = MiscUtils.LegibleSize(intTotalFileSize, 2, 6)
                pnlCloudberryPlans.Visible = True
            Catch ex As Exception
                'Send error code if something goes wrong.
                ErrHandler.WriteError(ex.Message)
                Return True
            End Try
        Else
            ctool.WriteCBPlans()
        End If


    End Function

    Protected Sub btnLoadTorrent_Click(sender As Object, e As EventArgs) Handles btnLoadTorrent.Click
        Dim sTorrent As String
        Dim sShare As String
        Dim sTorrentFile As String

        sTorrent = txtTorrent.Text

        If sTorrent <> "" Then
            If Session("TLocation") IsNot Nothing AndAlso Session("TLocation").ToString <> "" Then
                sShare = "\\localhost\" & Session("TLocation").ToString
                If Directory.Exists(sShare) Then
                    sTorrentFile = sTorrent.Substring(sTorrent.LastIndexOf("/"c) + 1)

                    ' Download an url to a file
                    Try
                        Dim torrentUri As New Uri(sTorrent)
                        sTorrentFile = Path.GetFileName(sTorrentFile)
                        Dim sSharePath As String = Path.GetFullPath(sShare).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
                        Dim sTargetPath As String = Path.GetFullPath(Path.Combine(sShare, sTorrentFile))
                        If torrentUri.IsFile OrElse sTorrentFile = "" OrElse Not sTargetPath.StartsWith(sSharePath, StringComparison.OrdinalIgnoreCase) Then
                            Throw New ArgumentException("The torrent url does not name a file that can be saved to the share.")
                        End If
                        Dim fileReader As Byte()
                        fileReader = GetBytesFromUrl(sTorrent)
                        Dim myWebClient As New WebClient()
                        myWebClient.DownloadFile(sTorrent, sTargetPath)
                        pnlTorrent.Visible = True
                        lblTorrentUploaded.Text = sTorrentFile & " was uploaded to " & sShare
                        txtTorrent.Text = ""
                    Catch
                        pnlTorrentError.Visible = True
                        lblTorrentError.Text = "There was an issue with the torrent file. Please check the url again and make sure it is correct."
                    End Try
                Else
                    pnlTorrentError.Visible = True
                    lblTorrentError.Text = "The location to save Torrents does not exist. Please set a valid share location to save torrents in the configuration page of P80."
                End If
            Else
                pnlTorrentError.Visible = True
                lblTorrentError.Text = "The location to save Torrents was not set in the config page. Please set the share location to save torrents in the configuration page of P80."
            End If
        End If

    End Sub

    Public Shared Function GetBytesFromUrl(url As String) As Byte()
        Dim b As Byte()
        Dim myReq As HttpWebRequest = DirectCast(HttpWebRequest.Create(url), HttpWebRequest)
        Dim myResp As WebResponse = myReq.GetResponse()
        Dim responseStream As Stream = myResp.GetResponseStream()
        Using br As New BinaryReader(responseStream)
            b = br.ReadBytes(500000)
            br.Close()
        End Using
        myResp.Close()
        Return b
    End Function

    Public Shared Sub WriteBytesToFile(fileName As String, content As Byte())
        Dim fs As New FileStream(fileName, FileMode.Create)
        Dim w As New BinaryWriter(fs)
        Try
            w.Write(content)
        Finally
            fs.Close()
            w.Close()
        End Try
    End Sub

    Protected Sub btnCloseTorrentMessage_Click(sender As Object, e As EventArgs) Handles btnCloseTorrentMessage.Click
        pnlTorrent.Visible = False
    End Sub

    Protected Sub btnCloseTorrentError_Click(sender As Object, e As EventArgs) Handles btnCloseTorrentError.Click
        pnlTorrentError.Visible = False
    End Sub
End Class
