' Stand-in: the Windows Home Server's state, kept in one XML file (the host data) whose path the
' environment variable P80_HOST_DATA gives. Each call reads it; a call that changes the server
' writes it back.
Imports System.Xml

Friend Module HostData
    Private ReadOnly FileLock As New Object

    Public Function Load() As XmlDocument
        Dim doc As New XmlDocument()
        SyncLock FileLock
            doc.Load(Environment.GetEnvironmentVariable("P80_HOST_DATA"))
        End SyncLock
        Return doc
    End Function

    Public Sub Save(ByVal doc As XmlDocument)
        SyncLock FileLock
            doc.Save(Environment.GetEnvironmentVariable("P80_HOST_DATA"))
        End SyncLock
    End Sub

    Public Function Items(ByVal path As String) As XmlNodeList
        Return Load().SelectNodes("/HomeServer/" & path)
    End Function

    Public Function Text(ByVal node As XmlNode, ByVal name As String) As String
        Dim a As XmlAttribute = node.Attributes(name)
        If a Is Nothing Then Return ""
        Return a.Value
    End Function

    Public Function Number(ByVal node As XmlNode, ByVal name As String) As Long
        Dim s As String = Text(node, name)
        If s = "" Then Return 0
        Return CLng(s)
    End Function

    Public Function Flag(ByVal node As XmlNode, ByVal name As String) As Boolean
        Dim s As String = Text(node, name)
        Return s = "1" OrElse String.Equals(s, "true", StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function Storage(ByVal name As String) As Long
        Return Number(Load().SelectSingleNode("/HomeServer/Storage"), name)
    End Function
End Module
