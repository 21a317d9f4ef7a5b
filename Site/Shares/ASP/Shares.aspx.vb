' Builds the controls of an ASP.NET page that shows current share connections and the shared
' folders, placed inside the master page set in __BuildControlTree. FrameworkInitialize starts the
' build. __BuildControlTree registers one content template per master placeholder. The body
' template creates a header, the lvShareConnections ListView, a size checkbox bound to session
' state, and the lvShares ListView. Each ListView row is built from its item template, and
' DataBinding handlers fill each row's values with Eval on the current data item. FolderImage maps
' a share's name and description to an icon path for the lvShares rows, and the two Shared fields
' hold a file-dependency list that the first constructed instance computes and every later
' instance reuses.
Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class that inherits the code-behind class Shares, so the fields it assigns (Localize1,
''' lvShares, chkSharedSize and others) and the handler chkSharedSize_CheckedChanged must exist
''' there with matching types.
''' </summary>
<CompilerGlobalScope()> _
Public Class shares_aspx
Inherits Global.Shares

    ''' <summary>
    ''' Set once by the first constructor call so the dependency list below is built only once per
    ''' application domain.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Wrapped form of the file dependency list, shared by all instances and handed to
    ''' AddWrappedFileDependencies in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Returns the relative URL of a folder icon for a share. A known share name wins first;
    ''' otherwise a description containing "Personal" selects the documents icon, and any other
    ''' share gets the plain folder icon.
    ''' </summary>
    Function FolderImage(ByVal Name As String, ByVal Description As String) As String
        ' Case matching compares the whole name, so "Music" selects the music icon while "My
        ' Music" falls through to Case Else.
        Select Case Name
            Case "Music" : FolderImage = ".\images\folders\black folder music.png"
            Case "Photos" : FolderImage = ".\images\folders\black folder pictures.png"
            Case "Public" : FolderImage = ".\images\folders\black folder web.png"
            Case "Downloads" : FolderImage = ".\images\folders\black folder downloads.png"
            Case "Documents" : FolderImage = ".\images\folders\black folder documents.png"
            ' Recorded TV and Videos both map to the same desktop icon.
            Case "Recorded TV" : FolderImage = ".\images\folders\black folder desktop.png"
            Case "Videos" : FolderImage = ".\images\folders\black folder desktop.png"
            Case "Software" : FolderImage = ".\images\folders\black folder projects.png"
            ' Example: Name "Backup" with Description "Personal files" gives the documents icon;
            ' Name "Backup" with an empty or Nothing description gives black folder.png, because
            ' InStr returns 0 when the text is not found or the string is empty.
            Case Else
                If InStr(Description, "Personal") > 0 Then
                    FolderImage = ".\images\folders\black folder documents.png"
                Else
                    FolderImage = ".\images\folders\black folder.png"
                End If
        End Select
        ' The function name was assigned on every branch above, so this returns the chosen path;
        ' no branch leaves it unset.
        Return FolderImage
    End Function

    ''' <summary>
    ''' Sets the page's virtual path, builds the shared dependency list on first use, and raises the
    ''' request's script timeout for every instance.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Shares.aspx"
        If Not __initialized Then
            ' Four slots, indexes 0 to 3, one per file listed below: the page, the master page,
            ' and their code files.
            Dim dependencies As String() = New String(3) {}
            dependencies(0) = "~/Shares.aspx"
            dependencies(1) = "~/P80.master"
            dependencies(2) = "~/P80.master.vb"
            dependencies(3) = "~/Shares.aspx.vb"
            ' The wrapped list is stored in the Shared field so later instances skip this block.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Server.ScriptTimeout is measured in seconds and is set on every request this page
        ' handles, not only the first.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means Page_Load and similar methods are not wired up by name, so any page
    ''' event handling must be attached explicitly, as the AddHandler calls in this class do.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Content for the master's "head" placeholder: only whitespace, so this page adds nothing to
    ''' the head.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlHeader(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
    End Sub

    ''' <summary>
    ''' Content for the "cphRefresh" placeholder is empty, which replaces whatever default content
    ''' the master has there with nothing.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlRefresh(ByVal __ctrl As Control)
    End Sub

    ''' <summary>
    ''' Creates the page-title text, stores it in the Localize1 field, and reads its text from the
    ''' page's local resources under the key PageTitle.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLocalize1() As Localize
        Dim __ctrl As Localize = New Localize()
        Me.Localize1 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Localize1"
        ' GetLocalResourceObject is looked up with the UI culture in effect, so the text follows
        ' the culture set by InitializeCulture; a missing key gives Nothing, which
        ' Convert.ToString turns into an empty string.
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("PageTitle.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Content for the "title" placeholder: the localized page title from Localize1 surrounded by
    ''' line breaks.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlPageTitle(ByVal __ctrl As Control)
        Dim __ctrl1 As Localize
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        __ctrl1 = Me.__BuildControlLocalize1()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Section heading above the connections list, stored in Localize2 and read from the
    ''' Header.Text resource.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLocalize2() As Localize
        Dim __ctrl As Localize = New Localize()
        Me.Localize2 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Localize2"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Header.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Placeholder inside the connections layout that ListView replaces with one item per data row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As PlaceHolder
        Dim __ctrl As PlaceHolder = New PlaceHolder()
        __ctrl.TemplateControl = Me
        ' ListView finds this control through its ItemPlaceholderID, so the ID must match that
        ' setting or the ListView cannot place its items.
        __ctrl.ID = "itemplaceholder"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Layout template for lvShareConnections: only whitespace around the item placeholder, so rows
    ''' render without a wrapping element.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim __ctrl1 As PlaceHolder
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        __ctrl1 = Me.__BuildControl__control3()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Caption for the share name in a connection row, from ShareName.Text; it sets no
    ''' TemplateControl and is only added as a child of Label5.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize3"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ShareName.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Produces the bound part of the share-name line; its DataBinding handler sets the text once
    ''' the row is bound.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As DataBoundLiteralControl
        ' One static string and one data-bound string; at render time static slot 0 is written
        ' before bound slot 0.
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ' Closes the bold caption, so Label5 renders "<b>" + caption + " </b>" + value; with
        ' ShareName "Music" the output is "<b>[ShareName.Text] </b>Music".
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control7
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the bound slot from the ShareName field of the current row. Eval reads from the data
    ''' item currently being bound, so this only works while a ListView item is binding.
    ''' </summary>
    Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The cast throws unless the control sits directly in a ListViewDataItem, which holds
        ' because it is only built inside the lvShareConnections item template.
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        ' Convert.ToString with the current culture formats non-string fields such as numbers for
        ' the user's locale.
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("ShareName"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Label grouping a bold caption and the bound share name; skin settings are applied before the
    ''' ID and children are set.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label5"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        ' Opens the bold tag that control7's static " </b>" closes, so the caption and the tag
        ' must stay in this order.
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control6()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control7()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the machine line, from MachineIPAddress.Text; the bound value next to it comes
    ''' from the MachineName field.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize4"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("MachineIPAddress.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control10
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the MachineName field of the current connection into the machine line.
    ''' </summary>
    Public Sub __DataBind__control10(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("MachineName"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Label2 renders "&lt;b&gt;" + machine caption + " &lt;/b&gt;" + machine name, following the
    ''' same three-part pattern as Label5.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label2"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control9()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control10()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the open-file count, from NumberofFiles.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize5"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("NumberofFiles.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control13
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes NumberOfFiles for the current connection; a numeric field is formatted with the
    ''' current culture, so for example 1234 may render with a culture-specific separator.
    ''' </summary>
    Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("NumberOfFiles"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Label3 holds the file-count caption and value.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label3"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control12()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control13()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the connected user, from UserName.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize6"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("UserName.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control16
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the UserName field of the current connection row.
    ''' </summary>
    Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("UserName"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Label4 holds the user caption and value.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label4"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control15()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control16()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Item template for lvShareConnections: one ShareStatus div per connection with four label
    ''' lines, share name, machine, file count and user.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As Control)
        Dim __ctrl1, __ctrl2, __ctrl3, __ctrl4 As Label
        Dim __parser As IParserAccessor = __ctrl
        ' Markup and controls are added in render order, so moving an AddParsedSubObject call
        ' moves that piece of output.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""ShareStatus"">" & vbCrLf & "                "))
        __ctrl1 = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                "))
        __ctrl2 = Me.__BuildControl__control8()
        __parser.AddParsedSubObject(__ctrl2)
        ' No <br /> here, unlike the other separators, so the machine line and the file-count line
        ' render on the same line.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        __ctrl3 = Me.__BuildControl__control11()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                "))
        __ctrl4 = Me.__BuildControl__control14()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Message shown when there are no connections, from NoFilesOpen.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Localize7"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("NoFilesOpen.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    ''' <summary>
    ''' EmptyDataTemplate body for lvShareConnections: just the no-files message.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        Dim __ctrl1 As Localize
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
        __ctrl1 = Me.__BuildControl__control18()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Creates the connections ListView and assigns it to lvShareConnections so the code-behind can
    ''' bind it. Templates are builder delegates, run later for each instance ListView creates.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControllvShareConnections() As ListView
        Dim __ctrl As ListView = New ListView()
        Me.lvShareConnections = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        ' Layout is built once per bind and must contain the item placeholder from control3.
        __ctrl.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ' Bindable builder with no value extractor, so rows display data but return no two-way
        ' bound values.
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4), Nothing)
        ' Shown instead of the layout and items when the bound data source yields no rows.
        __ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
        __ctrl.ID = "lvShareConnections"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Heading above the shared-folder list, stored in Localize8 from SharedFolderHeader.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLocalize8() As Localize
        Dim __ctrl As Localize = New Localize()
        Me.Localize8 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Localize8"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("SharedFolderHeader.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption next to the size checkbox, stored in Localize9 from CalculateSizeofShares.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLocalize9() As Localize
        Dim __ctrl As Localize = New Localize()
        Me.Localize9 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Localize9"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CalculateSizeofShares.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Checkbox stored in chkSharedSize. Its checked state comes from session on data binding, and
    ''' a change posts back to chkSharedSize_CheckedChanged.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlchkSharedSize() As CheckBox
        Dim __ctrl As CheckBox = New CheckBox()
        Me.chkSharedSize = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "chkSharedSize"
        ' Places the checkbox's own text to the left of the box.
        __ctrl.TextAlign = TextAlign.Left
        ' Each click submits the form at once, so CheckedChanged is raised on that same postback.
        __ctrl.AutoPostBack = True
        ' This handler only runs when DataBind reaches the checkbox, either directly or through an
        ' ancestor.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBindingchkSharedSize
        AddHandler __ctrl.CheckedChanged, AddressOf Me.chkSharedSize_CheckedChanged
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets the checkbox from the session value SharedSize each time it is data-bound.
    ''' </summary>
    Public Sub __DataBindingchkSharedSize(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As CheckBox = CType(sender, CheckBox)
        Dim Container As Control = target.BindingContainer
        ' The session entry must exist and its text must convert with CBool, for example "True" or
        ' "False", or this line raises an exception.
        target.Checked = CBool(Session("SharedSize").ToString())
    End Sub

    ''' <summary>
    ''' Item placeholder for lvShares, serving the same role as control3 for the other list.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As PlaceHolder
        Dim __ctrl As PlaceHolder = New PlaceHolder()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "itemplaceholder"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Layout template for lvShares: whitespace around the placeholder only.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control19(ByVal __ctrl As Control)
        Dim __ctrl1 As PlaceHolder
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        __ctrl1 = Me.__BuildControl__control20()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Icon for each share row, fixed at 49 by 49 pixels, with its URL set during data binding.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As Image
        Dim __ctrl As Image = New Image()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgOnline"
        __ctrl.Width = New Unit(49.0R, UnitType.Pixel)
        __ctrl.Height = New Unit(49.0R, UnitType.Pixel)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control22
        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets the icon URL by passing the row's Name and Description fields through FolderImage.
    ''' </summary>
    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Image = CType(sender, Image)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        ' CStr requires both fields to convert to strings; Convert.ToString then passes
        ' FolderImage's result through unchanged.
        target.ImageUrl = Convert.ToString(FolderImage(CStr(Me.Eval("Name")), CStr(Me.Eval("Description"))), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Caption for the share name in a folder row, from ShareNameName.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize10"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ShareNameName.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Bound part of the folder-row header showing the Name field.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ' Trailing space sits after the tag here, so Label12 renders "<b>" + caption + "</b> " +
        ' Name, unlike the " </b>" used on other lines.
        __ctrl.SetStaticString(0, "</b> ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control25
        Return __ctrl
    End Function

    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Name"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Label12 forms the bold header line of each share row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label12"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control24()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control25()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the share description, from ShareDescription.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize11"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ShareDescription.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control28
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the row's Description field, the same field FolderImage checks for "Personal".
    ''' </summary>
    Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Description"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Description line of a share row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        ' Same ID as the connection row's label; each ListView item is a naming container, so the
        ' repeated ID does not collide.
        __ctrl.ID = "Label5"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control27()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control28()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the share path, from SharePath.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize12"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("SharePath.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control31() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control31
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the row's Path field.
    ''' </summary>
    Public Sub __DataBind__control31(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Path"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Path line of a share row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label6"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control30()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control31()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the duplication flag, from ShareIsDuplicated.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize13"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("ShareIsDuplicated.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control34
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes IsDuplicated as text; a Boolean field renders as True or False.
    ''' </summary>
    Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("IsDuplicated"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Duplication line; no &lt;br /&gt; follows it, so it shares a rendered line with the next
    ''' label.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label3"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control33()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control34()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the MediaConnectEnabled.Text resource; its value comes from the
    ''' MediaConnectAvailable field.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control36() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize14"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("MediaConnectEnabled.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control37
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the row's MediaConnectAvailable field.
    ''' </summary>
    Public Sub __DataBind__control37(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("MediaConnectAvailable"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Label1 holds the caption and value for MediaConnectAvailable.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label1"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control36()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control37()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the share size, from Size.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control39() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.ID = "Localize15"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("Size.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control40() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        __ctrl.SetStaticString(0, " </b>")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control40
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes the row's Size field as text; this binding does no unit or number formatting of its
    ''' own.
    ''' </summary>
    Public Sub __DataBind__control40(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Size"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Size line of a share row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control38() As Label
        Dim __ctrl As Label = New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label7"
        Dim __ctrl1 As Localize
        Dim __ctrl2 As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("<b>"))
        __ctrl1 = Me.__BuildControl__control39()
        __parser.AddParsedSubObject(__ctrl1)
        __ctrl2 = Me.__BuildControl__control40()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Item template for lvShares: an icon column, then a content column with a header and five
    ''' status lines, followed by a clearing div so the next row starts below.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control21(ByVal __ctrl As Control)
        Dim __ctrl1 As Image
        Dim __ctrl2, __ctrl3, __ctrl4, __ctrl5, __ctrl6, __ctrl7 As Label
        Dim __parser As IParserAccessor = __ctrl
        ' The ShareImage and ShareContent divs are opened and closed across separate literals, so
        ' the image control must stay between them.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div>" & vbCrLf & "                <div class=""ShareImage"">"))
        __ctrl1 = Me.__BuildControl__control22()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                <div class=""ShareContent"">" & vbCrLf & "                    <div class=""ShareHeader"">"))
        __ctrl2 = Me.__BuildControl__control23()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                    <div class=""ShareStatus"">           " & vbCrLf & "                        "))
        __ctrl3 = Me.__BuildControl__control26()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        "))
        __ctrl4 = Me.__BuildControl__control29()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        "))
        __ctrl5 = Me.__BuildControl__control32()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        __ctrl6 = Me.__BuildControl__control35()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        "))
        __ctrl7 = Me.__BuildControl__control38()
        __parser.AddParsedSubObject(__ctrl7)
        ' Closes the status, content and row divs in one literal; the "clear" div ends the floated
        ' columns before the next item.
        __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    </div>" & vbCrLf & "                </div> " & vbCrLf & "                <div class=""clear""></div> " & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Message shown when there are no shares, from NoWHSShares.Text.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As Localize
        Dim __ctrl As Localize = New Localize()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "Localize16"
        __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("NoWHSShares.Text"), CultureInfo.CurrentCulture)
        Return __ctrl
    End Function

    ''' <summary>
    ''' EmptyDataTemplate body for lvShares: just the no-shares message.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control41(ByVal __ctrl As Control)
        Dim __ctrl1 As Localize
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
        __ctrl1 = Me.__BuildControl__control42()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Creates the shares ListView and assigns it to lvShares; its templates follow the same
    ''' layout, item and empty pattern as lvShareConnections.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControllvShares() As ListView
        Dim __ctrl As ListView = New ListView()
        Me.lvShares = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
        __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control21), Nothing)
        __ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control41))
        __ctrl.ID = "lvShares"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Content for the "cphBody" placeholder. It adds the connections header and list, then the
    ''' shared-folder header with the size checkbox, then the shares list, all in that order.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlBody(ByVal __ctrl As Control)
        Dim __ctrl1 As Localize
        Dim __ctrl2 As ListView
        Dim __ctrl3, __ctrl4 As Localize
        Dim __ctrl5 As CheckBox
        Dim __ctrl6 As ListView
        Dim __parser As IParserAccessor = __ctrl
        ' itemHeader divs wrap each section heading; configTitles wraps the checkbox row.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""itemHeader"">" & vbCrLf & "                "))
        __ctrl1 = Me.__BuildControlLocalize2()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        __ctrl2 = Me.__BuildControllvShareConnections()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""itemHeader"">" & vbCrLf & "        "))
        __ctrl3 = Me.__BuildControlLocalize8()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>    " & vbCrLf & "    <div class=""configTitles"">" & vbCrLf & "        "))
        __ctrl4 = Me.__BuildControlLocalize9()
        __parser.AddParsedSubObject(__ctrl4)
        ' Single spaces separate the caption from the checkbox in the rendered output.
        __parser.AddParsedSubObject(New LiteralControl(" "))
        __ctrl5 = Me.__BuildControlchkSharedSize()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "    </div>" & vbCrLf & "    "))
        __ctrl6 = Me.__BuildControllvShares()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets up the page as a content page of the master and registers one template per master
    ''' placeholder.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As shares_aspx)
        ' Empty title here; any title the page shows comes from the "title" content or is set
        ' elsewhere at run time.
        __ctrl.Title = ""
        ' Content templates below only render if the master declares placeholders with these exact
        ' IDs.
        __ctrl.MasterPageFile = "~/P80.master"
        ' Called before the templates are registered so the page's culture is set before any
        ' localized text is read.
        Me.InitializeCulture()
        ' Templates are builder delegates; the master instantiates them into its placeholders
        ' later, not at this point.
        Me.AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlHeader)))
        Me.AddContentTemplate("cphRefresh", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlRefresh)))
        Me.AddContentTemplate("title", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlPageTitle)))
        Me.AddContentTemplate("cphBody", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlBody)))
        ' Whitespace literals between the Content blocks; they carry no markup.
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Runs early in the page life cycle: base setup first, then the control tree, then the file
    ''' dependencies and input validation.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization must run before the tree is built, because building relies on page
        ' state the base sets up.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        ' Attaches the list built in the constructor so the page is tied to the four listed files.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, which is applied when the request collections are read
        ' later.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed integer for this page type; the page framework reads it through this
    ''' override.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1681427354
    End Function

    ''' <summary>
    ''' Passes the request straight to the base implementation, which runs the full page life cycle
    ''' including FrameworkInitialize.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
