' Builds the per-row controls of a ListView that lists computers, showing each one's online state,
' IP address and OS version, plus panels for sending an action or a message. Each builder creates
' a control and sets its ID and theme. It nests child controls through IParserAccessor and hooks a
' DataBinding handler. The handlers run when the row is data-bound and read fields from the
' current data item with Eval. The IsOnline field feeds OnlineText, AutoExitEnabledOnline and
' AutoExitEnabledOffline, so one value drives the CSS classes of several labels, literals and
' panels. Two LinkButtons post commands back and carry the row's IP and name in nested hidden
' fields.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class default_aspx
        Inherits Global._Default

        ''' <summary>
        ''' Creates Label5. Its visible text comes from a nested bound literal rather than its Text
        ''' property, and its CssClass is set during binding from the row's IsOnline value.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control40() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label5"
            ' The child is a bound literal, not a plain LiteralControl, so Label keeps it as a
            ' child control. It renders inside the label's span and is data-bound together with
            ' the label.
            Dim literal As DataBoundLiteralControl = __BuildControl__control41()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(literal)
            ' The handler is attached per instance, so the class is recomputed for each row when
            ' that row binds, not fixed once when the control is built.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control40
            Return ctrl
        End Function

        ''' <summary>
        ''' Me.Eval reads from the data item currently being bound, so this can only run inside a
        ''' row's DataBind; outside a binding context Eval throws. CStr hands OnlineText a string.
        ''' Convert.ToString turns a Nothing result into an empty class name.
        ''' </summary>
        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.CssClass = Convert.ToString(OnlineText(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds a literal with two fixed fragments and one bound slot; it renders fragment 0,
        ''' then the bound string, then fragment 1. If OnlineText returned "X", the output would be
        ''' &lt;/div&gt;, a new div with class ComputerAutoExitStatus, and &lt;b class="X"&gt;. That
        ''' leading &lt;/div&gt; closes an element opened earlier in the row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, "</div>" & vbCrLf & "                    <div class=""ComputerAutoExitStatus"">" & vbCrLf & "                        <b class=""")
            ctrl.SetStaticString(1, """>" & vbCrLf & "                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control42
            Return ctrl
        End Function

        ''' <summary>
        ''' Slot 0 gets the same OnlineText(IsOnline) value the labels use as CssClass, so the
        ''' &lt;b&gt; wrapper and the labels share one class per row.
        ''' </summary>
        Public Sub __DataBind__control42(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(OnlineText(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' The caption is looked up once at build time from the page's local resources under
        ''' ComputerIPAddress.Text. It follows the request's UI culture but is not refreshed by data
        ''' binding.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As Localize
            Dim ctrl As New Localize()
            ctrl.TemplateControl = Me
            ctrl.ID = "Localize36"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ComputerIPAddress.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        ''' <summary>
        ''' A literal with no fixed fragments and one bound slot, so it renders nothing but the
        ''' bound IPAddress value.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control45() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(1, 1)
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control45
            Return ctrl
        End Function

        ''' <summary>
        ''' Convert.ToString with CurrentCulture yields "" for a Nothing field and formats
        ''' non-string field values by the request's culture.
        ''' </summary>
        Public Sub __DataBind__control45(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("IPAddress"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Label15 wraps the IP address literal and gets the same IsOnline-derived class as Label5.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control44() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label15"
            Dim literal As DataBoundLiteralControl = __BuildControl__control45()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(literal)
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control44
            Return ctrl
        End Function

        ''' <summary>
        ''' Recomputes the class itself rather than sharing another label's result. A change to
        ''' OnlineText therefore reaches every label alike.
        ''' </summary>
        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.CssClass = Convert.ToString(OnlineText(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Opens a &lt;b&gt; element whose class is bound from OnlineText. Unlike the fragment in
        ''' control42, it closes no preceding element.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                        <b class=""")
            ctrl.SetStaticString(1, """>" & vbCrLf & "                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control46
            Return ctrl
        End Function

        ''' <summary>
        ''' Uses the same OnlineText(IsOnline) value as the labels, keeping the bold wrapper's class
        ''' in step with them.
        ''' </summary>
        Public Sub __DataBind__control46(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(OnlineText(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Caption read from the Online.Text resource at build time.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control47() As Localize
            Dim ctrl As New Localize()
            ctrl.TemplateControl = Me
            ctrl.ID = "Localize37"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Online.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        ''' <summary>
        ''' Renders the raw IsOnline value, not the OnlineText result, so the label shows whatever
        ''' the field holds; for example, a Boolean field shows True or False.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control49() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(1, 1)
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control49
            Return ctrl
        End Function

        Public Sub __DataBind__control49(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("IsOnline"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Label17 wraps the raw IsOnline literal and gets the same computed class as the other
        ''' status labels.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control48() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label17"
            Dim literal As DataBoundLiteralControl = __BuildControl__control49()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(literal)
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control48
            Return ctrl
        End Function

        ''' <summary>
        ''' Same class computation as Label5 and Label15, applied to the online-state label.
        ''' </summary>
        Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.CssClass = Convert.ToString(OnlineText(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Another bold wrapper with a bound class, built the same way as control46.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control50() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                        <b class=""")
            ctrl.SetStaticString(1, """>" & vbCrLf & "                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control50
            Return ctrl
        End Function

        ''' <summary>
        ''' Slot 0 takes the OnlineText value, as in the other &lt;b&gt; wrappers.
        ''' </summary>
        Public Sub __DataBind__control50(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(OnlineText(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Caption read from the OSVersion.Text resource at build time.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control51() As Localize
            Dim ctrl As New Localize()
            ctrl.TemplateControl = Me
            ctrl.ID = "Localize62"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("OSVersion.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        ''' <summary>
        ''' Bare literal whose only output is the bound OSVersion value.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control53() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(1, 1)
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control53
            Return ctrl
        End Function

        ''' <summary>
        ''' A Nothing OSVersion renders as an empty string rather than failing.
        ''' </summary>
        Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("OSVersion"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Label19 wraps the OS version literal and gets the shared IsOnline-derived class.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control52() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label19"
            Dim literal As DataBoundLiteralControl = __BuildControl__control53()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(literal)
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control52
            Return ctrl
        End Function

        ''' <summary>
        ''' Same computed class as the other labels in the row.
        ''' </summary>
        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.CssClass = Convert.ToString(OnlineText(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Opens a div whose class comes from AutoExitEnabledOnline. The fixed fragments supply the
        ''' markup on each side of the bound class.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control54() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                        <div class=""")
            ctrl.SetStaticString(1, """>" & vbCrLf & "                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control54
            Return ctrl
        End Function

        ''' <summary>
        ''' Both this class and the one in control72 come from the single IsOnline field. One row's
        ''' value can therefore style the two panels differently, for example showing one and hiding
        ''' the other by CSS.
        ''' </summary>
        Public Sub __DataBind__control54(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(AutoExitEnabledOnline(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' A fixed 15 by 15 pixel image. The "~" path is resolved against the application root when
        ''' the image renders.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control55() As Image
            Dim ctrl As New Image()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "~/images/autoexit/autoexit.png"
            ctrl.Width = New Unit(15.0, UnitType.Pixel)
            ctrl.Height = New Unit(15.0, UnitType.Pixel)
            ctrl.ID = "imgAutoExit"
            Return ctrl
        End Function

        ''' <summary>
        ''' Value stays the fixed token "Hibernate" while Text is replaced by the localized
        ''' resource, overwriting the literal caption set just before. Code that reads SelectedValue
        ''' gets the same token under every culture.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control58() As ListItem
            Dim item As New ListItem()
            item.Value = "Hibernate"
            item.Text = "Hibernate"
            item.Text = Convert.ToString(Me.GetLocalResourceObject("Hibernate.Text"), CultureInfo.CurrentCulture)
            Return item
        End Function

        ''' <summary>
        ''' The Value "Suspend" differs from the default caption "Sleep". Only Value identifies the
        ''' action; the caption is overwritten by the Suspend.Text resource.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control59() As ListItem
            Dim item As New ListItem()
            item.Value = "Suspend"
            item.Text = "Sleep"
            item.Text = Convert.ToString(Me.GetLocalResourceObject("Suspend.Text"), CultureInfo.CurrentCulture)
            Return item
        End Function

        ''' <summary>
        ''' Value and default caption are both LockWorkstation; the displayed text comes from the
        ''' LockWorkstation.Text resource.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control60() As ListItem
            Dim item As New ListItem()
            item.Value = "LockWorkstation"
            item.Text = "LockWorkstation"
            item.Text = Convert.ToString(Me.GetLocalResourceObject("LockWorkstation.Text"), CultureInfo.CurrentCulture)
            Return item
        End Function

        ''' <summary>
        ''' The Value token is LogOffForce even though the default caption is LogOff. Keep the token
        ''' when changing captions.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control61() As ListItem
            Dim item As New ListItem()
            item.Value = "LogOffForce"
            item.Text = "LogOff"
            item.Text = Convert.ToString(Me.GetLocalResourceObject("LogOffForce.Text"), CultureInfo.CurrentCulture)
            Return item
        End Function

        ''' <summary>
        ''' The token is ShutdownForce; the caption comes from the ShutdownForce.Text resource.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control62() As ListItem
            Dim item As New ListItem()
            item.Value = "ShutdownForce"
            item.Text = "Shutdown"
            item.Text = Convert.ToString(Me.GetLocalResourceObject("ShutdownForce.Text"), CultureInfo.CurrentCulture)
            Return item
        End Function

        ''' <summary>
        ''' The token is RebootForce; the caption comes from the RebootForce.Text resource.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control63() As ListItem
            Dim item As New ListItem()
            item.Value = "RebootForce"
            item.Text = "Reboot"
            item.Text = Convert.ToString(Me.GetLocalResourceObject("RebootForce.Text"), CultureInfo.CurrentCulture)
            Return item
        End Function

        ''' <summary>
        ''' Adds the six actions in a fixed order. No item is marked selected, so the first one,
        ''' Hibernate, is what the list reports as selected until the user picks another.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control57(ByVal items As ListItemCollection)
            items.Add(__BuildControl__control58())
            items.Add(__BuildControl__control59())
            items.Add(__BuildControl__control60())
            items.Add(__BuildControl__control61())
            items.Add(__BuildControl__control62())
            items.Add(__BuildControl__control63())
        End Sub

        ''' <summary>
        ''' With AutoPostBack False, changing the selection sends nothing by itself. The chosen
        ''' value reaches the server only with the form when another control posts back, such as the
        ''' send links.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control56() As DropDownList
            Dim ctrl As New DropDownList()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lstAutoExit"
            ctrl.AutoPostBack = False
            __BuildControl__control57(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts hidden with empty text. A TextBox with Visible False is not rendered, so no value
        ''' is posted for it until code makes it visible.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control64() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtAutoExitMSGBox"
            ctrl.Text = ""
            ctrl.Visible = False
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden field holding the row's IP inside the send-action link. Its value is posted with
        ''' the form, so a postback handler can tell which computer the row is for.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control66() As HiddenField
            Dim ctrl As New HiddenField()
            ctrl.ID = "hdnMachineIP"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control66
            Return ctrl
        End Function

        ''' <summary>
        ''' Bound from IPAddress; a Nothing address leaves the value as "".
        ''' </summary>
        Public Sub __DataBinding__control66(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.Value = Convert.ToString(Me.Eval("IPAddress"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Caption for the send-action link, read from the SendAction.Text resource.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control67() As Label
            Dim ctrl As New Label()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bAutoExit"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("SendAction.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        ''' <summary>
        ''' A click bubbles a command from the row to the ListView. Both links share the CommandName
        ''' "ItemCommand", so only CommandArgument ("AEAction" here, "AEMessage" on the other) tells
        ''' them apart. The hidden field is added before the caption, so it renders first inside the
        ''' anchor.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control65() As LinkButton
            Dim ctrl As New LinkButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lnkAutoExitSend"
            ctrl.CommandName = "ItemCommand"
            ctrl.CommandArgument = "AEAction"
            ctrl.CssClass = "P80PageLinks"
            Dim hidden As HiddenField = __BuildControl__control66()
            Dim caption As Label
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(hidden)
            caption = __BuildControl__control67()
            parser.AddParsedSubObject(caption)
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden IP field for the message link. It holds the same IPAddress value as hdnMachineIP,
        ''' but under its own ID.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control69() As HiddenField
            Dim ctrl As New HiddenField()
            ctrl.ID = "hdnAEComputerIP"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control69
            Return ctrl
        End Function

        ''' <summary>
        ''' Bound from IPAddress at row binding time.
        ''' </summary>
        Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.Value = Convert.ToString(Me.Eval("IPAddress"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Hidden field carrying the row's ComputerName alongside the IP for the message link.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control70() As HiddenField
            Dim ctrl As New HiddenField()
            ctrl.ID = "hdnAEComputerName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control70
            Return ctrl
        End Function

        ''' <summary>
        ''' A Nothing ComputerName becomes "".
        ''' </summary>
        Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.Value = Convert.ToString(Me.Eval("ComputerName"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Caption for the message link, read from the SendMessage.Text resource.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control71() As Label
            Dim ctrl As New Label()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnAEMessage"
            ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("SendMessage.Text"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        ''' <summary>
        ''' Nests the IP field, then the name field, then the caption. That order is the order of
        ''' its child controls and of their rendered markup.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control68() As LinkButton
            Dim ctrl As New LinkButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lnkAEMessage"
            ctrl.CommandName = "ItemCommand"
            ctrl.CommandArgument = "AEMessage"
            ctrl.CssClass = "P80PageLinks"
            Dim ipField As HiddenField = __BuildControl__control69()
            Dim nameField As HiddenField
            Dim caption As Label
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(ipField)
            nameField = __BuildControl__control70()
            parser.AddParsedSubObject(nameField)
            caption = __BuildControl__control71()
            parser.AddParsedSubObject(caption)
            Return ctrl
        End Function

        ''' <summary>
        ''' Fragment 0 closes an open div and opens a new one. The new div's class comes from
        ''' AutoExitEnabledOffline, the counterpart of the class bound in control54.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control72() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""")
            ctrl.SetStaticString(1, """>" & vbCrLf & "                            ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control72
            Return ctrl
        End Function

        ''' <summary>
        ''' Evaluates the same IsOnline field as control54, passing it to the offline variant of the
        ''' class function.
        ''' </summary>
        Public Sub __DataBind__control72(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(AutoExitEnabledOffline(CStr(Me.Eval("IsOnline"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Same 15 by 15 pixel image and URL as imgAutoExit, under the ID Image1 for this second
        ''' panel.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control73() As Image
            Dim ctrl As New Image()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "~/images/autoexit/autoexit.png"
            ctrl.Width = New Unit(15.0, UnitType.Pixel)
            ctrl.Height = New Unit(15.0, UnitType.Pixel)
            ctrl.ID = "Image1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden field holding the row's ComputerName within the second panel.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control75() As HiddenField
            Dim ctrl As New HiddenField()
            ctrl.ID = "hdnWOLComputerName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control75
            Return ctrl
        End Function

        ''' <summary>
        ''' Bound from ComputerName; the value is posted with the form like the other hidden fields.
        ''' </summary>
        Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim dataItem As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.Value = Convert.ToString(Me.Eval("ComputerName"), CultureInfo.CurrentCulture)
        End Sub

    End Class

End Namespace
