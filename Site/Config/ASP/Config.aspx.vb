' Builds, entirely in code, the control tree of a localized settings page that is shown inside the
' ~/P80.master master page. FrameworkInitialize calls BuildControlTree, which sets the master and
' registers four template builders keyed to the master's placeholders. When the master
' instantiates a template, its builder appends literal HTML and server controls to the container
' in render order. The Build helpers each create a control, store it in the page's matching field,
' apply the theme skin and return it for insertion. NewLocalize and NewListItem take their visible
' text from the page's local resources through GetResourceText.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class that inherits Global.Config and reaches its control fields and the
''' lstLanguage_SelectedIndexChanged handler through that base or another part of the class; this
''' part creates, fills and wires them.
''' </summary>
Public Class config_aspx

    Inherits Global.Config

    Public Sub New()
        ' The app-relative path tells ASP.NET where the page lives, which it uses to resolve ~/
        ' paths and to find the local resource files that GetLocalResourceObject reads.
        Me.AppRelativeVirtualPath = "~/Config.aspx"
    End Sub

    ''' <summary>
    ''' Returning False turns off ASP.NET's automatic wiring of handlers by name, such as Page_Load,
    ''' so every event this page needs must be attached explicitly, as BuildLanguageList does with
    ''' AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    Private Function GetResourceText(ByVal resourceKey As String) As String
        ' Convert.ToString turns a missing resource (Nothing) into an empty string rather than
        ' throwing, so an absent key shows up as blank text instead of an error; non-string
        ' resource values are formatted with the current culture.
        Return Convert.ToString(GetLocalResourceObject(resourceKey), CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' Creates a Localize literal whose text comes from local resources. An id of Nothing leaves ID
    ''' unset, which suits labels no code reads back; setTemplateControl True makes this page the
    ''' control's TemplateControl, which the body labels use and the welcome and torrent-location
    ''' labels skip.
    ''' </summary>
    Private Function NewLocalize(ByVal id As String, ByVal resourceKey As String, ByVal setTemplateControl As Boolean) As Localize
        Dim item As New Localize()
        If setTemplateControl Then item.TemplateControl = Me
        If id IsNot Nothing Then item.ID = id
        item.Text = GetResourceText(resourceKey)
        Return item
    End Function

    ''' <summary>
    ''' When resourceKey is given, its resource text replaces text, so text is shown only for a key
    ''' of Nothing: NewListItem("~/css/thin.css", "Thin (Default)", Nothing) shows Thin (Default),
    ''' while NewListItem("French", "French", "French.Text") shows whatever French.Text holds, or an
    ''' empty string if that key is absent. Value is never localized, so code comparing
    ''' SelectedValue does not depend on culture.
    ''' </summary>
    Private Function NewListItem(ByVal value As String, ByVal text As String, ByVal resourceKey As String) As ListItem
        Dim item As New ListItem()
        item.Value = value
        item.Text = text
        If resourceKey IsNot Nothing Then item.Text = GetResourceText(resourceKey)
        Return item
    End Function

    ''' <summary>
    ''' Builder for the master's head placeholder; it adds only a line break, so that placeholder
    ''' gets no real content.
    ''' </summary>
    Private Sub BuildHeadContent(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Same as BuildHeadContent, for the cphRefresh placeholder.
    ''' </summary>
    Private Sub BuildRefreshContent(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Fills the title placeholder with the localized PageTitle.Text between whitespace literals
    ''' and keeps a reference in Localize11.
    ''' </summary>
    Private Sub BuildTitleContent(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Localize11 = NewLocalize("Localize11", "PageTitle.Text", True)
        parser.AddParsedSubObject(Localize11)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Wraps the localized header and welcome text in a server-side div with ID WelcomeText; the
    ''' literals open and close the inner ConfigHeader and ConfigWelcome divs, so they must stay
    ''' paired in this order.
    ''' </summary>
    Private Function BuildWelcomeText() As HtmlGenericControl
        Dim welcome As New HtmlGenericControl("div")
        ' The field is assigned before any children are added, so the page's field and the control
        ' placed in the tree are the same instance; every Build helper follows this pattern.
        WelcomeText = welcome
        welcome.TemplateControl = Me
        welcome.ID = "WelcomeText"
        Dim parser As IParserAccessor = welcome
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""ConfigHeader"">" & vbCrLf & "            "))
        Localize14 = NewLocalize("Localize14", "Header.Text", False)
        parser.AddParsedSubObject(Localize14)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div class=""ConfigWelcome""> " & vbCrLf & "            "))
        Localize15 = NewLocalize("Localize15", "Welcome.Text", False)
        parser.AddParsedSubObject(Localize15)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
        Return welcome
    End Function

    ''' <summary>
    ''' Language selector: AutoPostBack makes each change post the form at once, and the
    ''' SelectedIndexChanged handler attached below runs on that postback. Item values are fixed
    ''' English names while their visible text is localized.
    ''' </summary>
    Private Function BuildLanguageList() As DropDownList
        Dim list As New DropDownList()
        lstLanguage = list
        list.TemplateControl = Me
        ' The stylesheet skin is applied before the other properties are set, so values assigned
        ' afterwards override whatever the skin supplies.
        list.ApplyStyleSheetSkin(Me)
        list.ID = "lstLanguage"
        list.AutoPostBack = True
        list.Items.Add(NewListItem("English", "English", "English.Text"))
        list.Items.Add(NewListItem("French", "French", "French.Text"))
        list.Items.Add(NewListItem("German", "German", "German.Text"))
        list.Items.Add(NewListItem("Japanese", "Japanese", "Japanese.Text"))
        AddHandler list.SelectedIndexChanged, AddressOf lstLanguage_SelectedIndexChanged
        Return list
    End Function

    ''' <summary>
    ''' Theme choice whose values are app-relative stylesheet paths; the texts are literal because
    ''' NewListItem gets Nothing as key. With no item marked Selected, the first one (thin.css) is
    ''' selected by default.
    ''' </summary>
    Private Function BuildGuiList() As DropDownList
        Dim list As New DropDownList()
        lstGUI = list
        list.TemplateControl = Me
        list.ApplyStyleSheetSkin(Me)
        list.ID = "lstGUI"
        list.Items.Add(NewListItem("~/css/thin.css", "Thin (Default)", Nothing))
        list.Items.Add(NewListItem("~/css/expanded.css", "Expanded", Nothing))
        list.Items.Add(NewListItem("~/css/test.css", "test", Nothing))
        Return list
    End Function

    ''' <summary>
    ''' Two-state list whose values are the strings False and True; the Disabled item is
    ''' pre-selected, so a fresh page shows refresh off. Readers must compare against these strings,
    ''' unlike lstTorrent, lstAutoExit and the other add-in list, which use Disabled and Enabled as
    ''' values.
    ''' </summary>
    Private Function BuildRefreshList() As DropDownList
        Dim list As New DropDownList()
        lstRefresh = list
        list.TemplateControl = Me
        list.ApplyStyleSheetSkin(Me)
        list.ID = "lstRefresh"
        Dim disabledItem As ListItem = NewListItem("False", "Disabled", "Disabled.Text")
        disabledItem.Selected = True
        list.Items.Add(disabledItem)
        list.Items.Add(NewListItem("True", "Enabled", "Enabled.Text"))
        Return list
    End Function

    ''' <summary>
    ''' Plain TextBox prefilled with 30 and 60 pixels wide; its Text can hold any string, so whoever
    ''' reads it has to parse it.
    ''' </summary>
    Private Function BuildRateText() As TextBox
        Dim box As New TextBox()
        txtRate = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "txtRate"
        box.Width = New Unit(60, UnitType.Pixel)
        box.Text = "30"
        Return box
    End Function

    ''' <summary>
    ''' Same shape as lstRefresh: values False and True, with Disabled pre-selected.
    ''' </summary>
    Private Function BuildShareSizeList() As DropDownList
        Dim list As New DropDownList()
        lstShareSize = list
        list.TemplateControl = Me
        list.ApplyStyleSheetSkin(Me)
        list.ID = "lstShareSize"
        Dim disabledItem As ListItem = NewListItem("False", "Disabled", "Disabled.Text")
        disabledItem.Selected = True
        list.Items.Add(disabledItem)
        list.Items.Add(NewListItem("True", "Enabled", "Enabled.Text"))
        Return list
    End Function

    ''' <summary>
    ''' Torrent switch whose values are Disabled and Enabled; with nothing marked Selected, Disabled
    ''' is the default. AutoPostBack posts the form as soon as the choice changes.
    ''' </summary>
    Private Function BuildTorrentList() As DropDownList
        Dim list As New DropDownList()
        lstTorrent = list
        list.TemplateControl = Me
        list.ApplyStyleSheetSkin(Me)
        list.ID = "lstTorrent"
        list.AutoPostBack = True
        list.Items.Add(NewListItem("Disabled", "Disabled", "Disabled.Text"))
        list.Items.Add(NewListItem("Enabled", "Enabled", "Enabled.Text"))
        Return list
    End Function

    ''' <summary>
    ''' Location box, 250 pixels wide and empty by default; it is placed only inside
    ''' pnlTorrentLocation.
    ''' </summary>
    Private Function BuildTorrentLocationText() As TextBox
        Dim box As New TextBox()
        txtTorrentLocation = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "txtTorrentLocation"
        box.Width = New Unit(250, UnitType.Pixel)
        Return box
    End Function

    ''' <summary>
    ''' Panel holding the torrent-location row. It starts with Visible False, and a hidden panel
    ''' renders none of its children, so the label, description and txtTorrentLocation stay off the
    ''' page until Visible is set to True.
    ''' </summary>
    Private Function BuildTorrentLocationPanel() As Panel
        Dim panel As New Panel()
        pnlTorrentLocation = panel
        panel.TemplateControl = Me
        panel.ApplyStyleSheetSkin(Me)
        panel.Visible = False
        panel.ID = "pnlTorrentLocation"
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <tr>" & vbCrLf & "                    <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "                    <td class=""ConfigText"">" & vbCrLf & "                        <table style=""width:265px"" cellpadding=""0"" cellspacing=""0"">" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td class=""ConfigTitles"" width=""100px"">"))
        Localize19 = NewLocalize("Localize19", "TorrentLocation.Text", False)
        parser.AddParsedSubObject(Localize19)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td class=""ConfigDescriptions"">"))
        Localize20 = NewLocalize("Localize20", "TorrentLocationDescription.Text", False)
        parser.AddParsedSubObject(Localize20)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <br />" & vbCrLf & "                                "))
        ' Built here so the textbox becomes a child of the panel and shares its visibility.
        parser.AddParsedSubObject(BuildTorrentLocationText())
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            "))
        Return panel
    End Function

    ''' <summary>
    ''' Add-in switch with Disabled and Enabled as values; the first item, Disabled, is the default.
    ''' </summary>
    Private Function BuildAutoExitList() As DropDownList
        Dim list As New DropDownList()
        lstAutoExit = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "lstAutoExit"
        list.Items.Add(NewListItem("Disabled", "Disabled", "Disabled.Text"))
        list.Items.Add(NewListItem("Enabled", "Enabled", "Enabled.Text"))
        Return list
    End Function

    ''' <summary>
    ''' Second add-in switch, with the same values and default as lstAutoExit.
    ''' </summary>
    Private Function BuildCloudberryList() As DropDownList
        Dim list As New DropDownList()
        lstCloudberry = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "lstCloudberry"
        list.Items.Add(NewListItem("Disabled", "Disabled", "Disabled.Text"))
        list.Items.Add(NewListItem("Enabled", "Enabled", "Enabled.Text"))
        Return list
    End Function

    ''' <summary>
    ''' Button styled by the button CSS class, with localized Save.Text as its caption; it is placed
    ''' inside pnlAddins, so it renders only while that panel is visible.
    ''' </summary>
    Private Function BuildSaveButton() As Button
        Dim saveButton As New Button()
        btnConfigSave = saveButton
        saveButton.ApplyStyleSheetSkin(Me)
        saveButton.ID = "btnConfigSave"
        saveButton.CssClass = "button"
        saveButton.Text = GetResourceText("Save.Text")
        Return saveButton
    End Function

    ''' <summary>
    ''' Add-ins section: a table with the two add-in switches and their descriptions, with the save
    ''' button in the last cell. Visible is set to True explicitly, so the section shows by default.
    ''' </summary>
    Private Function BuildAddinsPanel() As Panel
        Dim panel As New Panel()
        pnlAddins = panel
        panel.TemplateControl = Me
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "pnlAddins"
        panel.Visible = True
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <table width=""100%"" border=""0"">" & vbCrLf & "            <tr>" & vbCrLf & "                <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "                <td class=""ConfigTitles"" width=""110px"">" & vbCrLf & "                    "))
        Localize9 = NewLocalize("Localize9", "AutoExit.Text", False)
        parser.AddParsedSubObject(Localize9)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td class=""ConfigText"" width=""120px"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(BuildAutoExitList())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td class=""ConfigDescriptions"">" & vbCrLf & "                    "))
        Localize10 = NewLocalize("Localize10", "AutoExitDescription.Text", False)
        parser.AddParsedSubObject(Localize10)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "                <td class=""ConfigTitles"">"))
        Localize12 = NewLocalize("Localize12", "CloudberryOnlineBackup.Text", False)
        parser.AddParsedSubObject(Localize12)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td class=""ConfigText"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(BuildCloudberryList())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td class=""ConfigDescriptions"">"))
        Localize13 = NewLocalize("Localize13", "CloudberryDescription.Text", False)
        parser.AddParsedSubObject(Localize13)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        ' The save button goes into the last description cell, right after the second switch's
        ' description.
        parser.AddParsedSubObject(BuildSaveButton())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "   "))
        Return panel
    End Function

    ''' <summary>
    ''' Main content for cphBody: the welcome block, a settings table with rows for language,
    ''' appearance, refresh, refresh rate, share size and torrent, the hidden torrent-location
    ''' panel, then the add-ins panel. Each call appends in render order, and literals open rows and
    ''' cells that later literals close, so a new control must go between the matching literals.
    ''' </summary>
    Private Sub BuildBodyContent(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        parser.AddParsedSubObject(BuildWelcomeText())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""itemHeader"">" & vbCrLf & "         "))
        Localize16 = NewLocalize("Localize16", "ConfigurationSettings.text", True)
        parser.AddParsedSubObject(Localize16)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "         " & vbCrLf & "    <table width=""100%"" border=""0"">" & vbCrLf & "        <tr>" & vbCrLf & "            <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "            <td class=""ConfigTitles"" width=""110px"">"))
        ' The language label and its description get neither an ID nor a field, so no code can
        ' reach them by name.
        parser.AddParsedSubObject(NewLocalize(Nothing, "Language.Text", True))
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            <td class=""ConfigText"" width=""120px""> " & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildLanguageList())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td class=""ConfigDescriptions"">"))
        parser.AddParsedSubObject(NewLocalize(Nothing, "LanguageDescription.Text", True))
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "            <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "            <td class=""ConfigTitles"">"))
        Localize1 = NewLocalize("Localize1", "Appearance.Text", True)
        parser.AddParsedSubObject(Localize1)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            <td class=""ConfigText"">" & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildGuiList())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td class=""ConfigDescriptions"">" & vbCrLf & "                "))
        Localize2 = NewLocalize("Localize2", "AppearanceDescription.Text", True)
        parser.AddParsedSubObject(Localize2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>" & vbCrLf & "        <tr>" & vbCrLf & "            <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "            <td class=""ConfigTitles"">"))
        Localize3 = NewLocalize("Localize3", "Refresh.Text", True)
        parser.AddParsedSubObject(Localize3)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            <td class=""ConfigText"">" & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildRefreshList())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td class=""ConfigDescriptions"">" & vbCrLf & "                "))
        Localize4 = NewLocalize("Localize4", "RefreshDescription.Text", True)
        parser.AddParsedSubObject(Localize4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "            <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "            <td class=""ConfigTitles"" width=""100px"">"))
        Localize5 = NewLocalize("Localize5", "RefreshRate.Text", True)
        parser.AddParsedSubObject(Localize5)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            <td class=""ConfigText"">" & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildRateText())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td class=""ConfigDescriptions"">" & vbCrLf & "            "))
        Localize6 = NewLocalize("Localize6", "RefreshRateDescription.Text", True)
        parser.AddParsedSubObject(Localize6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>" & vbCrLf & "        <tr>" & vbCrLf & "            <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "            <td class=""ConfigTitles"">"))
        Localize7 = NewLocalize("Localize7", "ShareSize.Text", True)
        parser.AddParsedSubObject(Localize7)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            <td class=""ConfigText"">" & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildShareSizeList())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td class=""ConfigDescriptions"">" & vbCrLf & "            "))
        Localize8 = NewLocalize("Localize8", "ShareSizeDescription.Text", True)
        parser.AddParsedSubObject(Localize8)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>" & vbCrLf & "             <tr>" & vbCrLf & "                <td class=""ConfigText"">&nbsp;</td>" & vbCrLf & "                <td class=""ConfigTitles"">"))
        Localize17 = NewLocalize("Localize17", "Torrent.Text", True)
        parser.AddParsedSubObject(Localize17)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td class=""ConfigText"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(BuildTorrentList())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                <td class=""ConfigDescriptions"">"))
        Localize18 = NewLocalize("Localize18", "TorrentDescription.Text", True)
        parser.AddParsedSubObject(Localize18)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            "))
        parser.AddParsedSubObject(BuildTorrentLocationPanel())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td></tr>" & vbCrLf & "    </table>" & vbCrLf & "        " & vbCrLf & "    "))
        parser.AddParsedSubObject(BuildAddinsPanel())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the title and master page, applies the culture and registers the four content
    ''' templates. MasterPageFile can only be set up to PreInit, and FrameworkInitialize runs
    ''' earlier, so setting it here is accepted.
    ''' </summary>
    Private Sub BuildControlTree(ByVal page As config_aspx)
        page.Title = ""
        page.MasterPageFile = "~/P80.master"
        ' Called before the templates are registered, so the resource lookups the builders make
        ' later resolve against the culture chosen here.
        InitializeCulture()
        ' Each name must match a ContentPlaceHolder ID in ~/P80.master, or ASP.NET throws when it
        ' applies the master. A builder runs only when the master instantiates its template, so
        ' the control fields are assigned at that point, not here.
        AddContentTemplate("head", New CompiledTemplateBuilder(AddressOf BuildHeadContent))
        AddContentTemplate("cphRefresh", New CompiledTemplateBuilder(AddressOf BuildRefreshContent))
        AddContentTemplate("title", New CompiledTemplateBuilder(AddressOf BuildTitleContent))
        AddContentTemplate("cphBody", New CompiledTemplateBuilder(AddressOf BuildBodyContent))
        Dim parser As IParserAccessor = page
        ' Whitespace literals on the page itself; on a page with a master, only whitespace may sit
        ' outside the content templates.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Runs before any page lifecycle event: the base call first, then the tree, so every control
    ''' exists before events fire.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
        ' Turns on request validation, so later reads of form, query string or cookie values throw
        ' HttpRequestValidationException when they contain markup-like input.
        Request.ValidateInput()
    End Sub

End Class
End Namespace
