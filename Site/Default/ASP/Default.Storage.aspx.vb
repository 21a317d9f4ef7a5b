Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class default_aspx
    Inherits Global._Default

    <DebuggerNonUserCode>
    Private Function __BuildControlpnlShutdown() As Panel
        Dim ctrl As New Panel()
        pnlShutdown = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlShutdown"
        ctrl.Visible = False
        Dim header As Localize
        Dim message As Label
        Dim shutdownButton, restartButton, cancelButton As Button
        Dim hidden1, hidden2 As HiddenField
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""itemHeader"">"))
        header = __BuildControlLocalize10()
        parser.AddParsedSubObject(header)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        "))
        message = __BuildControlLabel6()
        parser.AddParsedSubObject(message)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        shutdownButton = __BuildControlbtnShutdown()
        parser.AddParsedSubObject(shutdownButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        restartButton = __BuildControlbtnRestart()
        parser.AddParsedSubObject(restartButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        cancelButton = __BuildControlbtnCancelShutdown()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        hidden1 = __BuildControlHiddenField1()
        parser.AddParsedSubObject(hidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        hidden2 = __BuildControlHiddenField2()
        parser.AddParsedSubObject(hidden2)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize12() As Localize
        Dim ctrl As New Localize()
        Localize12 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize12"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("ManagedVolumesHeader.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize13() As Localize
        Dim ctrl As New Localize()
        Localize13 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize13"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("BackupStatsHeader.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize14() As Localize
        Dim ctrl As New Localize()
        Localize14 = ctrl
        ctrl.ID = "Localize14"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("TotalSizeOfDrives.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblTotalSize() As Label
        Dim ctrl As New Label()
        lblTotalSize = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblTotalSize"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize15() As Localize
        Dim ctrl As New Localize()
        Localize15 = ctrl
        ctrl.ID = "Localize15"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("TotalUsedSpace.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblTotalUsed() As Label
        Dim ctrl As New Label()
        lblTotalUsed = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblTotalUsed"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblPercentUsed() As Label
        Dim ctrl As New Label()
        lblPercentUsed = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPercentUsed"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize16() As Localize
        Dim ctrl As New Localize()
        Localize16 = ctrl
        ctrl.ID = "Localize16"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("TotalFreeSpace.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblTotalFree() As Label
        Dim ctrl As New Label()
        lblTotalFree = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblTotalFree"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblPercentFree() As Label
        Dim ctrl As New Label()
        lblPercentFree = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblPercentFree"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize17() As Localize
        Dim ctrl As New Localize()
        Localize17 = ctrl
        ctrl.ID = "Localize17"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("SizeOfSharedFolders.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblSharedFolderSize() As Label
        Dim ctrl As New Label()
        lblSharedFolderSize = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblSharedFolderSize"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "style12")
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize18() As Localize
        Dim ctrl As New Localize()
        Localize18 = ctrl
        ctrl.ID = "Localize18"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("SizeOfDuplication.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblFolderDupeSize() As Label
        Dim ctrl As New Label()
        lblFolderDupeSize = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblFolderDupeSize"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize19() As Localize
        Dim ctrl As New Localize()
        Localize19 = ctrl
        ctrl.ID = "Localize19"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("BackupStartsAt.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblBackupStart() As Label
        Dim ctrl As New Label()
        lblBackupStart = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblBackupStart"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize20() As Localize
        Dim ctrl As New Localize()
        Localize20 = ctrl
        ctrl.ID = "Localize20"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("BackupsDoneBy.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblBackupComplete() As Label
        Dim ctrl As New Label()
        lblBackupComplete = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblBackupComplete"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize21() As Localize
        Dim ctrl As New Localize()
        Localize21 = ctrl
        ctrl.ID = "Localize21"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("SizeOfBackups.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblBackupSize() As Label
        Dim ctrl As New Label()
        lblBackupSize = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblBackupSize"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize39() As Localize
        Dim ctrl As New Localize()
        Localize39 = ctrl
        ctrl.ID = "Localize39"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("MemoryFreeOnWhs.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControllblMemory() As Label
        Dim ctrl As New Label()
        lblMemory = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblMemory"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlpnlVolumes() As Panel
        Dim ctrl As New Panel()
        pnlVolumes = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlVolumes"
        Dim sizeLocalize As Localize
        Dim sharedSizeLabel As Label
        Dim dupeLocalize As Localize
        Dim dupeSizeLabel As Label
        Dim backupStartLocalize As Localize
        Dim backupStartLabel As Label
        Dim backupDoneLocalize As Localize
        Dim backupCompleteLabel As Label
        Dim backupSizeLocalize As Localize
        Dim backupSizeLabel As Label
        Dim memoryLocalize As Localize
        Dim totalSizeLabel, memoryLabel As Label
        Dim usedLocalize As Localize
        Dim totalUsedLabel, percentUsedLabel As Label
        Dim freeLocalize As Localize
        Dim totalFreeLabel, percentFreeLabel As Label
        Dim sharedLocalize As Localize
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""Volumes"">" & vbCrLf & "            <div class=""VolumesCol"">" & vbCrLf & "                <b>"))
        sizeLocalize = __BuildControlLocalize14()
        parser.AddParsedSubObject(sizeLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        totalSizeLabel = __BuildControllblTotalSize()
        parser.AddParsedSubObject(totalSizeLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <b>"))
        usedLocalize = __BuildControlLocalize15()
        parser.AddParsedSubObject(usedLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        totalUsedLabel = __BuildControllblTotalUsed()
        parser.AddParsedSubObject(totalUsedLabel)
        percentUsedLabel = __BuildControllblPercentUsed()
        parser.AddParsedSubObject(percentUsedLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <b>"))
        freeLocalize = __BuildControlLocalize16()
        parser.AddParsedSubObject(freeLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        totalFreeLabel = __BuildControllblTotalFree()
        parser.AddParsedSubObject(totalFreeLabel)
        percentFreeLabel = __BuildControllblPercentFree()
        parser.AddParsedSubObject(percentFreeLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <b>"))
        sharedLocalize = __BuildControlLocalize17()
        parser.AddParsedSubObject(sharedLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        sharedSizeLabel = __BuildControllblSharedFolderSize()
        parser.AddParsedSubObject(sharedSizeLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <b>"))
        dupeLocalize = __BuildControlLocalize18()
        parser.AddParsedSubObject(dupeLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        dupeSizeLabel = __BuildControllblFolderDupeSize()
        parser.AddParsedSubObject(dupeSizeLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            <div class=""VolumesCol"">" & vbCrLf & "                 <b>"))
        backupStartLocalize = __BuildControlLocalize19()
        parser.AddParsedSubObject(backupStartLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        backupStartLabel = __BuildControllblBackupStart()
        parser.AddParsedSubObject(backupStartLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                 <b>"))
        backupDoneLocalize = __BuildControlLocalize20()
        parser.AddParsedSubObject(backupDoneLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        backupCompleteLabel = __BuildControllblBackupComplete()
        parser.AddParsedSubObject(backupCompleteLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                 <b>"))
        backupSizeLocalize = __BuildControlLocalize21()
        parser.AddParsedSubObject(backupSizeLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        backupSizeLabel = __BuildControllblBackupSize()
        parser.AddParsedSubObject(backupSizeLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 <br /><br /><b>"))
        memoryLocalize = __BuildControlLocalize39()
        parser.AddParsedSubObject(memoryLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b>"))
        memoryLabel = __BuildControllblMemory()
        parser.AddParsedSubObject(memoryLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "             <div class=""clear""></div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtTorrent() As TextBox
        Dim ctrl As New TextBox()
        txtTorrent = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtTorrent"
        Dim widthUnit As New Unit(339.0R, UnitType.Pixel)
        ctrl.Width = widthUnit
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlbtnLoadTorrent() As Button
        Dim ctrl As New Button()
        btnLoadTorrent = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnLoadTorrent"
        ctrl.Text = "Upload"
        ctrl.CssClass = "button"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlpnlTorrents() As Panel
        Dim ctrl As New Panel()
        pnlTorrents = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlTorrents"
        ctrl.Visible = False
        Dim torrentBox As TextBox
        Dim loadButton As Button
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""itemHeader"">Torrent Watcher</div>" & vbCrLf & "        <span style=""margin-left: 10px"">URL of torrent to download: "))
        torrentBox = __BuildControltxtTorrent()
        parser.AddParsedSubObject(torrentBox)
        loadButton = __BuildControlbtnLoadTorrent()
        parser.AddParsedSubObject(loadButton)
        parser.AddParsedSubObject(New LiteralControl("</span>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLocalize22() As Localize
        Dim ctrl As New Localize()
        Localize22 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize22"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("ServicesHeader.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control4() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        ctrl.TemplateControl = Me
        ctrl.ID = "itemplaceholder"
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control3(__ctrl As Control)
        Dim holder As PlaceHolder
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        holder = __BuildControl__control4()
        parser.AddParsedSubObject(holder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control6() As WebControls.Image
        Dim ctrl As New WebControls.Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgService"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control6
        Return ctrl
    End Function

    Public Sub __DataBinding__control6(sender As Object, e As EventArgs)
        Dim dataItem As ListViewDataItem
        Dim target As WebControls.Image = DirectCast(sender, WebControls.Image)
        dataItem = CType(target.BindingContainer, ListViewDataItem)
        target.ImageUrl = Convert.ToString(ServiceImage(CStr(Eval("Status")), CStr(Eval("RunningImage")), CStr(Eval("StoppedImage"))), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control8() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control8
        Return ctrl
    End Function

    Public Sub __DataBind__control8(sender As Object, e As EventArgs)
        Dim dataItem As ListViewDataItem
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        dataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Eval("ServiceName"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control7() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label51"
        Dim literal As DataBoundLiteralControl = __BuildControl__control8()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(literal)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control10() As HiddenField
        Dim ctrl As New HiddenField()
        ctrl.ID = "hdnServiceError"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control10
        Return ctrl
    End Function

    Public Sub __DataBinding__control10(sender As Object, e As EventArgs)
        Dim dataItem As ListViewDataItem
        Dim target As HiddenField = DirectCast(sender, HiddenField)
        dataItem = CType(target.BindingContainer, ListViewDataItem)
        target.Value = Convert.ToString(Eval("ServiceName"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control11() As Button
        Dim ctrl As New Button()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblService"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "button")
        ctrl.CommandName = "ItemCommand"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control11
        Return ctrl
    End Function

    Public Sub __DataBinding__control11(sender As Object, e As EventArgs)
        Dim dataItem As ListViewDataItem
        Dim target As Button = DirectCast(sender, Button)
        dataItem = CType(target.BindingContainer, ListViewDataItem)
        target.Text = Convert.ToString(ServiceStatus(CStr(Eval("Status"))), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control9() As LinkButton
        Dim ctrl As New LinkButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "linkselect"
        ctrl.CommandName = "ItemCommand"
        Dim errorField As HiddenField = __BuildControl__control10()
        Dim serviceButton As Button
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(errorField)
        serviceButton = __BuildControl__control11()
        parser.AddParsedSubObject(serviceButton)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control5(__ctrl As Control)
        Dim serviceImage As WebControls.Image
        Dim nameLabel As Label
        Dim selectLink As LinkButton
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""Service"">" & vbCrLf & "                    <div class=""ServiceImage"">" & vbCrLf & "                        "))
        serviceImage = __BuildControl__control6()
        parser.AddParsedSubObject(serviceImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""ServiceContent"">" & vbCrLf & "                        "))
        nameLabel = __BuildControl__control7()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        "))
        selectLink = __BuildControl__control9()
        parser.AddParsedSubObject(selectLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control13() As Localize
        Dim ctrl As New Localize()
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize8"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("NoServicesMonitored.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control12(__ctrl As Control)
        Dim emptyText As Localize
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                "))
        emptyText = __BuildControl__control13()
        parser.AddParsedSubObject(emptyText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

End Class
End Namespace
