' Stand-in for the CloudBerry backup API (CloudBerryLab.Backup.API and .Engine): the backup plans are
' the XML files of the settings folder, one plan a file:
' <BackupPlan Name="..."><Status LastFile="..." DataSize="..." ... /></BackupPlan>
Imports System.Xml

Namespace CloudBerryLab.Backup.Engine
    Public Class EngineSettings
        Public Shared Property SettingsFolder As String
    End Class
End Namespace

Namespace CloudBerryLab.Backup.API

    Public Class PlanStatus
        Public LastFile, CurrentStatusDescription, CurrentStatus, LastRunResultDescription, LastRunResult As String
        Public Progress As Integer
        Public ElapsedTime As TimeSpan
        Public LastRunTime As Date
        Public DataSize, ExistingFilesSkipCount, FailedFileCount, DeletedFileCount, FilesInProgress, TotalFileCount, TotalFilesToDeleteCount, UploadedFileCount As Long
    End Class

    Public Class BackupPlan
        Public Name As String
        Public Status As New PlanStatus
    End Class

    Public Class BackupProvider
        Public Shared Function GetBackupPlans() As BackupPlan()
            Dim plans As New List(Of BackupPlan)
            For Each file As String In IO.Directory.GetFiles(Engine.EngineSettings.SettingsFolder, "*.xml")
                Dim doc As New XmlDocument()
                doc.Load(file)
                Dim plan As New BackupPlan With {.Name = doc.DocumentElement.GetAttribute("Name")}
                Dim s As XmlNode = doc.DocumentElement.SelectSingleNode("Status")
                With plan.Status
                    .LastFile = HostData.Text(s, "LastFile")
                    .CurrentStatusDescription = HostData.Text(s, "CurrentStatusDescription")
                    .CurrentStatus = HostData.Text(s, "CurrentStatus")
                    .LastRunResultDescription = HostData.Text(s, "LastRunResultDescription")
                    .LastRunResult = HostData.Text(s, "LastRunResult")
                    .Progress = CInt(HostData.Number(s, "Progress"))
                    .ElapsedTime = TimeSpan.Parse(HostData.Text(s, "ElapsedTime"))
                    .LastRunTime = Date.Parse(HostData.Text(s, "LastRunTime"), Globalization.CultureInfo.InvariantCulture)
                    .DataSize = HostData.Number(s, "DataSize")
                    .ExistingFilesSkipCount = HostData.Number(s, "ExistingFilesSkipCount")
                    .FailedFileCount = HostData.Number(s, "FailedFileCount")
                    .DeletedFileCount = HostData.Number(s, "DeletedFileCount")
                    .FilesInProgress = HostData.Number(s, "FilesInProgress")
                    .TotalFileCount = HostData.Number(s, "TotalFileCount")
                    .TotalFilesToDeleteCount = HostData.Number(s, "TotalFilesToDeleteCount")
                    .UploadedFileCount = HostData.Number(s, "UploadedFileCount")
                End With
                plans.Add(plan)
            Next
            Return plans.ToArray()
        End Function
    End Class
End Namespace
