' Builds the notifications page's control tree in code. It points the page at a master page, fills
' four of that master's content regions with templates, and gives the lvNotifications list view a
' layout template, an item template and an empty-data template. Each item shows a severity and a
' header/description line inside spans whose CSS class comes from NotifyText, set during data
' binding through Eval on the current item. Captions read their text from local resources in the
' current culture. FrameworkInitialize runs BuildControlTree, then registers the file dependencies
' that the constructor gathers once.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class notifications_aspx
        Inherits Global.Notifications

        ''' <summary>
        ''' Shared by all instances, so only the first page constructed builds the dependency list;
        ''' later pages reuse fileDependencies.
        ''' </summary>
        Private Shared initialized As Boolean
        ''' <summary>
        ''' Wrapped form of the four dependency paths, passed to AddWrappedFileDependencies in
        ''' FrameworkInitialize for every instance.
        ''' </summary>
        Private Shared fileDependencies As Object

#Region "************ OTHER FUNCTIONS AND SUBS **************"

        ''' <summary>
        ''' Maps a severity number to a CSS class name. The string cases are compared numerically
        ''' with i, so 1 gives notifyHealthy, 2 gives notifyWarning, and any other value, such as 0
        ''' or 3, gives notifyError.
        ''' </summary>
        Public Function NotifyText(ByVal i As Integer) As String
            Select Case i
                Case "1"
                    Return "notifyHealthy"
                Case "2"
                    Return "notifyWarning"
                Case Else
                    Return "notifyError"
            End Select
        End Function
#End Region

        ''' <summary>
        ''' Sets the virtual path on every instance, but only the first instance builds the
        ''' dependency list, which covers the page markup, its code file, the master page and the
        ''' master's code file.
        ''' </summary>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Notifications.aspx"
            If Not initialized Then
                Dim dependencies(3) As String
                dependencies(0) = "~/Notifications.aspx"
                dependencies(1) = "~/P80.master"
                dependencies(2) = "~/P80.master.vb"
                dependencies(3) = "~/Notifications.aspx.vb"
                fileDependencies = GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            ' This sits outside the initialized check, so every page instance sets the script
            ' timeout, not only the first.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops name-based wiring of page events, so Page_Load and Page_PreInit in
        ''' the base class run only through their Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Private Sub BuildHeadContent(ByVal ctrl As Control)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        End Sub

        ''' <summary>
        ''' The cphRefresh region receives only a line break.
        ''' </summary>
        Private Sub BuildRefreshContent(ByVal ctrl As Control)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' The title text comes from the PageTitle.Text local resource for the current culture; the
        ''' control gets no ID.
        ''' </summary>
        Private Function BuildPageTitle() As Localize
            Dim pageTitle As New Localize()
            pageTitle.TemplateControl = Me
            pageTitle.Text = Convert.ToString(GetLocalResourceObject("PageTitle.Text"), CultureInfo.CurrentCulture)
            Return pageTitle
        End Function

        Private Sub BuildTitleContent(ByVal ctrl As Control)
            Dim pageTitle As Localize
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            pageTitle = BuildPageTitle()
            parser.AddParsedSubObject(pageTitle)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Also stores the control in the Localize1 field, so the base class can reach the header
        ''' through that field.
        ''' </summary>
        Private Function BuildLocalize1() As Localize
            Dim header As New Localize()
            Localize1 = header
            header.TemplateControl = Me
            header.ID = "Localize1"
            header.Text = Convert.ToString(GetLocalResourceObject("Header.Text"), CultureInfo.CurrentCulture)
            Return header
        End Function

        ''' <summary>
        ''' The ListView renders its items where this placeholder stands in the layout template.
        ''' </summary>
        Private Function BuildItemPlaceholder() As PlaceHolder
            Dim placeholder As New PlaceHolder()
            placeholder.TemplateControl = Me
            placeholder.ID = "itemplaceholder"
            Return placeholder
        End Function

        Private Sub BuildLayoutTemplate(ByVal ctrl As Control)
            Dim placeholder As PlaceHolder
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            placeholder = BuildItemPlaceholder()
            parser.AddParsedSubObject(placeholder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' Holds two static strings with one bound slot between them, rendered as static, bound,
        ''' static. After binding, severity 2 renders as a line break followed by &lt;span
        ''' class='notifyWarning'&gt;.
        ''' </summary>
        Private Function BuildSeverityClassOpen() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "            <span class='")
            literal.SetStaticString(1, "'>")
            AddHandler literal.DataBinding, AddressOf BindSeverityClassOpen
            Return literal
        End Function

        Public Sub BindSeverityClassOpen(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' The class is recomputed for each bound item; CInt throws if Severity is DBNull or
            ' not numeric.
            literal.SetDataBoundString(0, Convert.ToString(NotifyText(CInt(Eval("Severity"))), CultureInfo.CurrentCulture))
        End Sub

        Private Function BuildSeverityCaption() As Localize
            Dim caption As New Localize()
            caption.TemplateControl = Me
            caption.Text = Convert.ToString(GetLocalResourceObject("Severity.Text"), CultureInfo.CurrentCulture)
            Return caption
        End Function

        ''' <summary>
        ''' The theme skin is applied before the ID is set; the text stays empty until data binding.
        ''' </summary>
        Private Function BuildLabel5() As Label
            Dim severityLabel As New Label()
            severityLabel.TemplateControl = Me
            severityLabel.ApplyStyleSheetSkin(Me)
            severityLabel.ID = "Label5"
            AddHandler severityLabel.DataBinding, AddressOf BindLabel5
            Return severityLabel
        End Function

        Public Sub BindLabel5(ByVal sender As Object, ByVal e As EventArgs)
            Dim severityLabel As Label = CType(sender, Label)
            ' Shows the raw Severity value, for example 2, while the surrounding span carries the
            ' mapped class.
            severityLabel.Text = Convert.ToString(Eval("Severity"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Closes the severity span and opens a second span with the same class. For example,
        ''' severity 5 yields &lt;/span&gt; and then &lt;span class='notifyError'&gt;.
        ''' </summary>
        Private Function BuildDescriptionClassOpen() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, "</span>" & vbCrLf & "            <span class='")
            literal.SetStaticString(1, "'>")
            AddHandler literal.DataBinding, AddressOf BindDescriptionClassOpen
            Return literal
        End Function

        Public Sub BindDescriptionClassOpen(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            literal.SetDataBoundString(0, Convert.ToString(NotifyText(CInt(Eval("Severity"))), CultureInfo.CurrentCulture))
        End Sub

        Private Function BuildDescriptionCaption() As Localize
            Dim caption As New Localize()
            caption.TemplateControl = Me
            caption.Text = Convert.ToString(GetLocalResourceObject("Description.Text"), CultureInfo.CurrentCulture)
            Return caption
        End Function

        Private Function BuildLabel1() As Label
            Dim descriptionLabel As New Label()
            descriptionLabel.TemplateControl = Me
            descriptionLabel.ApplyStyleSheetSkin(Me)
            descriptionLabel.ID = "Label1"
            AddHandler descriptionLabel.DataBinding, AddressOf BindLabel1
            Return descriptionLabel
        End Function

        Public Sub BindLabel1(ByVal sender As Object, ByVal e As EventArgs)
            Dim descriptionLabel As Label = CType(sender, Label)
            ' Joins the two fields with a colon and a space, so a TextHeader of Disk and a
            ' TextDescription of Low space give Disk: Low space.
            descriptionLabel.Text = Convert.ToString(Eval("TextHeader") & ": " & Eval("TextDescription"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Produces one item's markup in this order: the severity span with its class, the severity
        ''' caption, a non-breaking space, Label5, a second span holding the description caption and
        ''' closed by &amp;nbsp;&lt;/span&gt;, then Label1 and a line break. Label1 therefore sits
        ''' after the second span, not inside it.
        ''' </summary>
        Private Sub BuildItemTemplate(ByVal ctrl As Control)
            Dim severityClassOpen As DataBoundLiteralControl = BuildSeverityClassOpen()
            Dim severityCaption As Localize
            Dim severityLabel As Label
            Dim descriptionClassOpen As DataBoundLiteralControl
            Dim descriptionCaption As Localize
            Dim descriptionLabel As Label
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(severityClassOpen)
            severityCaption = BuildSeverityCaption()
            parser.AddParsedSubObject(severityCaption)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
            severityLabel = BuildLabel5()
            parser.AddParsedSubObject(severityLabel)
            descriptionClassOpen = BuildDescriptionClassOpen()
            parser.AddParsedSubObject(descriptionClassOpen)
            descriptionCaption = BuildDescriptionCaption()
            parser.AddParsedSubObject(descriptionCaption)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;</span>"))
            descriptionLabel = BuildLabel1()
            parser.AddParsedSubObject(descriptionLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        "))
        End Sub

        Private Function BuildNoNotificationsText() As Localize
            Dim noNotifications As New Localize()
            noNotifications.TemplateControl = Me
            noNotifications.Text = Convert.ToString(GetLocalResourceObject("NoNotifications.Text"), CultureInfo.CurrentCulture)
            Return noNotifications
        End Function

        ''' <summary>
        ''' The list view shows this instead of the layout when the bound source has no items.
        ''' </summary>
        Private Sub BuildEmptyDataTemplate(ByVal ctrl As Control)
            Dim noNotifications As Localize
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
            noNotifications = BuildNoNotificationsText()
            parser.AddParsedSubObject(noNotifications)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' Keeps the instance in lvNotifications so Page_Load in the base class can bind it. Only
        ''' the item template uses the bindable builder, and it is given no method for extracting
        ''' values.
        ''' </summary>
        Private Function BuildLvNotifications() As ListView
            Dim listView As New ListView()
            lvNotifications = listView
            listView.TemplateControl = Me
            listView.ApplyStyleSheetSkin(Me)
            listView.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildLayoutTemplate))
            listView.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildItemTemplate), Nothing)
            listView.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildEmptyDataTemplate))
            listView.ID = "lvNotifications"
            Return listView
        End Function

        ''' <summary>
        ''' Puts the localized header inside an itemHeader div above the list view in the cphBody
        ''' region.
        ''' </summary>
        Private Sub BuildBodyContent(ByVal ctrl As Control)
            Dim header As Localize
            Dim listView As ListView
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""itemHeader"">" & vbCrLf & "            "))
            header = BuildLocalize1()
            parser.AddParsedSubObject(header)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   </div>" & vbCrLf & "   "))
            listView = BuildLvNotifications()
            parser.AddParsedSubObject(listView)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' MasterPageFile may only be assigned up to PreInit; this runs from FrameworkInitialize,
        ''' before that event.
        ''' </summary>
        Private Sub BuildControlTree(ByVal ctrl As notifications_aspx)
            ctrl.Title = ""
            ctrl.MasterPageFile = "~/P80.master"
            InitializeCulture()
            AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildHeadContent)))
            AddContentTemplate("cphRefresh", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildRefreshContent)))
            AddContentTemplate("title", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildTitleContent)))
            AddContentTemplate("cphBody", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildBodyContent)))
            Dim parser As IParserAccessor = ctrl
            ' With a master page set, only whitespace may sit outside the content templates, so
            ' these literals hold line breaks only.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs before the page lifecycle events, so the control tree and content templates exist
        ''' before PreInit.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
            AddWrappedFileDependencies(fileDependencies)
            ' Turns on request validation, so form, query string and cookie values are checked
            ' when they are read.
            Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return 2145508723
        End Function

        ''' <summary>
        ''' Delegates to the base Page, which calls FrameworkInitialize and then runs the lifecycle.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
