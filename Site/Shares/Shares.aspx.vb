' Shows the server's shares and its current share connections in two list views, optionally adding
' a size for each share path. The session value "SharedSize" decides whether sizes are fetched or
' shown as "N/A". Toggling the checkbox stores the new value and redirects to the same URL, so the
' first-load path in Page_Load rebuilds both lists. Page_PreInit sets the language before the
' culture is initialized.
Imports System.Web.UI
Imports ServerControls = Microsoft.HomeServer.Controls
Imports Microsoft.HomeServer.SDK.Interop.v1
Imports System.Web.UI.WebControls
Imports System.IO

Partial Public Class Shares
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Lists are bound only on a non-postback request, which is what the checkbox handler's
        ' redirect produces.
        If Not IsPostBack Then
            If Session("SharedSize") = "True" Then
                chkSharedSize.Checked = True
            Else
                chkSharedSize.Checked = False
            End If
            LoadShares()
            LoadShareConnections()
        End If
    End Sub
    Private Sub LoadShares()
        Dim whssi As New WHSInfoClass
        Dim shareList = whssi.GetShareInfo2
        Dim shareInfo As IShareInfo2
        Dim shares(1) As WHSShareInfo
        Dim i As Integer = 0
        Dim cToolset As New cTools


        ' The array is sized to exactly one slot per share, and i fills it in enumeration order;
        ' an empty share list gives a zero-length array.
        ReDim shares(shareList.Length - 1)

        For Each shareInfo In shareList
            With shareInfo
                Dim shareItem As WHSShareInfo
                If Session("SharedSize") = "True" Then

                    ' The size comes from cToolset.GetDirSize on each share's path only when the
                    ' session flag is "True".
                    shareItem = New WHSShareInfo(.Description, CStr(.IsDuplicated), .Name, .Path, CStr(.MediaConnectEnabled), cToolset.GetDirSize(.Path), .GUID)

                Else
                    shareItem = New WHSShareInfo(.Description, CStr(.IsDuplicated), .Name, .Path, CStr(.MediaConnectEnabled), "N/A", .GUID)
                End If
                shares(i) = shareItem
            End With
            i += 1
        Next
        lvShares.DataSource = shares
        lvShares.DataBind()
    End Sub

    Private Sub LoadShareConnections()
        Dim ShareConnectionList = ServerControls.QSM.QSMMgr.GetShareConnections
        Dim shareConnection As ServerControls.QSM.ShareConnection
        Dim myContents(1) As WHSShareConnections
        Dim i As Integer = 0

        ReDim myContents(ShareConnectionList.Length - 1)

        For Each shareConnection In ShareConnectionList
            With shareConnection
                ' CInt throws an OverflowException if NumberOfFiles exceeds Integer.MaxValue.
                Dim whscc As New WHSShareConnections(.ShareName, .MachineName, .UserName, CInt(.NumberOfFiles))
                myContents(i) = whscc
            End With
            i += 1
        Next
        lvShareConnections.DataSource = myContents
        lvShareConnections.DataBind()

    End Sub

    Protected Sub chkSharedSize_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSharedSize.CheckedChanged
        Dim cToolset As New cTools
        If chkSharedSize.Checked Then
            Dim bUrl As String
            ' Redirect with True ends this response, so the next request is a fresh GET that
            ' reloads with the new setting.
            Session("SharedSize") = "True"
            cToolset.WriteOutSessions()
            bUrl = Page.Request.Url.ToString
            Page.Response.Redirect(bUrl, True)
        Else
            Dim bUrl As String
            Session("SharedSize") = "False"
            cToolset.WriteOutSessions()
            bUrl = Page.Request.Url.ToString
            Page.Response.Redirect(bUrl, True)
        End If
    End Sub
    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreInit
        Dim cToolset As New cTools
        ' This runs in PreInit so the language is set before InitializeCulture applies the
        ' culture.
        cToolset.SetLanguage()
        Me.InitializeCulture()
    End Sub
End Class
