' Builds the user-list page: a page on the ~/P80.master master page whose body holds a hidden
' confirmation panel, a localized header and hint, and a ListView with one block per user account.
' Each builder method creates one control, sets its ID, skin and resource text, and stores it in
' an inherited field where there is one. It then hands the control to its parent through
' IParserAccessor.AddParsedSubObject, so the call order sets both the child order and the render
' order. FrameworkInitialize runs __BuildControlTree, which registers four content templates by
' placeholder name; the master page runs them later, and the ListView runs its templates again for
' each bound row. Row controls get their values in DataBinding handlers that call Eval on the
' current data item, and UserEnabled maps the "Enabled" text to a status icon path. The shared
' fields hold the file dependency list, which the first constructed instance computes and later
' instances reuse.
Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' The controls stored below (Localize1, Image1, lblMessage, btnYes, btnNo, hdnEnabled,
''' hdnLogonName, pnlConfirm, Localize9, Localize2, Localize15, lvUsers) are not declared in this
''' class, so they are members inherited from Global.Users, which can use them once the tree is
''' built.
''' </summary>
<CompilerGlobalScope()> _
Public Class users_aspx
    Inherits Global.Users

    ''' <summary>
    ''' Becomes True after the first constructor fills __fileDependencies, so later instances skip
    ''' rebuilding the list.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the value returned by GetWrappedFileDependencies, which FrameworkInitialize passes to
    ''' AddWrappedFileDependencies on every request.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Maps the text of a user's "Enabled" field to the icon shown in that user's row; for example
    ''' "Yes" gives ".\images\User-Enabled.png" and "No" gives ".\images\User-Disabled.png".
    ''' </summary>
    Function UserEnabled(Enabled As String) As String
        ' The empty default is what gets returned for any value not matched below, including
        ' Nothing, so such a row's image ends up with an empty URL.
        Dim ReturnValue As String = ""

        Select Case Enabled
            Case "No"
                ReturnValue = ".\images\User-Disabled.png"
            Case "Yes"
                ReturnValue = ".\images\User-Enabled.png"
        End Select

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Runs once for every page instance; only the dependency list is guarded by the shared flag,
    ''' while the path and timeout are set each time.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Sub New()
        ' Gives the page its app-relative path; the GetLocalResourceObject calls below find this
        ' page's local resources through it, and "~/" URLs resolve against it.
        Me.AppRelativeVirtualPath = "~/Users.aspx"
        If Not __initialized Then
            ' With an upper bound of 3 the array has four slots, indices 0 to 3: the page markup,
            ' the master page, and the two code files.
            Dim dependencies(3) As String
            dependencies(0) = "~/Users.aspx"
            dependencies(1) = "~/P80.master"
            dependencies(2) = "~/P80.master.vb"
            dependencies(3) = "~/Users.aspx.vb"
            ' The wrapped form is computed once and stored in the shared field, so later requests
            ' register the same object.
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds; the value is assigned on each construction,
        ' outside the one-time block.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of handlers by method name, such as Page_Load, so
    ''' page handlers must be attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Content for the "head" placeholder, registered in __BuildControlTree; it holds only
    ''' whitespace.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
    End Sub

    ''' <summary>
    ''' Content for the "cphRefresh" placeholder; it holds only a line break.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent2(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Builds the page-title text from the "PageTitle.Text" resource and stores it in Localize1.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLocalize1() As Localize
        Dim ctrl As New Localize()
        Localize1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize1"
        ' Convert.ToString returns an empty string when the resource value is Nothing, so a
        ' missing value gives blank text and not an exception from the conversion.
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("PageTitle.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Content for the "title" placeholder: whitespace, the localized title from
    ''' __BuildControlLocalize1, then a line break.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent4(__ctrl As Control)
        Dim titleLocalize As Localize
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        titleLocalize = __BuildControlLocalize1()
        parser.AddParsedSubObject(titleLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Builds the 20 by 20 pixel help icon that sits in the header of the confirmation panel.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlImage1() As Image
        Dim ctrl As New Image()
        Image1 = ctrl
        ' The theme's stylesheet skin is applied before the properties below are set, so the
        ' explicit ID, URL and size override any values the skin supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image1"
        ctrl.ImageUrl = "~/images/Symbol-Help.png"
        ctrl.Width = New Unit(20.0, UnitType.Pixel)
        ctrl.Height = New Unit(20.0, UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Heading text for the confirmation panel, read from the "UserAccountModification.Text"
    ''' resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLocalize15() As Localize
        Dim ctrl As New Localize()
        Localize15 = ctrl
        ctrl.ID = "Localize15"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("UserAccountModification.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' The confirmation message label starts with no text; anything it shows has to be assigned at
    ''' run time.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControllblMessage() As Label
        Dim ctrl As New Label()
        lblMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblMessage"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the confirm button in the confirmation panel, styled with the "button" CSS class.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnYes() As Button
        Dim ctrl As New Button()
        btnYes = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnYes"
        ctrl.Text = "Yes"
        ctrl.CssClass = "button"
        ' The text read from the "Yes.Text" resource replaces the literal assigned earlier, so the
        ' resource decides what the button shows.
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Yes.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the cancel button in the confirmation panel; its shown text likewise comes from the
    ''' "No.Text" resource, which replaces the literal.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlbtnNo() As Button
        Dim ctrl As New Button()
        btnNo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnNo"
        ctrl.Text = "No"
        ctrl.CssClass = "button"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("No.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Panel-level hidden field that starts empty; the same ID is reused inside each list row, but
    ''' each row's naming container keeps the two apart.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnEnabled() As HiddenField
        Dim ctrl As New HiddenField()
        hdnEnabled = ctrl
        ctrl.ID = "hdnEnabled"
        Return ctrl
    End Function

    ''' <summary>
    ''' Panel-level hidden field for a logon name that also starts empty; it is separate from the
    ''' per-row field with the same ID.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhdnLogonName() As HiddenField
        Dim ctrl As New HiddenField()
        hdnLogonName = ctrl
        ctrl.ID = "hdnLogonName"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the confirmation panel; its children, in render order, are a StatusHeader div with
    ''' the help icon and heading, the message label, the Yes and No buttons, and two hidden fields.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlpnlConfirm() As Panel
        Dim ctrl As New Panel()
        pnlConfirm = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlConfirm"
        ' An invisible panel renders none of its children, so its buttons and hidden fields appear
        ' on the page, and post back, only after Visible is set to True.
        ctrl.Visible = False
        Dim helpImage As Image
        Dim headerLocalize As Localize
        Dim messageLabel As Label
        Dim yesButton, noButton As Button
        Dim enabledField, logonNameField As HiddenField
        ' Each AddParsedSubObject call appends a child, so the order of the calls below is the
        ' order of the HTML they produce.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""StatusHeader"">" & vbCrLf & "            "))
        helpImage = __BuildControlImage1()
        parser.AddParsedSubObject(helpImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
        headerLocalize = __BuildControlLocalize15()
        parser.AddParsedSubObject(headerLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        "))
        messageLabel = __BuildControllblMessage()
        parser.AddParsedSubObject(messageLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        yesButton = __BuildControlbtnYes()
        parser.AddParsedSubObject(yesButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        noButton = __BuildControlbtnNo()
        parser.AddParsedSubObject(noButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        enabledField = __BuildControlhdnEnabled()
        parser.AddParsedSubObject(enabledField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        logonNameField = __BuildControlhdnLogonName()
        parser.AddParsedSubObject(logonNameField)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' List header text read from the "Header.Text" resource, rendered inside the itemHeader div.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLocalize9() As Localize
        Dim ctrl As New Localize()
        Localize9 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize9"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Header.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Hint text read from the "Hint.Text" resource, shown between the header and the user list.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLocalize2() As Localize
        Dim ctrl As New Localize()
        Localize2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize2"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Hint.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' The ListView looks up this placeholder through its ItemPlaceholderID, which lvUsers does not
    ''' set, and puts the rendered rows in its place.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        ctrl.TemplateControl = Me
        ctrl.ID = "itemplaceholder"
        Return ctrl
    End Function

    ''' <summary>
    ''' Layout template for lvUsers; it wraps the item placeholder in whitespace and adds no other
    ''' markup around the rows.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(__ctrl As Control)
        Dim holder As PlaceHolder
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        holder = __BuildControl__control3()
        parser.AddParsedSubObject(holder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Per-row status icon, 49 by 49 pixels, whose URL is only filled in when the row is
    ''' data-bound.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As Image
        Dim ctrl As New Image()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgOnline"
        ctrl.Width = New Unit(49.0, UnitType.Pixel)
        ctrl.Height = New Unit(49.0, UnitType.Pixel)
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control6
        Return ctrl
    End Function

    ''' <summary>
    ''' Eval reads the current row's "Enabled" field through the page's data-binding context, which
    ''' exists only while the ListView binds the row; outside binding Eval throws. UserEnabled then
    ''' maps it, so "No" gives the disabled icon.
    ''' </summary>
    Public Sub __DataBinding__control6(sender As Object, e As EventArgs)
        Dim target As Image = CType(sender, Image)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        ' CStr turns Nothing into Nothing, which UserEnabled maps to an empty URL, but it throws
        ' on a DBNull value.
        target.ImageUrl = Convert.ToString(UserEnabled(CStr(Me.Eval("Enabled"))), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Per-row hidden field holding the row's logon name; each row renders its own copy under its
    ''' own naming container.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As HiddenField
        Dim ctrl As New HiddenField()
        ctrl.ID = "hdnLogonName"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control7
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the row's "LogonName" into the hidden field as text under the current culture.
    ''' </summary>
    Public Sub __DataBinding__control7(sender As Object, e As EventArgs)
        Dim target As HiddenField = CType(sender, HiddenField)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.Value = Convert.ToString(Me.Eval("LogonName"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Per-row hidden field holding the row's raw "Enabled" text next to the logon name.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As HiddenField
        Dim ctrl As New HiddenField()
        ctrl.ID = "hdnEnabled"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control8
        Return ctrl
    End Function

    ''' <summary>
    ''' Stores "Enabled" unmapped, so the field holds the data value itself, such as "Yes", and not
    ''' an icon path.
    ''' </summary>
    Public Sub __DataBinding__control8(sender As Object, e As EventArgs)
        Dim target As HiddenField = CType(sender, HiddenField)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.Value = Convert.ToString(Me.Eval("Enabled"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Clickable status area of each row: it wraps the icon and both hidden fields, and posting it
    ''' back raises the ListView's ItemCommand event with the command name "ItemCommand".
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As LinkButton
        Dim ctrl As New LinkButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lnkEnableUser"
        ctrl.CommandName = "ItemCommand"
        ' The icon and the two hidden fields are built as children of the link, so they render
        ' inside its anchor and belong to the same row.
        Dim statusImage As Image = __BuildControl__control6()
        Dim logonNameField, enabledField As HiddenField
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(statusImage)
        logonNameField = __BuildControl__control7()
        parser.AddParsedSubObject(logonNameField)
        enabledField = __BuildControl__control8()
        parser.AddParsedSubObject(enabledField)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption for the logon name, read from the "LogonName.Text" resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As Localize
        Dim ctrl As New Localize()
        ctrl.ID = "Localize10"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("LogonName.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' A DataBoundLiteralControl with one static and one bound string renders the static part first
    ''' and then the bound value, so this writes "&lt;/b&gt; " followed by the logon name.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, "</b> ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control11
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the single bound slot with the row's "LogonName"; slot 0 is the only one allocated.
    ''' </summary>
    Public Sub __DataBind__control11(sender As Object, e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("LogonName"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Header label of a row; with a caption "Logon:" and a logon name "user1" it renders
    ''' "&lt;b&gt;Logon:&lt;/b&gt; user1" inside a span, so only the caption is bold.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label12"
        Dim captionLocalize As Localize
        Dim valueLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        captionLocalize = __BuildControl__control10()
        parser.AddParsedSubObject(captionLocalize)
        valueLiteral = __BuildControl__control11()
        parser.AddParsedSubObject(valueLiteral)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption for the first name, read from the "FirstName.Text" resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As Localize
        Dim ctrl As New Localize()
        ctrl.ID = "Localize3"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("FirstName.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Same static-then-bound layout as __BuildControl__control11; the static text " &lt;/b&gt;"
    ''' closes the bold caption before the value.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, " </b>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control14
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the bound slot with the row's "FirstName".
    ''' </summary>
    Public Sub __DataBind__control14(sender As Object, e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("FirstName"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the first-name label the same way as the logon-name label: "&lt;b&gt;", caption, then
    ''' the bound literal.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label51"
        Dim captionLocalize As Localize
        Dim valueLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        captionLocalize = __BuildControl__control13()
        parser.AddParsedSubObject(captionLocalize)
        valueLiteral = __BuildControl__control14()
        parser.AddParsedSubObject(valueLiteral)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption for the last name, read from the "LastName.Text" resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As Localize
        Dim ctrl As New Localize()
        ctrl.ID = "Localize4"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("LastName.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Closes the bold caption and is followed by the row's last name at bind time.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, " </b>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control17
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the bound slot with the row's "LastName".
    ''' </summary>
    Public Sub __DataBind__control17(sender As Object, e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("LastName"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Last-name label; its opening "&lt;b&gt; " carries a trailing space before the caption.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        Dim captionLocalize As Localize
        Dim valueLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b> "))
        captionLocalize = __BuildControl__control16()
        parser.AddParsedSubObject(captionLocalize)
        valueLiteral = __BuildControl__control17()
        parser.AddParsedSubObject(valueLiteral)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption for the password strength, read from the "PasswordStrength.Text" resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As Localize
        Dim ctrl As New Localize()
        ctrl.ID = "Localize5"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("PasswordStrength.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Closes the bold caption and is followed by the row's password strength at bind time.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, " </b>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control20
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the bound slot with the row's "PasswordStrength" as text under the current culture.
    ''' </summary>
    Public Sub __DataBind__control20(sender As Object, e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("PasswordStrength"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Password-strength label, composed like the other row labels.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label4"
        Dim captionLocalize As Localize
        Dim valueLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        captionLocalize = __BuildControl__control19()
        parser.AddParsedSubObject(captionLocalize)
        valueLiteral = __BuildControl__control20()
        parser.AddParsedSubObject(valueLiteral)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption for the enabled state, read from the "Enabled.Text" resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As Localize
        Dim ctrl As New Localize()
        ctrl.ID = "Localize6"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Enabled.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Closes the bold caption and is followed by the row's enabled text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, " </b>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control23
        Return ctrl
    End Function

    ''' <summary>
    ''' Shows the raw "Enabled" value as text; the icon for the same field is chosen separately
    ''' through UserEnabled.
    ''' </summary>
    Public Sub __DataBind__control23(sender As Object, e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Enabled"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Enabled-state label, composed like the other row labels.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        Dim captionLocalize As Localize
        Dim valueLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        captionLocalize = __BuildControl__control22()
        parser.AddParsedSubObject(captionLocalize)
        valueLiteral = __BuildControl__control23()
        parser.AddParsedSubObject(valueLiteral)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption for remote access, read from the "RemoteAllowed.Text" resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As Localize
        Dim ctrl As New Localize()
        ctrl.ID = "Localize8"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("RemoteAllowed.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Closes the bold caption and is followed by the row's remote-access value.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(1, 1)
        ctrl.SetStaticString(0, " </b>")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control26
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the bound slot with the row's "RemoteAllowed".
    ''' </summary>
    Public Sub __DataBind__control26(sender As Object, e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("RemoteAllowed"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Remote-access label, composed like the other row labels.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label6"
        Dim captionLocalize As Localize
        Dim valueLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("<b>"))
        captionLocalize = __BuildControl__control25()
        parser.AddParsedSubObject(captionLocalize)
        valueLiteral = __BuildControl__control26()
        parser.AddParsedSubObject(valueLiteral)
        Return ctrl
    End Function

    ''' <summary>
    ''' Item template: it runs once for each data item, so every row gets a new set of controls. The
    ''' status link goes in a UserImage div, the logon header in UserHeader, and the five status
    ''' labels in UserStatus. There are breaks after last name, enabled and remote, and a clear div
    ''' ends the row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(__ctrl As Control)
        Dim enableLink As LinkButton
        Dim logonNameLabel, firstNameLabel, lastNameLabel, passwordLabel, enabledLabel, remoteLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div>" & vbCrLf & "                <div class=""UserImage"">" & vbCrLf & "                        "))
        enableLink = __BuildControl__control5()
        parser.AddParsedSubObject(enableLink)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                </div>" & vbCrLf & "                <div class=""UserContent"">" & vbCrLf & "                    <div class=""UserHeader"">"))
        logonNameLabel = __BuildControl__control9()
        parser.AddParsedSubObject(logonNameLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                    <div class=""UserStatus"">" & vbCrLf & "                        "))
        firstNameLabel = __BuildControl__control12()
        parser.AddParsedSubObject(firstNameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        lastNameLabel = __BuildControl__control15()
        parser.AddParsedSubObject(lastNameLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        "))
        passwordLabel = __BuildControl__control18()
        parser.AddParsedSubObject(passwordLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        enabledLabel = __BuildControl__control21()
        parser.AddParsedSubObject(enabledLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        "))
        remoteLabel = __BuildControl__control24()
        parser.AddParsedSubObject(remoteLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                     </div>" & vbCrLf & "                </div> " & vbCrLf & "                <div class=""clear""></div> " & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Message text read from the "NoUsers.Text" resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As Localize
        Dim ctrl As New Localize()
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize7"
        ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("NoUsers.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Template the ListView shows in place of the layout when its data source has no items.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control27(__ctrl As Control)
        Dim emptyLocalize As Localize
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        emptyLocalize = __BuildControl__control28()
        parser.AddParsedSubObject(emptyLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Builds the user list and assigns its layout, item and empty-data templates; the data source
    ''' is not set here.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControllvUsers() As ListView
        Dim ctrl As New ListView()
        lvUsers = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        ' The item template is bindable but has no method for pulling values back out, so rows
        ' support one-way Eval binding only.
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4), Nothing)
        ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control27))
        ctrl.ID = "lvUsers"
        Return ctrl
    End Function

    ''' <summary>
    ''' Content for the "cphBody" placeholder, in render order: confirmation panel, header div,
    ''' hint, two line breaks, then the user list.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent3(__ctrl As Control)
        Dim confirmPanel As Panel
        Dim headerLocalize, hintLocalize As Localize
        Dim usersList As ListView
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        confirmPanel = __BuildControlpnlConfirm()
        parser.AddParsedSubObject(confirmPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    <div class=""itemHeader"">"))
        headerLocalize = __BuildControlLocalize9()
        parser.AddParsedSubObject(headerLocalize)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    " & vbCrLf & vbCrLf & "    "))
        hintLocalize = __BuildControlLocalize2()
        parser.AddParsedSubObject(hintLocalize)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <br /> <br />" & vbCrLf & "    "))
        usersList = __BuildControllvUsers()
        parser.AddParsedSubObject(usersList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the page title and master page, then registers each content template under the ID of
    ''' the placeholder it fills in the master page.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(__ctrl As users_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/P80.master"
        ' Runs before any template executes, so the culture-dependent resource lookups and
        ' conversions in the templates see whatever culture it sets.
        InitializeCulture()
        ' Each name passed to AddContentTemplate must match a ContentPlaceHolder ID in
        ' ~/P80.master; the builders run when the master page creates its content.
        AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        AddContentTemplate("cphRefresh", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        AddContentTemplate("title", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent4)))
        AddContentTemplate("cphBody", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent3)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so form, query string and cookie values that look like
        ' markup raise HttpRequestValidationException when they are read.
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns the same fixed value for every instance of this page type.
        Return -858127219
    End Function

    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
