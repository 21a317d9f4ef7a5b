Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class default_aspx
    Inherits Global._Default

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As Label
        Dim ctrl As Label = New Label()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Text = "Wake up Computer via Wake On LAN"
        ctrl.ID = "lblWOL"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("WakeComputerWOL.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As LinkButton
        Dim ctrl As LinkButton = New LinkButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lnkWOL"
        ctrl.CommandName = "ItemCommand"
        ctrl.CommandArgument = "WOL"
        ctrl.CssClass = "P80PageLinks"
        Dim hidden As HiddenField = __BuildControl__control75()
        Dim caption As Label
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(hidden)
        caption = __BuildControl__control76()
        parser.AddParsedSubObject(caption)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As Control)
        Dim control38 As Image
        Dim control50 As DataBoundLiteralControl
        Dim control51 As Localize
        Dim control52 As Label
        Dim control54 As DataBoundLiteralControl
        Dim control55 As Image
        Dim control56 As DropDownList
        Dim control64 As TextBox
        Dim control65, control68 As LinkButton
        Dim control72, control39 As DataBoundLiteralControl
        Dim control73 As Image
        Dim control74 As LinkButton
        Dim control40 As Label
        Dim control42 As DataBoundLiteralControl
        Dim control43 As Localize
        Dim control44 As Label
        Dim control46 As DataBoundLiteralControl
        Dim control47 As Localize
        Dim control48 As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             <div class=""ComputerAutoExit"">" & vbCrLf & "                <div class=""ComputerAutoExitImage"">"))
        control38 = __BuildControl__control38()
        parser.AddParsedSubObject(control38)
        control39 = __BuildControl__control39()
        parser.AddParsedSubObject(control39)
        control40 = __BuildControl__control40()
        parser.AddParsedSubObject(control40)
        control42 = __BuildControl__control42()
        parser.AddParsedSubObject(control42)
        control43 = __BuildControl__control43()
        parser.AddParsedSubObject(control43)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </b> " & vbCrLf & "                        "))
        control44 = __BuildControl__control44()
        parser.AddParsedSubObject(control44)
        control46 = __BuildControl__control46()
        parser.AddParsedSubObject(control46)
        control47 = __BuildControl__control47()
        parser.AddParsedSubObject(control47)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </b> " & vbCrLf & "                        "))
        control48 = __BuildControl__control48()
        parser.AddParsedSubObject(control48)
        control50 = __BuildControl__control50()
        parser.AddParsedSubObject(control50)
        control51 = __BuildControl__control51()
        parser.AddParsedSubObject(control51)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </b> " & vbCrLf & "                        "))
        control52 = __BuildControl__control52()
        parser.AddParsedSubObject(control52)
        control54 = __BuildControl__control54()
        parser.AddParsedSubObject(control54)
        control55 = __BuildControl__control55()
        parser.AddParsedSubObject(control55)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        control56 = __BuildControl__control56()
        parser.AddParsedSubObject(control56)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        control64 = __BuildControl__control64()
        parser.AddParsedSubObject(control64)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        control65 = __BuildControl__control65()
        parser.AddParsedSubObject(control65)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <span class=""P80PageLinks"">| </span>" & vbCrLf & "                            "))
        control68 = __BuildControl__control68()
        parser.AddParsedSubObject(control68)
        control72 = __BuildControl__control72()
        parser.AddParsedSubObject(control72)
        control73 = __BuildControl__control73()
        parser.AddParsedSubObject(control73)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        control74 = __BuildControl__control74()
        parser.AddParsedSubObject(control74)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                     </div>" & vbCrLf & "                </div>" & vbCrLf & "            <div class=""clear""></div>" & vbCrLf & "            </div>" & vbCrLf & "         "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize24"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("NoComputersConnected.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control77(ByVal __ctrl As Control)
        Dim message As Localize
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             "))
        message = __BuildControl__control78()
        parser.AddParsedSubObject(message)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControllvComputers() As ListView
        Dim ctrl As ListView = New ListView()
        lvComputers = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control35))
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control37), Nothing)
        ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control77))
        ctrl.ID = "lvComputers"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize32() As Localize
        Dim ctrl As Localize = New Localize()
        Localize32 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize32"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ManagedDisksHeader.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As PlaceHolder
        Dim ctrl As PlaceHolder = New PlaceHolder()
        ctrl.TemplateControl = Me
        ctrl.ID = "itemplaceholder"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control79(ByVal __ctrl As Control)
        Dim holder As PlaceHolder
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        holder = __BuildControl__control80()
        parser.AddParsedSubObject(holder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "        <div class='")
        ctrl.SetStaticString(1, "'>        " & vbCrLf & "            <div class=""HDImage"">")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control82
        Return ctrl
    End Function

    Public Sub __DataBind__control82(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(HDBGColor(CStr(Me.Eval("StatusText"))), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As Image
        Dim ctrl As Image = New Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgOnline"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control83
        Return ctrl
    End Function

    Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As Image = CType(sender, Image)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.ImageUrl = Convert.ToString(HDImage(CStr(Me.Eval("StatusText")), CStr(Me.Eval("BusType")), CStr(Me.Eval("Role"))), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize25"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ManagedDiskName.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, "</b> ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control86
        Return ctrl
    End Function

    Public Sub __DataBind__control86(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Name"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        Dim title As Localize
        Dim value As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        title = __BuildControl__control85()
        parser.AddParsedSubObject(title)
        value = __BuildControl__control86()
        parser.AddParsedSubObject(value)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize33"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ManagedDiskStatus.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        ctrl.SetStaticString(0, "</b> <span class='")
        ctrl.SetStaticString(1, "'>")
        ctrl.SetStaticString(2, "</span>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control89
        Return ctrl
    End Function

    Public Sub __DataBind__control89(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(HDHealthText(CStr(Me.Eval("StatusText"))), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(Me.Eval("StatusText"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label16"
        Dim title As Localize
        Dim value As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        title = __BuildControl__control88()
        parser.AddParsedSubObject(title)
        value = __BuildControl__control89()
        parser.AddParsedSubObject(value)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize34"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ManagedDiskCapacity.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, " </b>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control92
        Return ctrl
    End Function

    Public Sub __DataBind__control92(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Capacity"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        Dim title As Localize
        Dim value As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        title = __BuildControl__control91()
        parser.AddParsedSubObject(title)
        value = __BuildControl__control92()
        parser.AddParsedSubObject(value)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize36"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ManagedDiskFreeSpace.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, "</b> ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control95
        Return ctrl
    End Function

    Public Sub __DataBind__control95(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("FreeSpace"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label3"
        Dim title As Localize
        Dim value As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        title = __BuildControl__control94()
        parser.AddParsedSubObject(title)
        value = __BuildControl__control95()
        parser.AddParsedSubObject(value)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize37"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ManagedDiskUsedSpace.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, "</b> ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control98
        Return ctrl
    End Function

    Public Sub __DataBind__control98(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("UsedSpace"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label18"
        Dim title As Localize
        Dim value As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        title = __BuildControl__control97()
        parser.AddParsedSubObject(title)
        value = __BuildControl__control98()
        parser.AddParsedSubObject(value)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize35"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ManagedDiskRole.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, "</b> ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control101
        Return ctrl
    End Function

    Public Sub __DataBind__control101(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Role"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label14"
        Dim title As Localize
        Dim value As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        title = __BuildControl__control100()
        parser.AddParsedSubObject(title)
        value = __BuildControl__control101()
        parser.AddParsedSubObject(value)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize38"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ManagedDiskLocation.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, "</b> ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control104
        Return ctrl
    End Function

    Public Sub __DataBind__control104(ByVal sender As Object, ByVal e As EventArgs)
        Dim Container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Location"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "crap"
        Dim title As Localize
        Dim value As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        title = __BuildControl__control103()
        parser.AddParsedSubObject(title)
        value = __BuildControl__control104()
        parser.AddParsedSubObject(value)
        Return ctrl
    End Function
End Class
End Namespace
