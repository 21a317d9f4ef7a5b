' Builds the services page's control tree inside a master page. The body holds a ListView of
' services already added, a hidden confirmation panel, a hidden panel for adding a service by name
' with two image uploads, and a DataList of services to choose from. The constructor records the
' page's file dependencies once in shared fields. FrameworkInitialize then builds the tree and
' registers four content templates by placeholder name; each template calls the smaller builder
' methods in document order when the master page instantiates it. Data-binding handlers fill
' per-item labels through Eval, and Image substitutes fallback text for empty image values.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class services_aspx
    Inherits Services

    ''' <summary>
    ''' Shared by every instance of the page; the first constructor sets it so the dependency list
    ''' is built only once per application domain.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Wrapped form of the four virtual paths listed in the constructor, built once and handed to
    ''' AddWrappedFileDependencies on every request.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Used by both image data-binding handlers to turn the bound image value into display text. VB
    ''' string equality treats Nothing as equal to "", so a value that CStr turns into Nothing also
    ''' gets the fallback. Any other value passes through unchanged; for example, " " stays " ".
    ''' </summary>
    Function Image(ByVal ImageName As String) As String
        If ImageName = "" Then
            Image = "Default Image"
        Else
            Image = ImageName
        End If
    End Function

    <DebuggerNonUserCode()>
    Public Sub New()
        ' Gives the page its own virtual path, which GetLocalResourceObject relies on to find this
        ' page's local resources when the builders run later.
        Me.AppRelativeVirtualPath = "~/Services.aspx"
        ' Later instances skip this block and reuse the list already stored in __fileDependencies.
        If Not __initialized Then
            ' VB array bounds are inclusive, so New String(3) holds four slots, 0 to 3. Adding a
            ' dependency means raising the bound as well as adding an assignment.
            Dim dependencies As String() = New String(3) {}
            dependencies(0) = "~/Services.aspx"
            dependencies(1) = "~/P80.master"
            dependencies(2) = "~/P80.master.vb"
            dependencies(3) = "~/Services.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Unlike the dependency list, this runs on every construction, because the timeout belongs
        ' to the current request rather than to shared state.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False stops ASP.NET from binding handlers by method name, such as Page_Load. Page
    ''' events must therefore be wired explicitly with Handles or AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        ' AddParsedSubObject appends the object as the next child, so the call order below fixes
        ' the render order; the head placeholder receives only a line break.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        ' The cphRefresh placeholder likewise gets only a line break, so anything the master page
        ' puts there by default is replaced with whitespace.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize1() As Localize
        ' Storing the control in the Localize1 field lets the code-behind reach it directly.
        ' Per-item controls inside templates are never stored this way.
        Dim ctrl As Localize = New Localize()
        Localize1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize1"
        ' Convert.ToString maps a Nothing resource value to "", so a missing PageTitle.Text entry
        ' renders an empty title instead of throwing here.
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("PageTitle.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent4(ByVal __ctrl As Control)
        Dim titleLocalize As Localize
        Dim parser As IParserAccessor = __ctrl
        ' The title template renders whitespace, then the localized page title, then a line break.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        titleLocalize = __BuildControlLocalize1()
        parser.AddParsedSubObject(titleLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize2() As Localize
        Dim ctrl As Localize = New Localize()
        Localize2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize2"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Header.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As PlaceHolder
        Dim ctrl As PlaceHolder = New PlaceHolder()
        ctrl.TemplateControl = Me
        ' This ID must match the ListView's ItemPlaceholderID. If either changes alone, the
        ' ListView cannot find where to put its items.
        ctrl.ID = "itemplaceholder"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim placeHolder As PlaceHolder
        Dim parser As IParserAccessor = __ctrl
        ' The layout adds only whitespace around the placeholder, so the list has no wrapping
        ' element of its own.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        placeHolder = __BuildControl__control3()
        parser.AddParsedSubObject(placeHolder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize3"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Service.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As Label
        Dim ctrl As Label = New Label()
        ' Skin settings from the page's style sheet theme are applied first, so the CssClass and
        ' ID set afterwards take precedence over them.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "ServiceText"
        ctrl.ID = "lblServiceWatched"
        ' The handler runs when the owning ListView item is data bound, not when the page first
        ' builds the control.
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control7
        Return ctrl
    End Function

    ''' <summary>
    ''' Page.Eval reads from the data item currently being bound, which here is the ListView row.
    ''' For a row whose ServiceName is "Backup", the label text becomes "Backup".
    ''' </summary>
    Public Sub __DataBinding__control7(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As ListViewDataItem
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, ListViewDataItem)
        ' Convert.ToString turns DBNull or Nothing into "", so a row without a name leaves the
        ' link with empty text.
        target.Text = Convert.ToString(Me.Eval("ServiceName"), Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As LinkButton
        Dim ctrl As LinkButton = New LinkButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lnkDeleteService"
        ' Text is set before the label is added because assigning Text on a LinkButton that
        ' already has child controls clears them. The label holding the service name ends up as
        ' the link's only visible content.
        ' "ItemCommand" is not one of the ListView's reserved command names such as Delete or
        ' Edit. A click therefore raises only the ListView ItemCommand event, and no built-in
        ' delete or edit step runs.
        ctrl.CommandName = "ItemCommand"
        ' Because a PostBackUrl is set, this link posts the form to that path instead of using the
        ' ordinary postback target.
        ctrl.PostBackUrl = "~/Services.aspx"
        Dim serviceLabel As Label = __BuildControl__control7()
        Dim parser As IParserAccessor = ctrl
        ' The label is the link's only child, so the clickable text is whatever the data binding
        ' puts into the label.
        parser.AddParsedSubObject(serviceLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize4"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("RunningImage.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As DataBoundLiteralControl
        ' One static string and one data-bound string. When rendered, static slot 0 is written
        ' first and then data-bound slot 0 follows it.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ' Closes the bold tag opened by the parent label, so the bold caption ends just before the
        ' bound image text.
        ctrl.SetStaticString(0, " </b>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control10
        Return ctrl
    End Function

    Public Sub __DataBind__control10(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, ListViewDataItem)
        ' The RunningImage value passes through Image. Example: an empty value renders "<b>" +
        ' caption + " </b>Default Image", while "run.png" renders the caption followed by run.png.
        target.SetDataBoundString(0, Convert.ToString(Image(CStr(Me.Eval("RunningImage"))), Globalization.CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        Dim imageLocalize As Localize
        Dim imageLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        ' Opens the bold tag that the static string in __BuildControl__control10 closes; the two
        ' must stay paired.
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        imageLocalize = __BuildControl__control9()
        parser.AddParsedSubObject(imageLocalize)
        imageLiteral = __BuildControl__control10()
        parser.AddParsedSubObject(imageLiteral)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.ID = "Localize5"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("StoppedImage.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, " </b>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control13
        Return ctrl
    End Function

    ''' <summary>
    ''' Same as the running-image handler, but reads StoppedImage; an empty value also renders
    ''' Default Image.
    ''' </summary>
    Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As ListViewDataItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Image(CStr(Me.Eval("StoppedImage"))), Globalization.CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label4"
        Dim imageLocalize As Localize
        Dim imageLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        imageLocalize = __BuildControl__control12()
        parser.AddParsedSubObject(imageLocalize)
        imageLiteral = __BuildControl__control13()
        parser.AddParsedSubObject(imageLiteral)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Control)
        Dim serviceLocalize As Localize
        Dim deleteLink As LinkButton
        Dim runningLabel, stoppedLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <b>"))
        serviceLocalize = __BuildControl__control5()
        parser.AddParsedSubObject(serviceLocalize)
        parser.AddParsedSubObject(New LiteralControl("</b>" & vbCrLf & "            "))
        deleteLink = __BuildControl__control6()
        parser.AddParsedSubObject(deleteLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        runningLabel = __BuildControl__control8()
        parser.AddParsedSubObject(runningLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        stoppedLabel = __BuildControl__control11()
        parser.AddParsedSubObject(stoppedLabel)
        ' The trailing <br /> is what separates one row from the next, since the layout adds no
        ' wrapper.
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As Localize
        Dim ctrl As Localize = New Localize()
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize6"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("NoServices.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As Control)
        Dim emptyLocalize As Localize
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
        emptyLocalize = __BuildControl__control15()
        parser.AddParsedSubObject(emptyLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControllvServicesAdded() As ListView
        Dim ctrl As ListView = New ListView()
        lvServicesAdded = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        ' A bindable builder with no extraction method, so no two-way values are pulled back from
        ' the item controls.
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4), Nothing)
        ' Used when binding produces zero rows; the layout and item templates are then not
        ' rendered.
        ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
        ctrl.ID = "lvServicesAdded"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize7() As Localize
        Dim ctrl As Localize = New Localize()
        Localize7 = ctrl
        ctrl.ID = "Localize7"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("RemoveService.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnYes() As Button
        Dim ctrl As Button = New Button()
        btnYes = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnYes"
        ctrl.Text = "Yes"
        ctrl.CssClass = "button"
        ' This assignment replaces the literal "Yes" set two lines up, so the caption always comes
        ' from the Yes.Text resource.
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Yes.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnNO() As Button
        Dim ctrl As Button = New Button()
        btnNO = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnNO"
        ctrl.Text = "No"
        ctrl.CssClass = "button"
        ' As with btnYes, the resource value overwrites the literal "No".
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("No.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpnlConfirm() As Panel
        Dim ctrl As Panel = New Panel()
        pnlConfirm = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlConfirm"
        ' Starts hidden. While Visible is False, neither the panel nor its buttons render, so
        ' something must set Visible to True to show the prompt.
        ctrl.Visible = False
        Dim removeLocalize As Localize
        Dim yesButton, noButton As Button
        Dim parser As IParserAccessor = ctrl
        ' The localized message sits inside a div with the notifyError class, giving it the error
        ' styling.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <br />" & vbCrLf & "        <div class=""notifyError"">"))
        removeLocalize = __BuildControlLocalize7()
        parser.AddParsedSubObject(removeLocalize)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        "))
        yesButton = __BuildControlbtnYes()
        parser.AddParsedSubObject(yesButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        noButton = __BuildControlbtnNO()
        parser.AddParsedSubObject(noButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize8() As Localize
        Dim ctrl As Localize = New Localize()
        Localize8 = ctrl
        ctrl.ID = "Localize8"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("AddService.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize14() As Localize
        Dim ctrl As Localize = New Localize()
        Localize14 = ctrl
        ctrl.ID = "Localize14"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("PictureText.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize10() As Localize
        Dim ctrl As Localize = New Localize()
        Localize10 = ctrl
        ctrl.ID = "Localize10"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ServiceName.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtServiceName() As TextBox
        Dim ctrl As TextBox = New TextBox()
        txtServiceName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtServiceName"
        ' Fixed width of 400 pixels, set after the skin so it overrides any skin width.
        ctrl.Width = New Unit(400.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize9() As Localize
        Dim ctrl As Localize = New Localize()
        Localize9 = ctrl
        ctrl.ID = "Localize9"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("RunningImage.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFileRunningImage() As FileUpload
        Dim ctrl As FileUpload = New FileUpload()
        FileRunningImage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FileRunningImage"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize11() As Localize
        Dim ctrl As Localize = New Localize()
        Localize11 = ctrl
        ctrl.ID = "Localize11"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("StoppedImage.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFileStoppedImage() As FileUpload
        Dim ctrl As FileUpload = New FileUpload()
        FileStoppedImage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FileStoppedImage"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnAddService() As Button
        Dim ctrl As Button = New Button()
        btnAddService = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnAddService"
        ctrl.Text = "Add Service"
        ctrl.CssClass = "button"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("AddServiceButton.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivAddService() As Panel
        Dim ctrl As Panel = New Panel()
        divAddService = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "divAddService"
        ' Hidden by default like pnlConfirm. Its text box, uploads and button only render and post
        ' values once it is made visible.
        ctrl.Visible = False
        Dim headerLocalize, pictureLocalize, nameLocalize As Localize
        Dim nameTextBox As TextBox
        Dim runningLocalize As Localize
        Dim runningUpload As FileUpload
        Dim stoppedLocalize As Localize
        Dim stoppedUpload As FileUpload
        Dim addButton As Button
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""itemHeader"">"))
        headerLocalize = __BuildControlLocalize8()
        parser.AddParsedSubObject(headerLocalize)
        ' Unlike the other captions, the "Notice:" label is fixed text inside this literal and
        ' does not follow the current culture.
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    <table width=""100%"">" & vbCrLf & "        <tr>" & vbCrLf & "            <td>" & vbCrLf & "                <b>Notice: </b>" & vbCrLf & "                "))
        pictureLocalize = __BuildControlLocalize14()
        parser.AddParsedSubObject(pictureLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br />" & vbCrLf & "            </td>" & vbCrLf & "       </tr>" & vbCrLf & "    </table>    " & vbCrLf & "        <table><tr><td>" & vbCrLf & "            <b>"))
        nameLocalize = __BuildControlLocalize10()
        parser.AddParsedSubObject(nameLocalize)
        ' Each caption is followed by closing </b></td> markup in the literal; editing the
        ' literals must keep the table rows balanced.
        parser.AddParsedSubObject(New LiteralControl(" </b></td>" & vbCrLf & "            <td>" & vbCrLf & "            "))
        nameTextBox = __BuildControltxtServiceName()
        parser.AddParsedSubObject(nameTextBox)
        parser.AddParsedSubObject(New LiteralControl("<br /></td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr><td>" & vbCrLf & "            <b>"))
        runningLocalize = __BuildControlLocalize9()
        parser.AddParsedSubObject(runningLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b></td><td>" & vbCrLf & "            " & vbCrLf & "            "))
        runningUpload = __BuildControlFileRunningImage()
        parser.AddParsedSubObject(runningUpload)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "            " & vbCrLf & "            </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr><td>" & vbCrLf & "            <b>"))
        stoppedLocalize = __BuildControlLocalize11()
        parser.AddParsedSubObject(stoppedLocalize)
        parser.AddParsedSubObject(New LiteralControl(" </b></td><td>" & vbCrLf & "            " & vbCrLf & "            "))
        stoppedUpload = __BuildControlFileStoppedImage()
        parser.AddParsedSubObject(stoppedUpload)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "            </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr><td></td><td>" & vbCrLf & "            "))
        addButton = __BuildControlbtnAddService()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl("</td></tr>" & vbCrLf & "        </table>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize12() As Localize
        Dim ctrl As Localize = New Localize()
        Localize12 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize12"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ServicesMonitored.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLocalize13() As Localize
        Dim ctrl As Localize = New Localize()
        Localize13 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize13"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ClickOnAnyService.Text"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As Label
        Dim ctrl As Label = New Label()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Name"
        ctrl.CssClass = "ServicesLink"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
        Return ctrl
    End Function

    ''' <summary>
    ''' Here the binding container is a DataListItem rather than a ListViewDataItem, and Eval reads
    ''' DisplayName from the current row. For example, DisplayName "Backup Agent" gives the label
    ''' that text.
    ''' </summary>
    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As DataListItem
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(Me.Eval("DisplayName"), Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As LinkButton
        Dim ctrl As LinkButton = New LinkButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "linkselect"
        ' Select, Edit, Update, Cancel and Delete are the DataList's special command names, and
        ' this value is none of them. A click therefore raises only DataList1's ItemCommand event.
        ctrl.CommandName = "ItemCommand"
        Dim nameLabel As Label = __BuildControl__control18()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(nameLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As Control)
        Dim selectLink As LinkButton
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        selectLink = __BuildControl__control17()
        parser.AddParsedSubObject(selectLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlDataList1() As DataList
        Dim ctrl As DataList = New DataList()
        DataList1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16))
        ctrl.ID = "DataList1"
        ' Draws grid lines both horizontally and vertically between the rendered cells.
        ctrl.GridLines = GridLines.Both
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent3(ByVal __ctrl As Control)
        Dim headerLocalize As Localize
        Dim servicesList As ListView
        Dim confirmPanel, addPanel As Panel
        Dim monitoredLocalize, clickLocalize As Localize
        Dim availableList As DataList
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     <div class=""itemHeader"">" & vbCrLf & "            "))
        headerLocalize = __BuildControlLocalize2()
        parser.AddParsedSubObject(headerLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     </div>" & vbCrLf & "   " & vbCrLf & "    "))
        ' The order of these builder calls is the render order, so the two hidden panels always
        ' appear between the two lists.
        servicesList = __BuildControllvServicesAdded()
        parser.AddParsedSubObject(servicesList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        confirmPanel = __BuildControlpnlConfirm()
        parser.AddParsedSubObject(confirmPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        addPanel = __BuildControldivAddService()
        parser.AddParsedSubObject(addPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""itemHeader"">" & vbCrLf & "        "))
        monitoredLocalize = __BuildControlLocalize12()
        parser.AddParsedSubObject(monitoredLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    " & vbCrLf & "    "))
        clickLocalize = __BuildControlLocalize13()
        parser.AddParsedSubObject(clickLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        availableList = __BuildControlDataList1()
        parser.AddParsedSubObject(availableList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As services_aspx)
        ' The title is left empty here; the visible heading comes from the "title" content
        ' template instead.
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/P80.master"
        ' Called before the content templates are registered and later instantiated, so the
        ' localized text they read follows the culture it sets.
        InitializeCulture()
        ' Each key must match a ContentPlaceHolder ID in P80.master; a key with no matching
        ' placeholder leaves its content unplaced.
        AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        AddContentTemplate("cphRefresh", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        AddContentTemplate("title", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent4)))
        AddContentTemplate("cphBody", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent3)))
        Dim parser As IParserAccessor = __ctrl
        ' Whitespace literals only. A page that uses a master page contributes its visible markup
        ' through the content templates above.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base initialization runs first, so the tree is built on a fully initialized page.
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        ' Registers the shared dependency list with this response, so cached output for the page
        ' depends on the four listed files.
        AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation for the form, query string and cookie collections; the check
        ' runs when those collections are read.
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 233284907
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
