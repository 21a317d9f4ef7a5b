' Stand-in for the service control manager (System.ServiceProcess.ServiceController), which Mono
' does not implement: the services and their state live in the host data.
Imports System.Xml

Namespace System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController
        Private ReadOnly name As String

        Public Sub New(ByVal name As String)
            Me.name = name
        End Sub

        Public Shared Function GetServices() As ServiceController()
            Dim list As New List(Of ServiceController)
            For Each n As XmlNode In HostData.Items("Services/Service")
                list.Add(New ServiceController(HostData.Text(n, "Name")))
            Next
            Return list.ToArray()
        End Function

        Private Function Node(ByVal doc As XmlDocument) As XmlElement
            For Each n As XmlElement In doc.SelectNodes("/HomeServer/Services/Service")
                If String.Equals(n.GetAttribute("Name"), name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(n.GetAttribute("DisplayName"), name, StringComparison.OrdinalIgnoreCase) Then Return n
            Next
            Throw New InvalidOperationException("Service " & name & " was not found on computer '.'.")
        End Function

        Public ReadOnly Property ServiceName() As String
            Get
                Return Node(HostData.Load()).GetAttribute("Name")
            End Get
        End Property

        Public ReadOnly Property DisplayName() As String
            Get
                Return Node(HostData.Load()).GetAttribute("DisplayName")
            End Get
        End Property

        Public ReadOnly Property Status() As ServiceControllerStatus
            Get
                Return CType([Enum].Parse(GetType(ServiceControllerStatus), Node(HostData.Load()).GetAttribute("Status")), ServiceControllerStatus)
            End Get
        End Property

        ''' <summary>Nothing to release: the stand-in holds no handle to the service.</summary>
        Public Sub Close()
        End Sub

        Public Sub Start()
            Change(ServiceControllerStatus.Stopped, ServiceControllerStatus.Running, "start")
        End Sub

        Public Sub [Stop]()
            Change(ServiceControllerStatus.Running, ServiceControllerStatus.Stopped, "stop")
        End Sub

        ''' <summary>Moves the service from one state to the other; a disabled service, or one not in the first state, refuses.</summary>
        Private Sub Change(ByVal from As ServiceControllerStatus, ByVal [to] As ServiceControllerStatus, ByVal verb As String)
            Dim doc As XmlDocument = HostData.Load()
            Dim n As XmlElement = Node(doc)
            If n.GetAttribute("StartType") = "Disabled" OrElse n.GetAttribute("Status") <> from.ToString() Then
                Throw New InvalidOperationException("Cannot " & verb & " service " & name & " on computer '.'.")
            End If
            n.SetAttribute("Status", [to].ToString())
            HostData.Save(doc)
        End Sub
    End Class
End Namespace
