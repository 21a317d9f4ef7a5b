' Builds the control tree for the default page, which renders inside the master page.
' FrameworkInitialize starts the build through __BuildControlTree. That method sets the master
' page and registers four content templates by placeholder name. The cphBody template fills the
' placeholder with status panels, localized headers, link buttons and list views. Each list view
' gets its own layout, item and empty-data templates. Every builder appends children through
' IParserAccessor.AddParsedSubObject, so the order of calls is the order of the rendered HTML, and
' the literal strings between controls must keep their opening and closing tags balanced.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class default_aspx
        Inherits Global._Default

        ''' <summary>
        ''' Item template for the disk list view, run once per bound data item. It writes a
        ''' data-bound literal and an image, then a header label and six status labels into
        ''' hand-written div markup. The literals between the labels put the labels on three lines:
        ''' label 1 alone, labels 2 to 4 together, and labels 5 and 6 together.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control81(ByVal __ctrl As Control)
            ' Built first because the literal that follows begins with "</div>". That closing tag
            ' only balances if the element it closes comes earlier in this same item.
            Dim dataLiteral As DataBoundLiteralControl = Me.__BuildControl__control82()
            Dim hdImage As Image
            Dim headerLabel, statusLabel1, statusLabel2, statusLabel3, statusLabel4, statusLabel5, statusLabel6 As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(dataLiteral)
            hdImage = Me.__BuildControl__control83()
            parser.AddParsedSubObject(hdImage)
            ' Closes the image's div and opens the content and header divs. Moving this literal or
            ' the image call would leave the item's HTML unbalanced.
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "            <div class=""HDContent"">" & vbCrLf & "                <div class=""HDHeader"">"))
            headerLabel = Me.__BuildControl__control84()
            parser.AddParsedSubObject(headerLabel)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                <div class=""HDStatus"">" & vbCrLf & "                    "))
            statusLabel1 = Me.__BuildControl__control87()
            parser.AddParsedSubObject(statusLabel1)
            ' A line break follows only the first and fourth labels. The other separators are
            ' plain whitespace, so neighbouring labels render side by side.
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            statusLabel2 = Me.__BuildControl__control90()
            parser.AddParsedSubObject(statusLabel2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            statusLabel3 = Me.__BuildControl__control93()
            parser.AddParsedSubObject(statusLabel3)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            statusLabel4 = Me.__BuildControl__control96()
            parser.AddParsedSubObject(statusLabel4)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            statusLabel5 = Me.__BuildControl__control99()
            parser.AddParsedSubObject(statusLabel5)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            statusLabel6 = Me.__BuildControl__control102()
            parser.AddParsedSubObject(statusLabel6)
            ' Closes the status div, the content div and the item's outer div, and adds a clearing
            ' div. Without this literal each following item would nest inside the previous one.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div> " & vbCrLf & "            <div class=""clear""></div>       " & vbCrLf & "        </div>        " & vbCrLf & "    "))
        End Sub

        ''' <summary>
        ''' Creates the message shown when the disk list has no data.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As Localize
            Dim noDisksLocalize As New Localize()
            noDisksLocalize.TemplateControl = Me
            noDisksLocalize.ID = "Localize38"
            ' The text comes from the page's local resources under the key "NOManagedDisks.Text".
            ' Convert.ToString turns a null resource value into an empty string, so a missing key
            ' renders nothing instead of failing.
            noDisksLocalize.Text = Convert.ToString(Me.GetLocalResourceObject("NOManagedDisks.Text"), CultureInfo.CurrentCulture)
            Return noDisksLocalize
        End Function

        ''' <summary>
        ''' Empty-data template for the disk list. It wraps the localized message in whitespace
        ''' literals and adds nothing else.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control105(ByVal __ctrl As Control)
            Dim noDisksLocalize As Localize
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            noDisksLocalize = Me.__BuildControl__control106()
            parser.AddParsedSubObject(noDisksLocalize)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        End Sub

        ''' <summary>
        ''' Creates the disk list view and attaches its three templates. The page body calls this
        ''' builder near the end, so the list renders last in cphBody.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllvGetDisks() As ListView
            Dim disksList As New ListView()
            ' Stores the instance in the page field before any further setup, so page code that
            ' reads lvGetDisks always gets the control that is actually in the tree.
            Me.lvGetDisks = disksList
            disksList.TemplateControl = Me
            ' Applies the theme's stylesheet skin before the ID and templates are assigned.
            disksList.ApplyStyleSheetSkin(Me)
            disksList.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control79))
            ' The item template is bindable, but it is given no extraction method, so it supports
            ' display binding only and returns no two-way values.
            disksList.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control81), Nothing)
            ' The list view instantiates this template in place of the layout and items when its
            ' data source yields zero items.
            disksList.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control105))
            disksList.ID = "lvGetDisks"
            Return disksList
        End Function

        ''' <summary>
        ''' Fills the cphBody placeholder. The order is: the five status and message panels, the
        ''' server health block with its info labels and four link buttons separated by pipes, the
        ''' shutdown panel, and the volume headers with the volumes and torrents panels. Then come
        ''' the services list, two link buttons, a further panel, the computers list with its header
        ''' anchor, and the disk list. Each section header is a localized control inside an
        ''' itemHeader div.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlBody(ByVal __ctrl As Control)
            Dim pnlAEActionCtl As Panel
            Dim localize3Ctl As Localize
            Dim lblGlobalStatusCtl As Label
            Dim localize4Ctl As Localize
            Dim lblP80VersionCtl As Label
            Dim lnkWHSConsoleCtl, lnkConfigCtl, lnkErrorLogCtl, lnkWHSShutdownCtl As LinkButton
            Dim pnlShutdownCtl As Panel
            Dim localize12Ctl As Localize
            Dim pnlAEMessageCtl As Panel
            Dim localize13Ctl As Localize
            Dim pnlVolumesCtl, pnlTorrentsCtl As Panel
            Dim localize22Ctl As Localize
            Dim lvServicesCtl As ListView
            Dim lnkselectCtl, linkbutton1Ctl As LinkButton
            Dim pnlCloudberryCtl As Panel
            Dim localize23Ctl As Localize
            Dim aSoftTextCtl As HtmlAnchor
            Dim pnlAEStatusCtl As Panel
            Dim lvComputersCtl As ListView
            Dim localize32Ctl As Localize
            Dim lvGetDisksCtl As ListView
            Dim pnlTorrentCtl, pnlTorrentErrorCtl As Panel
            Dim localize1Ctl As Localize
            Dim imgServerHealthCtl As ImageButton
            Dim localize2Ctl As Localize
            Dim lblNotificationCtl As Label
            Dim parser As IParserAccessor = __ctrl
            ' The leading newlines are plain literal text. They only add whitespace before the
            ' first panel.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & "    "))
            pnlAEActionCtl = Me.__BuildControlpnlAEAction()
            parser.AddParsedSubObject(pnlAEActionCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            pnlAEMessageCtl = Me.__BuildControlpnlAEMessage()
            parser.AddParsedSubObject(pnlAEMessageCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            pnlAEStatusCtl = Me.__BuildControlpnlAEStatus()
            parser.AddParsedSubObject(pnlAEStatusCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            pnlTorrentCtl = Me.__BuildControlpnlTorrent()
            parser.AddParsedSubObject(pnlTorrentCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            pnlTorrentErrorCtl = Me.__BuildControlpnlTorrentError()
            parser.AddParsedSubObject(pnlTorrentErrorCtl)
            ' Opens the header div for the health section. Its closing tag comes in the next
            ' literal, after Localize1 is added.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & vbCrLf & "    <div class=""itemHeader"">"))
            localize1Ctl = Me.__BuildControlLocalize1()
            parser.AddParsedSubObject(localize1Ctl)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    <div class=""Health"">" & vbCrLf & "        <div class=""HealthImage"">" & vbCrLf & "            "))
            imgServerHealthCtl = Me.__BuildControlimgServerHealth()
            parser.AddParsedSubObject(imgServerHealthCtl)
            ' Each info line is a bold localized caption followed by a label, as in "<b>caption
            ' </b>label<br />". The notification, global status and version lines repeat this
            ' pattern.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div class=""HealthContent"">" & vbCrLf & "                <b>"))
            localize2Ctl = Me.__BuildControlLocalize2()
            parser.AddParsedSubObject(localize2Ctl)
            parser.AddParsedSubObject(New LiteralControl(" </b>"))
            lblNotificationCtl = Me.__BuildControllblNotification1()
            parser.AddParsedSubObject(lblNotificationCtl)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <b>"))
            localize3Ctl = Me.__BuildControlLocalize3()
            parser.AddParsedSubObject(localize3Ctl)
            parser.AddParsedSubObject(New LiteralControl(" </b>"))
            lblGlobalStatusCtl = Me.__BuildControllblGlobalStatus()
            parser.AddParsedSubObject(lblGlobalStatusCtl)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <b>"))
            localize4Ctl = Me.__BuildControlLocalize4()
            parser.AddParsedSubObject(localize4Ctl)
            parser.AddParsedSubObject(New LiteralControl("</b> "))
            lblP80VersionCtl = Me.__BuildControllblP80Version()
            parser.AddParsedSubObject(lblP80VersionCtl)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                " & vbCrLf & "                "))
            lnkWHSConsoleCtl = Me.__BuildControllnkWHSConsole()
            parser.AddParsedSubObject(lnkWHSConsoleCtl)
            ' The same pipe separator sits between each pair of the four link buttons. Adding or
            ' removing a link means adjusting these literals too.
            parser.AddParsedSubObject(New LiteralControl(" <b>&nbsp;|&nbsp;</b> " & vbCrLf & "                "))
            lnkConfigCtl = Me.__BuildControllnkConfig()
            parser.AddParsedSubObject(lnkConfigCtl)
            parser.AddParsedSubObject(New LiteralControl(" <b>&nbsp;|&nbsp;</b> " & vbCrLf & "                "))
            lnkErrorLogCtl = Me.__BuildControllnkErrorLog()
            parser.AddParsedSubObject(lnkErrorLogCtl)
            parser.AddParsedSubObject(New LiteralControl(" <b>&nbsp;|&nbsp;</b> " & vbCrLf & "                "))
            lnkWHSShutdownCtl = Me.__BuildControllnkWHSShutdown()
            parser.AddParsedSubObject(lnkWHSShutdownCtl)
            ' Closes HealthContent and the Health wrapper opened earlier in this method, so the
            ' shutdown panel renders outside the health block.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </div> " & vbCrLf & "         <div class=""clear""></div>" & vbCrLf & "    </div>    " & vbCrLf & "    "))
            pnlShutdownCtl = Me.__BuildControlpnlShutdown()
            parser.AddParsedSubObject(pnlShutdownCtl)
            ' The column headers sit in a separate header div above the volumes panel, so changing
            ' the panel's columns means changing these two VolumesCol divs to match.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    <div class=""VolumesItemHeader"">" & vbCrLf & "        <div class=""VolumesCol"">"))
            localize12Ctl = Me.__BuildControlLocalize12()
            parser.AddParsedSubObject(localize12Ctl)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        <div class=""VolumesCol"">"))
            localize13Ctl = Me.__BuildControlLocalize13()
            parser.AddParsedSubObject(localize13Ctl)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        " & vbCrLf & "        <div class=""clear""></div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            pnlVolumesCtl = Me.__BuildControlpnlVolumes()
            parser.AddParsedSubObject(pnlVolumesCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   "))
            pnlTorrentsCtl = Me.__BuildControlpnlTorrents()
            parser.AddParsedSubObject(pnlTorrentsCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    <div class=""itemHeader"">"))
            localize22Ctl = Me.__BuildControlLocalize22()
            parser.AddParsedSubObject(localize22Ctl)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    " & vbCrLf & vbCrLf & "        "))
            lvServicesCtl = Me.__BuildControllvServices()
            parser.AddParsedSubObject(lvServicesCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""clear""></div>" & vbCrLf & vbCrLf & "    " & vbCrLf & "    "))
            lnkselectCtl = Me.__BuildControllinkselect()
            parser.AddParsedSubObject(lnkselectCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <span style="" vertical-align: middle"">" & vbCrLf & "        "))
            linkbutton1Ctl = Me.__BuildControlLinkbutton1()
            parser.AddParsedSubObject(linkbutton1Ctl)
            ' Closes the span that wraps the second link button and keeps it vertically centred.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </span>" & vbCrLf & vbCrLf & "     " & vbCrLf & "    " & vbCrLf & "    "))
            pnlCloudberryCtl = Me.__BuildControlpnlCloudberry()
            parser.AddParsedSubObject(pnlCloudberryCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        " & vbCrLf & "     " & vbCrLf & "    " & vbCrLf & "    <div class=""itemHeader""> "))
            localize23Ctl = Me.__BuildControlLocalize23()
            parser.AddParsedSubObject(localize23Ctl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            aSoftTextCtl = Me.__BuildControlASoftText()
            parser.AddParsedSubObject(aSoftTextCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>    " & vbCrLf & "    "))
            lvComputersCtl = Me.__BuildControllvComputers()
            parser.AddParsedSubObject(lvComputersCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""itemHeader""> "))
            localize32Ctl = Me.__BuildControlLocalize32()
            parser.AddParsedSubObject(localize32Ctl)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    "))
            ' The disk list is the last control in the body. Only a trailing newline follows it.
            lvGetDisksCtl = Me.__BuildControllvGetDisks()
            parser.AddParsedSubObject(lvGetDisksCtl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Configures the page itself rather than its content. The master page is set and each
        ''' content template is registered under the ID of its placeholder in the master, which is
        ''' "head", "cphRefresh", "title" or "cphBody".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As default_aspx)
            ' The title is cleared here. Any visible title depends on the content of the "title"
            ' placeholder or on code that runs later.
            __ctrl.Title = ""
            ' The master page must be set during initialization, before the control tree is merged
            ' with the master. Setting it later in the lifecycle throws.
            __ctrl.MasterPageFile = "~/P80.master"
            ' Runs the culture setup before the templates are registered. Localized text is read
            ' with CultureInfo.CurrentCulture once the templates are instantiated.
            Me.InitializeCulture()
            Me.AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("cphRefresh", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Me.AddContentTemplate("title", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent4)))
            Me.AddContentTemplate("cphBody", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlBody)))
            Dim parser As IParserAccessor = __ctrl
            ' Only whitespace lies outside the content templates, so these literals add nothing
            ' visible.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Base initialization runs first, then the tree is built. File dependencies are then
        ''' registered so that a change to a dependent file invalidates the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation. From then on, reading form, query string or cookie
            ' values that look like markup raises an exception instead of returning the value.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed constant. It has to stay the same on every request, because the page
        ''' framework uses it to identify this page type.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1407714954
        End Function

        ''' <summary>
        ''' Adds nothing of its own and hands the whole request to the base page pipeline.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
