Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class default_aspx
        Inherits Global._Default

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize50() As Localize
            Dim ctrl As Localize = New Localize()
            Localize50 = ctrl
            ctrl.ID = "Localize50"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBElapsedTime.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBElapsedTime() As Label
            Dim ctrl As Label = New Label()
            lblCBElapsedTime = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBElapsedTime"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize51() As Localize
            Dim ctrl As Localize = New Localize()
            Localize51 = ctrl
            ctrl.ID = "Localize51"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBFilesPurged.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBDeletedFileCount() As Label
            Dim ctrl As Label = New Label()
            lblCBDeletedFileCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBDeletedFileCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize52() As Localize
            Dim ctrl As Localize = New Localize()
            Localize52 = ctrl
            ctrl.ID = "Localize52"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBFilesSkipped.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBExistingFilesSkipCount() As Label
            Dim ctrl As Label = New Label()
            lblCBExistingFilesSkipCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBExistingFilesSkipCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize53() As Localize
            Dim ctrl As Localize = New Localize()
            Localize53 = ctrl
            ctrl.ID = "Localize53"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBFailedFiles.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBFailedFileCount() As Label
            Dim ctrl As Label = New Label()
            lblCBFailedFileCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBFailedFileCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize54() As Localize
            Dim ctrl As Localize = New Localize()
            Localize54 = ctrl
            ctrl.ID = "Localize54"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBFilesProgress.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBFilesInProgress() As Label
            Dim ctrl As Label = New Label()
            lblCBFilesInProgress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBFilesInProgress"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize55() As Localize
            Dim ctrl As Localize = New Localize()
            Localize55 = ctrl
            ctrl.ID = "Localize55"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBLastUploaded.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBLastFile() As Label
            Dim ctrl As Label = New Label()
            lblCBLastFile = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBLastFile"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize56() As Localize
            Dim ctrl As Localize = New Localize()
            Localize56 = ctrl
            ctrl.ID = "Localize56"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBLastRun.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBLastRunTime() As Label
            Dim ctrl As Label = New Label()
            lblCBLastRunTime = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBLastRunTime"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize57() As Localize
            Dim ctrl As Localize = New Localize()
            Localize57 = ctrl
            ctrl.ID = "Localize57"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBPlanProgress.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBProgress() As Label
            Dim ctrl As Label = New Label()
            lblCBProgress = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBProgress"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize58() As Localize
            Dim ctrl As Localize = New Localize()
            Localize58 = ctrl
            ctrl.ID = "Localize58"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBTotalFilesforUpload.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBTotalFileCount() As Label
            Dim ctrl As Label = New Label()
            lblCBTotalFileCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBTotalFileCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize59() As Localize
            Dim ctrl As Localize = New Localize()
            Localize59 = ctrl
            ctrl.ID = "Localize59"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBMustPurge.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBTotalFilesToDeleteCount() As Label
            Dim ctrl As Label = New Label()
            lblCBTotalFilesToDeleteCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBTotalFilesToDeleteCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize60() As Localize
            Dim ctrl As Localize = New Localize()
            Localize60 = ctrl
            ctrl.ID = "Localize60"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBNumberofFiles.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblCBUploadedFileCount() As Label
            Dim ctrl As Label = New Label()
            lblCBUploadedFileCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblCBUploadedFileCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtnCBHideDetails() As Button
            Dim ctrl As Button = New Button()
            btnCBHideDetails = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnCBHideDetails"
            ctrl.CssClass = "button"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBHideDetails.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlpnlCloudberryDetails() As Panel
            Dim ctrl As Panel = New Panel()
            pnlCloudberryDetails = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "pnlCloudberryDetails"
            ctrl.Visible = False
            Dim loc43 As Localize
            Dim lblElapsed As Label
            Dim loc51 As Localize
            Dim lblDeleted As Label
            Dim loc52 As Localize
            Dim lblSkipped As Label
            Dim loc53 As Localize
            Dim lblFailed As Label
            Dim loc54 As Localize
            Dim lblInProgress As Label
            Dim loc55 As Localize
            Dim lblName, lblLastFile As Label
            Dim loc56 As Localize
            Dim lblLastRun As Label
            Dim loc57 As Localize
            Dim lblProgress As Label
            Dim loc58 As Localize
            Dim lblTotal As Label
            Dim loc59 As Localize
            Dim lblToDelete As Label
            Dim loc60, loc47 As Localize
            Dim lblUploaded As Label
            Dim btnHide As Button
            Dim lblDataSize As Label
            Dim loc48 As Localize
            Dim lblStatus As Label
            Dim loc49 As Localize
            Dim lblLastResult As Label
            Dim loc50 As Localize
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                    <div class=""CloudberryAllDetails"">" & vbCrLf & "                            <b>"))
            loc43 = __BuildControlLocalize43()
            parser.AddParsedSubObject(loc43)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblName = __BuildControllblCBName()
            parser.AddParsedSubObject(lblName)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc47 = __BuildControlLocalize47()
            parser.AddParsedSubObject(loc47)
            parser.AddParsedSubObject(New LiteralControl(" </b>"))
            lblDataSize = __BuildControllblCBDataSize()
            parser.AddParsedSubObject(lblDataSize)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc48 = __BuildControlLocalize48()
            parser.AddParsedSubObject(loc48)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblStatus = __BuildControllblCBCurrentStatusDescription()
            parser.AddParsedSubObject(lblStatus)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc49 = __BuildControlLocalize49()
            parser.AddParsedSubObject(loc49)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblLastResult = __BuildControllblCBLastRunResultDescription()
            parser.AddParsedSubObject(lblLastResult)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc50 = __BuildControlLocalize50()
            parser.AddParsedSubObject(loc50)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblElapsed = __BuildControllblCBElapsedTime()
            parser.AddParsedSubObject(lblElapsed)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc51 = __BuildControlLocalize51()
            parser.AddParsedSubObject(loc51)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblDeleted = __BuildControllblCBDeletedFileCount()
            parser.AddParsedSubObject(lblDeleted)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc52 = __BuildControlLocalize52()
            parser.AddParsedSubObject(loc52)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblSkipped = __BuildControllblCBExistingFilesSkipCount()
            parser.AddParsedSubObject(lblSkipped)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc53 = __BuildControlLocalize53()
            parser.AddParsedSubObject(loc53)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblFailed = __BuildControllblCBFailedFileCount()
            parser.AddParsedSubObject(lblFailed)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc54 = __BuildControlLocalize54()
            parser.AddParsedSubObject(loc54)
            parser.AddParsedSubObject(New LiteralControl("</b> "))
            lblInProgress = __BuildControllblCBFilesInProgress()
            parser.AddParsedSubObject(lblInProgress)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc55 = __BuildControlLocalize55()
            parser.AddParsedSubObject(loc55)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblLastFile = __BuildControllblCBLastFile()
            parser.AddParsedSubObject(lblLastFile)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc56 = __BuildControlLocalize56()
            parser.AddParsedSubObject(loc56)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblLastRun = __BuildControllblCBLastRunTime()
            parser.AddParsedSubObject(lblLastRun)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc57 = __BuildControlLocalize57()
            parser.AddParsedSubObject(loc57)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblProgress = __BuildControllblCBProgress()
            parser.AddParsedSubObject(lblProgress)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc58 = __BuildControlLocalize58()
            parser.AddParsedSubObject(loc58)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblTotal = __BuildControllblCBTotalFileCount()
            parser.AddParsedSubObject(lblTotal)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc59 = __BuildControlLocalize59()
            parser.AddParsedSubObject(loc59)
            parser.AddParsedSubObject(New LiteralControl(" </b> "))
            lblToDelete = __BuildControllblCBTotalFilesToDeleteCount()
            parser.AddParsedSubObject(lblToDelete)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <b>"))
            loc60 = __BuildControlLocalize60()
            parser.AddParsedSubObject(loc60)
            parser.AddParsedSubObject(New LiteralControl("</b> "))
            lblUploaded = __BuildControllblCBUploadedFileCount()
            parser.AddParsedSubObject(lblUploaded)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            btnHide = __BuildControlbtnCBHideDetails()
            parser.AddParsedSubObject(btnHide)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlpnlCloudberryPlans() As Panel
            Dim ctrl As Panel = New Panel()
            pnlCloudberryPlans = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "pnlCloudberryPlans"
            ctrl.Visible = False
            Dim loc41 As Localize
            Dim lblFileSize As Label
            Dim loc42 As Localize
            Dim lblFileCount As Label
            Dim planList As ListView
            Dim detailsPanel As Panel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <b>"))
            loc41 = __BuildControlLocalize41()
            parser.AddParsedSubObject(loc41)
            parser.AddParsedSubObject(New LiteralControl("</b> "))
            lblFileSize = __BuildControllblTotalFileSize()
            parser.AddParsedSubObject(lblFileSize)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;&nbsp;&nbsp;&nbsp;" & vbCrLf & "                <b>"))
            loc42 = __BuildControlLocalize42()
            parser.AddParsedSubObject(loc42)
            parser.AddParsedSubObject(New LiteralControl("</b> "))
            lblFileCount = __BuildControllblTotalFileCount()
            parser.AddParsedSubObject(lblFileCount)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <br />        " & vbCrLf & "                "))
            planList = __BuildControllvCloudberry()
            parser.AddParsedSubObject(planList)
            parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "                                    " & vbCrLf & "                "))
            detailsPanel = __BuildControlpnlCloudberryDetails()
            parser.AddParsedSubObject(detailsPanel)
            parser.AddParsedSubObject(New LiteralControl("         " & vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlpnlCloudberry() As Panel
            Dim ctrl As Panel = New Panel()
            pnlCloudberry = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "pnlCloudberry"
            ctrl.Visible = False
            Dim logoImage As Image
            Dim loc61 As Localize
            Dim btnData As Button
            Dim lblLastRefresh As Label
            Dim plansPanel As Panel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""itemHeader"">CloudBerry Online Backup</div>" & vbCrLf & "        <div class=""Cloudberry"">" & vbCrLf & "            <div class=""CloudberryLogo"">" & vbCrLf & "                "))
            logoImage = __BuildControlImage2()
            parser.AddParsedSubObject(logoImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            " & vbCrLf & "            "))
            loc61 = __BuildControlLocalize61()
            parser.AddParsedSubObject(loc61)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "            "))
            btnData = __BuildControlbtnCBData()
            parser.AddParsedSubObject(btnData)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            lblLastRefresh = __BuildControllblCBLastRefresh()
            parser.AddParsedSubObject(lblLastRefresh)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            "))
            plansPanel = __BuildControlpnlCloudberryPlans()
            parser.AddParsedSubObject(plansPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "                    <div class=""clear""></div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLocalize23() As Localize
            Dim ctrl As Localize = New Localize()
            Localize23 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Localize23"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("WHSComputersHeader.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlASoftText() As HtmlAnchor
            Dim ctrl As HtmlAnchor = New HtmlAnchor()
            ASoftText = ctrl
            ctrl.TemplateControl = Me
            ctrl.Target = "_blank"
            ctrl.HRef = "http://www.vendor.example"
            ctrl.ID = "ASoftText"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "TelrarenLink")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Computer Services Powerd By <img src=""images/autoexit/Telraren_logo_tableheader.png"" alt=""TelraRen""  />" & vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control36() As PlaceHolder
            Dim ctrl As PlaceHolder = New PlaceHolder()
            ctrl.TemplateControl = Me
            ctrl.ID = "itemplaceholder"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control35(__ctrl As Control)
            Dim itemPlaceHolder As PlaceHolder
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            itemPlaceHolder = __BuildControl__control36()
            parser.AddParsedSubObject(itemPlaceHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control38() As Image
            Dim ctrl As Image = New Image()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgOnline"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control38
            Return ctrl
        End Function

        Public Sub __DataBinding__control38(sender As Object, e As EventArgs)
            Dim dataItem As ListViewDataItem
            Dim img As Image = CType(sender, Image)
            dataItem = CType(img.BindingContainer, ListViewDataItem)
            img.ImageUrl = Convert.ToString(Online(CStr(Me.Eval("IsOnline")), CStr(Me.Eval("Description"))), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control39() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, "</div>" & vbCrLf & "                <div class=""ComputerAutoExitContent"">" & vbCrLf & "                    <div class=""ComputerAutoExitName""><b class=""")
            ctrl.SetStaticString(1, """>Name:</b> ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control39
            Return ctrl
        End Function

        Public Sub __DataBind__control39(sender As Object, e As EventArgs)
            Dim dataItem As ListViewDataItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            dataItem = CType(literal.BindingContainer, ListViewDataItem)
            literal.SetDataBoundString(0, Convert.ToString(OnlineText(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control41() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control41
            Return ctrl
        End Function

        Public Sub __DataBind__control41(sender As Object, e As EventArgs)
            Dim dataItem As ListViewDataItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            dataItem = CType(literal.BindingContainer, ListViewDataItem)
            literal.SetDataBoundString(0, Convert.ToString(Me.Eval("ComputerName"), CultureInfo.CurrentCulture))
        End Sub
    End Class
End Namespace
