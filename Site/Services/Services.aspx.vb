Imports System.Web.UI.WebControls

Partial Class Services
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Dim myServices As WHSServices
    Dim aServices(1) As WHSServices
    Dim sServices As String
    Protected sPrevDeletedService As String
    Dim Tools As New cTools
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Mono binds a ListView only once a request: on a postback the watched list comes back
        ' from view state, and a change binds it anew.
        If Not IsPostBack Then ListWatchedServices("Read")
        ListServices()
    End Sub
    Private Sub ListWatchedServices(ByVal RW As String, Optional ByVal strData As String = "")

        Dim sListOfServices() As String
        Dim sParts() As String
        Dim iCount As Integer
        sServices = Tools.ReadInText("Services")

        If RW = "Write" Then
            sServices = sServices & strData
            Tools.WriteOutText("Services", sServices)
        End If

        sListOfServices = sServices.Split("|")
        ReDim aServices(sListOfServices.GetUpperBound(0) - 1)
        For iCount = 0 To sListOfServices.GetUpperBound(0) - 1
            sParts = sListOfServices(iCount).Split(",")
            myServices = New WHSServices(sParts(0), sParts(1), sParts(2), "UnKnown")
            aServices(iCount) = myServices
        Next
        lvServicesAdded.DataSource = aServices
        lvServicesAdded.DataBind()

    End Sub
    Private Sub ListServices()
        DataList1.DataSource = System.ServiceProcess.ServiceController.GetServices()
        DataList1.DataBind()
    End Sub


    Protected Sub DataList1_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataListCommandEventArgs) Handles DataList1.ItemCommand
        divAddService.Visible = True
        Dim lblService As Label = DirectCast(e.Item.FindControl("Name"), Label)
        txtServiceName.Text = lblService.Text
    End Sub


    Protected Sub btnAddService_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddService.Click

        Dim FileColl As System.Web.HttpFileCollection
        Dim FileObj As System.Web.HttpPostedFile
        Dim sNewService As String = Nothing
        Dim iImage As Integer

        FileColl = Request.Files
        For iImage = 0 To FileColl.Count - 1
            FileObj = FileColl.Item(iImage)
            If (FileObj.ContentLength > 0) AndAlso Not IsImageFileName(System.IO.Path.GetFileName(FileObj.FileName)) Then
                Exit Sub
            End If
        Next iImage

        sNewService = txtServiceName.Text & "," & FileRunningImage.FileName & "," & FileStoppedImage.FileName & "|"
        ListWatchedServices("Write", sNewService)
        For iImage = 0 To FileColl.Count - 1
            FileObj = FileColl.Item(iImage)
            If (FileObj.ContentLength > 0) Then
                FileObj.SaveAs(Server.MapPath("Images\Services") & "\" & System.IO.Path.GetFileName(FileObj.FileName))
            End If
        Next iImage
        divAddService.Visible = False
        txtServiceName.Text = ""

    End Sub

    Private Shared Function IsImageFileName(ByVal sFileName As String) As Boolean
        Dim sExt As String = System.IO.Path.GetExtension(sFileName)
        If String.IsNullOrEmpty(sExt) Then Return False
        For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
            For Each sPattern As String In codec.FilenameExtension.Split(";"c)
                If String.Equals(sPattern.Trim().TrimStart("*"c), sExt, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
        Next
        Return False
    End Function

    Protected Sub lvServicesAdded_ItemCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.ListViewCommandEventArgs) Handles lvServicesAdded.ItemCommand
        Dim lService As Label = DirectCast(e.Item.FindControl("lblServiceWatched"), Label)
        ViewState("lService") = lService.Text
        pnlConfirm.Visible = True
    End Sub

    Private Sub RemoveService(ByVal sRemoveService As String)
        Dim iPos As Integer
        Dim sListOfServices() As String
        Dim sRebuild As String = ""
        Dim iCount As Integer

        sServices = Tools.ReadInText("Services")

        sListOfServices = sServices.Split("|")
        ReDim aServices(sListOfServices.GetUpperBound(0) - 1)
        For iCount = 0 To sListOfServices.GetUpperBound(0) - 1
            iPos = sListOfServices(iCount).ToString.IndexOf(sRemoveService & ",")
            If iPos <> 0 Then
                sRebuild = sRebuild & sListOfServices(iCount) & "|"
            End If
        Next
        Tools.WriteOutText("Services", sRebuild)
        ListWatchedServices("Read")
    End Sub

    Protected Sub btnNO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNO.Click
        pnlConfirm.Visible = False
    End Sub

    Protected Sub btnYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYes.Click
        RemoveService(ViewState("lService"))
        pnlConfirm.Visible = False
        Page.Response.Redirect(Me.Page.Request.Url.ToString(), True)

    End Sub

    Protected Sub Page_PreInit(sender As Object, e As System.EventArgs) Handles Me.PreInit
        Dim Tools As New cTools
        Tools.SetLanguage()
        InitializeCulture()
    End Sub

End Class
