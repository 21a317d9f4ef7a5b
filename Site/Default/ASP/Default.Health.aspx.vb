Namespace ASP
Partial Public Class default_aspx
    Inherits Global._Default

    ''' <summary>
    ''' Builds the Localize control that holds the heading text of pnlAEStatus. The builder stores
    ''' the control in the Localize27 field before setting anything, so page code reaches this same
    ''' instance through that field, and it returns the control for the caller to place. Here the
    ''' caller is __BuildControlpnlAEStatus, which puts it after the header icon. The
    ''' DebuggerNonUserCode attribute on every builder here makes a debugger treat the method as
    ''' non-user code, so stepping with Just My Code passes over it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize27() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize27 = ctrl
        ctrl.ID = "Localize27"
        ' The text is looked up under AutoExitStatus.Text in the page's local resources and
        ' converted with the current culture, so the heading follows the request's language. A
        ' Nothing result becomes empty text rather than an exception.
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("AutoExitStatus.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the caption that pnlAEStatus wraps in bold in front of lblAELastAction. Its text
    ''' comes from the LastAction.Text resource, looked up the same way as Localize27.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize28() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize28 = ctrl
        ctrl.ID = "Localize28"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("LastAction.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the label that carries the last-action message in pnlAEStatus. It is given no Text
    ''' here, so it renders nothing until something assigns lblAELastAction.Text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblAELastAction() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lblAELastAction = ctrl
        ' The stylesheet-theme skin is applied before the ID and the other properties are set. Any
        ' value a builder sets afterwards therefore overrides what the skin supplies. None of the
        ' Localize builders in this class make this call.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAELastAction"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Close button at the foot of pnlAEStatus. Unlike imgServerHealth, this builder
    ''' attaches no Click handler, so the button field is the only hook into it from here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtnCloseAELastAction() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.btnCloseAELastAction = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnCloseAELastAction"
        ctrl.CssClass = "button"
        ctrl.Text = "Close"
        ' This resource lookup replaces the literal Close caption set on the line before, so the
        ' Close.Text value is what renders. btnCloseTorrentMessage and btnCloseTorrentError read
        ' the same key, so one resource entry changes all three buttons together.
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("Close.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Assembles pnlAEStatus as three rows: a header with an icon and heading, a message row with a
    ''' bold caption and lblAELastAction, and a row holding the Close button. Each child comes from
    ''' its own builder, which also stores it in its page field, and is then appended to the panel
    ''' through the parser accessor.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpnlAEStatus() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.pnlAEStatus = ctrl
        ' TemplateControl ties the panel to this page as its template. The panel builders and the
        ' health-section builders from Localize1 onward do this, but the panel children do not.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlAEStatus"
        ' The panel starts hidden, so none of its children render until pnlAEStatus.Visible is set
        ' to True. The children are still created and stored in their fields, so they can be
        ' filled while the panel is hidden.
        ctrl.Visible = false

        ' AddParsedSubObject appends children in call order, and that order is the rendered order.
        ' The markup is split across literals, where one literal opens a div and a later one
        ' closes it. Moving, dropping or inserting a call between them can leave tags unbalanced
        ' or wrap the wrong control.
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl,Global.System.Web.UI.IParserAccessor)


        ' ChrW(13) and ChrW(10) are a carriage return and a line feed, which keep the source's
        ' line breaks and indentation in the output. This literal opens the StatusHeader div,
        ' which the literal after Localize27 closes.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" &Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       <div class=""StatusHeader"">"))

        Dim Image4 As Global.System.Web.UI.WebControls.Image
        ' __BuildControlImage4 supplies the header icon for this panel. pnlTorrent and
        ' pnlTorrentError put Image5 and Image6 in the same slot.
        Image4 = Me.__BuildControlImage4()
        parser.AddParsedSubObject(Image4)

        ' A single space separates the icon from the heading text in the header row.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" "))

        Dim Localize27 As Global.System.Web.UI.WebControls.Localize
        Localize27 = Me.__BuildControlLocalize27()
        parser.AddParsedSubObject(Localize27)

        ' Closes the header div, then opens the AutoExitStatusMessage div and a bold element. The
        ' literal after Localize28 closes the bold element, so only the caption is bold and
        ' lblAELastAction is not.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""AutoExitStatusMessage"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            <b>"))

        Dim Localize28 As Global.System.Web.UI.WebControls.Localize
        Localize28 = Me.__BuildControlLocalize28()
        parser.AddParsedSubObject(Localize28)

        ' Ends the bold caption and adds a line break plus indentation before the message label.
        ' The rendered text of the message row is therefore caption first, label second.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</b>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "))

        Dim lblAELastAction As Global.System.Web.UI.WebControls.Label
        lblAELastAction = Me.__BuildControllblAELastAction()
        parser.AddParsedSubObject(lblAELastAction)

        ' Closes the message div, emits a br and opens the AutoExitStatusMessageButton div. The
        ' final literal closes that div once the button is in.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        </div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""AutoExitStatusMessageButton"">"))

        Dim btnCloseAELastAction As Global.System.Web.UI.WebControls.Button
        btnCloseAELastAction = Me.__BuildControlbtnCloseAELastAction()
        parser.AddParsedSubObject(btnCloseAELastAction)

        ' Closes the button row and adds an empty div with class clear as the panel's last
        ' element. The trailing spaces only carry the source indentation.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""clear""></div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the information icon for the pnlTorrent header. Width and height are both fixed at 20
    ''' pixels, set after the skin so they win over any size the skin gives.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlImage5() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As Global.System.Web.UI.WebControls.Image
        ctrl = New Global.System.Web.UI.WebControls.Image
        Me.Image5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image5"
        ' The tilde path is resolved against the application root when the image renders. The URL
        ' therefore does not depend on the folder the page is served from.
        ctrl.ImageUrl = "~/images/Symbol-Information.png"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(20,Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(20,Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the heading of pnlTorrent from the TorrentStatus.Text resource, culture-formatted
    ''' like the other Localize builders.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize40() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize40 = ctrl
        ctrl.ID = "Localize40"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("TorrentStatus.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the bold caption that precedes lblTorrentUploaded, read from the
    ''' TorrentLastUpload.Text resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize63() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize63 = ctrl
        ctrl.ID = "Localize63"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("TorrentLastUpload.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the label for the upload message in pnlTorrent. Like lblAELastAction, it has no text
    ''' until something sets it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblTorrentUploaded() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lblTorrentUploaded = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblTorrentUploaded"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Close button of pnlTorrent. As with the other Close buttons, the literal caption
    ''' is overwritten by the Close.Text resource, and no Click handler is attached here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtnCloseTorrentMessage() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.btnCloseTorrentMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnCloseTorrentMessage"
        ctrl.CssClass = "button"
        ctrl.Text = "Close"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("Close.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Assembles pnlTorrent with the same row layout and CSS classes as pnlAEStatus, including
    ''' AutoExitStatusMessage and AutoExitStatusMessageButton. Only the icon, the resource keys, the
    ''' label and the button differ. A change to one panel's literal markup needs a matching change
    ''' in the others to keep the three status boxes alike.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpnlTorrent() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.pnlTorrent = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlTorrent"
        ' Hidden at first, like the other status panels. Showing it means setting
        ' pnlTorrent.Visible, and lblTorrentUploaded can be filled beforehand.
        ctrl.Visible = false

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl,Global.System.Web.UI.IParserAccessor)


        ' The literals below open and close divs in the same pattern as in pnlAEStatus, so the
        ' same ordering rules apply. The StatusHeader div opened here closes after Localize40.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" &Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       <div class=""StatusHeader"">"))

        Dim Image5 As Global.System.Web.UI.WebControls.Image
        Image5 = Me.__BuildControlImage5()
        parser.AddParsedSubObject(Image5)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" "))

        Dim Localize40 As Global.System.Web.UI.WebControls.Localize
        Localize40 = Me.__BuildControlLocalize40()
        parser.AddParsedSubObject(Localize40)

        ' Closes the header, then opens the message div and the bold element around Localize63.
        ' That bold element closes right after the caption.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""AutoExitStatusMessage"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            <b>"))

        Dim Localize63 As Global.System.Web.UI.WebControls.Localize
        Localize63 = Me.__BuildControlLocalize63()
        parser.AddParsedSubObject(Localize63)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</b>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "))

        Dim lblTorrentUploaded As Global.System.Web.UI.WebControls.Label
        lblTorrentUploaded = Me.__BuildControllblTorrentUploaded()
        parser.AddParsedSubObject(lblTorrentUploaded)

        ' Closes the message div and opens the button row that holds btnCloseTorrentMessage.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        </div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""AutoExitStatusMessageButton"">"))

        Dim btnCloseTorrentMessage As Global.System.Web.UI.WebControls.Button
        btnCloseTorrentMessage = Me.__BuildControlbtnCloseTorrentMessage()
        parser.AddParsedSubObject(btnCloseTorrentMessage)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""clear""></div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the attention icon for the pnlTorrentError header. It is 20 by 20 pixels like Image5,
    ''' so the three panel headers line up.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlImage6() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As Global.System.Web.UI.WebControls.Image
        ctrl = New Global.System.Web.UI.WebControls.Image
        Me.Image6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image6"
        ctrl.ImageUrl = "~/images/Attention.png"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(20,Global.System.Web.UI.WebControls.UnitType.Pixel)
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(20,Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the pnlTorrentError heading from the TorrentError.Text resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize64() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize64 = ctrl
        ctrl.ID = "Localize64"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("TorrentError.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the bold caption from the Description.Text resource, placed just before
    ''' lblTorrentError.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize65() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize65 = ctrl
        ctrl.ID = "Localize65"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("Description.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the label that carries the error text of pnlTorrentError. It has no initial text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblTorrentError() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lblTorrentError = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblTorrentError"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the Close button of pnlTorrentError, captioned from Close.Text like the other two.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtnCloseTorrentError() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.btnCloseTorrentError = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnCloseTorrentError"
        ctrl.CssClass = "button"
        ctrl.Text = "Close"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("Close.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Assembles pnlTorrentError with the same structure as the other two panels, filled with
    ''' Image6, Localize64, Localize65, lblTorrentError and btnCloseTorrentError. Like them, it
    ''' starts hidden.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpnlTorrentError() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.pnlTorrentError = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlTorrentError"
        ctrl.Visible = false

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl,Global.System.Web.UI.IParserAccessor)


        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""StatusHeader"">"))

        Dim Image6 As Global.System.Web.UI.WebControls.Image
        Image6 = Me.__BuildControlImage6()
        parser.AddParsedSubObject(Image6)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" "))

        Dim Localize64 As Global.System.Web.UI.WebControls.Localize
        Localize64 = Me.__BuildControlLocalize64()
        parser.AddParsedSubObject(Localize64)

        ' Closes the header and opens the message div and the bold element around the Description
        ' caption. The error text in lblTorrentError follows outside the bold element.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""AutoExitStatusMessage"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            <b>"))

        Dim Localize65 As Global.System.Web.UI.WebControls.Localize
        Localize65 = Me.__BuildControlLocalize65()
        parser.AddParsedSubObject(Localize65)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</b>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "))

        Dim lblTorrentError As Global.System.Web.UI.WebControls.Label
        lblTorrentError = Me.__BuildControllblTorrentError()
        parser.AddParsedSubObject(lblTorrentError)

        ' Closes the message div, emits a br and opens the button row. The final literal closes
        ' that row and adds the clear div.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        </div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""AutoExitStatusMessageButton"">"))

        Dim btnCloseTorrentError As Global.System.Web.UI.WebControls.Button
        btnCloseTorrentError = Me.__BuildControlbtnCloseTorrentError()
        parser.AddParsedSubObject(btnCloseTorrentError)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        <div class=""clear""></div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the overall-health heading from the OverallHealthHeader.Text resource. Unlike the
    ''' panel Localize controls, this one is given TemplateControl, as are the other health-section
    ''' controls that follow.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize1() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize1"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("OverallHealthHeader.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the imgServerHealth image button. No ImageUrl is set here, so the picture it shows is
    ''' not fixed by this builder.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgServerHealth() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton
        ctrl = New Global.System.Web.UI.WebControls.ImageButton
        Me.imgServerHealth = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgServerHealth"
        ' AddHandler binds Click to imgServerHealth_Click, so a click posts back and runs that
        ' handler during postback event processing. The handler receives ImageClickEventArgs
        ' carrying the click coordinates, and its signature has to match ImageClickEventHandler.
        AddHandler ctrl.Click, AddressOf Me.imgServerHealth_Click
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the caption from the CurrentState.Text resource, which sits with lblNotification1.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize2() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize2"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("CurrentState.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lblNotification1, which starts with no text and is skinned and tied to the page like
    ''' the other health labels.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblNotification1() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lblNotification1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblNotification1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the caption from GlobalStatus.Text that accompanies lblGlobalStatus.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize3() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize3 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize3"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("GlobalStatus.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lblGlobalStatus with no initial text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblGlobalStatus() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lblGlobalStatus = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblGlobalStatus"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the caption from the P80Version.Text resource that accompanies lblP80Version.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize4() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize4 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize4"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("P80Version.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lblP80Version with no initial text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblP80Version() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lblP80Version = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblP80Version"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the bold content of lnkWHSConsole from the ReturnToWHSConsole.Text resource. Unlike
    ''' Localize1 to Localize4, it does not set TemplateControl.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize5() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize5 = ctrl
        ctrl.ID = "Localize5"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("ReturnToWHSConsole.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lnkWHSConsole. Its visible content is made of the parsed children added below,
    ''' wrapping Localize5 in bold, rather than a plain Text value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllnkWHSConsole() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton
        ctrl = New Global.System.Web.UI.WebControls.LinkButton
        Me.lnkWHSConsole = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lnkWHSConsole"
        ctrl.Text = ""
        ' lnkWHSConsole, lnkConfig, lnkErrorLog and lnkWHSShutdown all use the CommandName
        ' ItemCommand. A Command handler therefore cannot tell them apart by command name and has
        ' to go by the sender or its ID.
        ctrl.CommandName = "ItemCommand"
        ' All four links share the P80PageLinks class. It is set after the skin, so it overrides
        ' any CssClass the skin gives.
        ctrl.CssClass = "P80PageLinks"

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl,Global.System.Web.UI.IParserAccessor)


        ' Opens the bold element that the literal after Localize5 closes, so only the localized
        ' text is bold inside the link.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <b>"))

        Dim Localize5 As Global.System.Web.UI.WebControls.Localize
        Localize5 = Me.__BuildControlLocalize5()
        parser.AddParsedSubObject(Localize5)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</b>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the bold content of lnkConfig from the EditConfiguration.Text resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize6() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize6 = ctrl
        ctrl.ID = "Localize6"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("EditConfiguration.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lnkConfig in the same shape as lnkWHSConsole: empty Text, the ItemCommand name, the
    ''' P80PageLinks class and Localize6 wrapped in bold as its content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllnkConfig() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton
        ctrl = New Global.System.Web.UI.WebControls.LinkButton
        Me.lnkConfig = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lnkConfig"
        ctrl.Text = ""
        ctrl.CommandName = "ItemCommand"
        ctrl.CssClass = "P80PageLinks"

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl,Global.System.Web.UI.IParserAccessor)


        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <b>"))

        Dim Localize6 As Global.System.Web.UI.WebControls.Localize
        Localize6 = Me.__BuildControlLocalize6()
        parser.AddParsedSubObject(Localize6)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</b>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the bold content of lnkErrorLog from the ErrorLog.Text resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize7() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize7 = ctrl
        ctrl.ID = "Localize7"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("ErrorLog.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lnkErrorLog in the same shape as the other links, with Localize7 as its bold content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllnkErrorLog() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton
        ctrl = New Global.System.Web.UI.WebControls.LinkButton
        Me.lnkErrorLog = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lnkErrorLog"
        ctrl.Text = ""
        ctrl.CommandName = "ItemCommand"
        ctrl.CssClass = "P80PageLinks"

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl,Global.System.Web.UI.IParserAccessor)


        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <b>"))

        Dim Localize7 As Global.System.Web.UI.WebControls.Localize
        Localize7 = Me.__BuildControlLocalize7()
        parser.AddParsedSubObject(Localize7)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</b>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the bold content of lnkWHSShutdown from the ShutdownWHS.Text resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize9() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize9 = ctrl
        ctrl.ID = "Localize9"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("ShutdownWHS.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lnkWHSShutdown in the same shape as the other links, with Localize9 as its bold
    ''' content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllnkWHSShutdown() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton
        ctrl = New Global.System.Web.UI.WebControls.LinkButton
        Me.lnkWHSShutdown = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lnkWHSShutdown"
        ctrl.Text = ""
        ctrl.CommandName = "ItemCommand"
        ctrl.CssClass = "P80PageLinks"

        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl,Global.System.Web.UI.IParserAccessor)


        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <b>"))

        Dim Localize9 As Global.System.Web.UI.WebControls.Localize
        Localize9 = Me.__BuildControlLocalize9()
        parser.AddParsedSubObject(Localize9)

        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</b>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds a heading from the ShutdownHeader.Text resource and stores it in Localize10.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize10() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize10 = ctrl
        ctrl.ID = "Localize10"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("ShutdownHeader.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the text from the ChooseOrCancel.Text resource. It is placed inside Label6 rather
    ''' than directly in a panel.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLocalize11() As Global.System.Web.UI.WebControls.Localize
        Dim ctrl As Global.System.Web.UI.WebControls.Localize
        ctrl = New Global.System.Web.UI.WebControls.Localize
        Me.Localize11 = ctrl
        ctrl.ID = "Localize11"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("ChooseOrCancel.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds Label6 with Localize11 as its only child. A Label that has child controls renders
    ''' those children instead of its Text, so Label6 shows the localized text while keeping the
    ''' label's skin and styling.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLabel6() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label6"

        Dim Localize11 As Global.System.Web.UI.WebControls.Localize
        Localize11 = Me.__BuildControlLocalize11()
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl,Global.System.Web.UI.IParserAccessor)

        ' Only one child is added, so obtaining the parser accessor after building Localize11 has
        ' no effect on the output order.
        parser.AddParsedSubObject(Localize11)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btnShutdown. The CssClass assignment sits between the two Text assignments, and the
    ''' second, from the Shutdown.Text resource, replaces the literal Shutdown caption.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtnShutdown() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.btnShutdown = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnShutdown"
        ctrl.Text = "Shutdown"
        ctrl.CssClass = "button"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("Shutdown.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btnRestart on the same pattern, with its caption finally taken from the Restart.Text
    ''' resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtnRestart() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.btnRestart = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnRestart"
        ctrl.Text = "Restart"
        ctrl.CssClass = "button"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("Restart.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds btnCancelShutdown on the same pattern, with its caption from the Cancel.Text
    ''' resource. None of these three shutdown buttons gets a Click handler in its builder.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtnCancelShutdown() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.btnCancelShutdown = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnCancelShutdown"
        ctrl.Text = "Cancel"
        ctrl.CssClass = "button"
        ctrl.Text = Global.System.Convert.ToString(Me.GetLocalResourceObject("Cancel.Text"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' HiddenField1 is given only an ID and no initial Value. Its value travels with the form and
    ''' is restored on postback, so it can carry state between requests.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlHiddenField1() As Global.System.Web.UI.WebControls.HiddenField
        Dim ctrl As Global.System.Web.UI.WebControls.HiddenField
        ctrl = New Global.System.Web.UI.WebControls.HiddenField
        Me.HiddenField1 = ctrl
        ctrl.ID = "HiddenField1"
        Return ctrl
    End Function

    ''' <summary>
    ''' HiddenField2 is built the same way as HiddenField1 and is a separate field with its own
    ''' posted value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlHiddenField2() As Global.System.Web.UI.WebControls.HiddenField
        Dim ctrl As Global.System.Web.UI.WebControls.HiddenField
        ctrl = New Global.System.Web.UI.WebControls.HiddenField
        Me.HiddenField2 = ctrl
        ctrl.ID = "HiddenField2"
        Return ctrl
    End Function

End Class
End Namespace
