' Builds the Drives page's controls at run time and turns each disk's status, bus and role strings
' into an image path and a CSS class. The constructor wraps the page's file dependencies once per
' type and keeps them in shared fields. FrameworkInitialize then attaches them to each instance
' after BuildControlTree has set the master page and registered four content templates. The body
' template holds a ListView whose item template is built again for every data item. Its image and
' literals fill themselves in DataBinding handlers that call Eval on the current item and the
' helper functions at the top of the class, once Page_Load in the base class binds the data.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Extends Drives, so the base class's protected fields Localize8, Localize1 and lvGetDisks are
    ''' assigned here as the matching controls are built.
    ''' </summary>
    Public Class drives_aspx
        Inherits Global.Drives

        ''' <summary>
        ''' Set after the first constructor run, so the dependency list is wrapped once and then
        ''' shared by every later instance of the page.
        ''' </summary>
        Private Shared initialized As Boolean
        ''' <summary>
        ''' Wrapped dependency list that FrameworkInitialize adds to each instance; it stays Nothing
        ''' until a constructor has run.
        ''' </summary>
        Private Shared fileDependencies As Object

        ''' <summary>
        ''' Picks a machine picture from a flag and a description. i = 1 means online and any other
        ''' value means offline. "Laptop" selects the laptop picture, while "Desktop" or any other
        ''' text falls back to the PC picture, so Online(0, "Server") gives PC-offline.
        ''' </summary>
        Function Online(ByVal i As Integer, ByVal Description As String) As String
            If i = 1 Then
                Select Case Description
                    Case Is = "Desktop"
                        Return ".\images\PC-online.jpg"
                    Case Is = "Laptop"
                        Return ".\images\Laptop-online.jpg"
                    Case Else
                        Return ".\images\PC-online.jpg"

                End Select
            Else
                Select Case Description
                    Case Is = "Desktop"
                        Return ".\images\PC-offline.jpg"
                    Case Is = "Laptop"
                        Return ".\images\Laptop-offline.jpg"
                    Case Else
                        Return ".\images\PC-offline.jpg"

                End Select
            End If
        End Function
        ''' <summary>
        ''' Uses the same i = 1 test as Online but returns only the word, so 0, 2 or a negative
        ''' value all give "offline".
        ''' </summary>
        Function OnlineText(ByVal i As Integer) As String
            If i = 1 Then
                Return "online"
            Else
                Return "offline"
            End If
        End Function
        ''' <summary>
        ''' Chooses the disk picture for DiskImage_DataBinding. Only the exact status "Healthy"
        ''' counts as good, and any other text takes the error branch. USB gets its own pictures and
        ''' every other bus, listed or not, gets the hard-disk ones.
        ''' </summary>
        Function HDImage(ByVal Status As String, ByVal Bus As String, ByVal role As String) As String
            If Status = "Healthy" Then
                Select Case Bus
                    Case Is = "SCSI", "FireWire", "IDE", "SATA", "ATA", "Unknown"
                        If role = "System Disk" Then 'if the disk is the system disk use the HD-os image if not the HD-ok(no alarms and lights! usually the disk husk for the server
                            Return ".\images\hd-os.jpg"
                        Else
                            Return ".\images\HD-OK.jpg"

                        End If

                    Case Is = "USB"
                        Return ".\images\USB-OK.jpg"
                    ' Role is checked only in the listed-bus case, so a healthy disk on an
                    ' unlisted bus gets HD-OK even as system disk: ("Healthy", "SAS", "System
                    ' Disk") yields HD-OK.
                    Case Else
                        Return ".\images\HD-OK.jpg"
                End Select    'ok
            Else
                ' The unhealthy path ignores the role, so a failing system disk shows the same
                ' error picture as any other non-USB disk.
                Select Case Bus
                    Case Is = "SCSI", "FireWire", "IDE", "SATA", "ATA", "Unknown"
                        Return ".\images\HD-error.jpg"
                    Case Is = "USB"
                        Return ".\images\USB-error.jpg"
                    Case Else
                        Return ".\images\HD-error.jpg" 'this is the defalt for not working for internal
                End Select 'error
            End If

        End Function
        ''' <summary>
        ''' Returns the CSS class that BuildStatusLiteral writes into the status span. The "Healthy"
        ''' test matches HDImage's, so the text style and the picture agree.
        ''' </summary>
        Function HDHealthText(ByVal Status As String) As String
            If Status = "Healthy" Then
                Return "serverhealthok"
            Else
                Return "serverhealthbad"
            End If
        End Function

        ''' <summary>
        ''' Sets the page's app-relative path and, on the first construction only, wraps the four
        ''' paths the page depends on.
        ''' </summary>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Drives.aspx"
            If Not initialized Then
                Dim dependencies(3) As String
                dependencies(0) = "~/Drives.aspx"
                dependencies(1) = "~/P80.master"
                dependencies(2) = "~/P80.master.vb"
                dependencies(3) = "~/Drives.aspx.vb"
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            ' Sits outside the initialized check, so it runs on every construction rather than
            ' only the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off wiring of handlers by method name, so only handlers attached
        ''' explicitly run, such as the Handles clauses in Drives.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Fills the "head" region with a single line break; BuildRefreshContent does the same for
        ''' "cphRefresh".
        ''' </summary>
        Private Sub BuildHeadContent(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        Private Sub BuildRefreshContent(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Creates the localized title and stores it in the base class's Localize8 field. Its text
        ''' is the local resource "PageTitle.Text", converted with the current culture.
        ''' </summary>
        Private Function BuildPageTitle() As Localize
            Dim titleLocalize As New Localize()
            Localize8 = titleLocalize
            titleLocalize.TemplateControl = Me
            titleLocalize.ID = "Localize8"
            titleLocalize.Text = Convert.ToString(Me.GetLocalResourceObject("PageTitle.Text"), CultureInfo.CurrentCulture)
            Return titleLocalize
        End Function

        ''' <summary>
        ''' Controls render in the order they are added, so the title region is whitespace, then the
        ''' title, then a trailing line break.
        ''' </summary>
        Private Sub BuildTitleContent(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "   "))
            parser.AddParsedSubObject(BuildPageTitle())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Heading shown above the disk list, stored in Localize1 and read from "Header.Text".
        ''' </summary>
        Private Function BuildHeader() As Localize
            Dim headerLocalize As New Localize()
            Localize1 = headerLocalize
            headerLocalize.TemplateControl = Me
            headerLocalize.ID = "Localize1"
            headerLocalize.Text = Convert.ToString(Me.GetLocalResourceObject("Header.Text"), CultureInfo.CurrentCulture)
            Return headerLocalize
        End Function

        ''' <summary>
        ''' Layout for the ListView. The PlaceHolder marks where item controls are inserted, and
        ''' ListView finds it by ID, so this ID must stay in step with the list's item placeholder
        ''' ID.
        ''' </summary>
        Private Sub BuildLayoutTemplate(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim itemPlaceHolder As New PlaceHolder()
            itemPlaceHolder.TemplateControl = Me
            itemPlaceHolder.ID = "itemplaceholder"
            parser.AddParsedSubObject(itemPlaceHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' Each item gets its own image, but its URL is set only when that item is data bound.
        ''' </summary>
        Private Function BuildDiskImage() As Image
            Dim diskImage As New Image()
            diskImage.TemplateControl = Me
            diskImage.ApplyStyleSheetSkin(Me)
            diskImage.ID = "imgOnline"
            AddHandler diskImage.DataBinding, AddressOf DiskImage_DataBinding
            Return diskImage
        End Function

        ''' <summary>
        ''' Eval reads the current ListView item, so this works only during a binding pass, and the
        ''' bound item must expose StatusText, BusType and Role.
        ''' </summary>
        Private Sub DiskImage_DataBinding(ByVal sender As Object, ByVal e As EventArgs)
            Dim diskImage As Image = CType(sender, Image)
            diskImage.ImageUrl = HDImage(CStr(Me.Eval("StatusText")), CStr(Me.Eval("BusType")), CStr(Me.Eval("Role")))
        End Sub

        ''' <summary>
        ''' Caption text for one field, read from the page resources under resourceKey in the
        ''' current culture.
        ''' </summary>
        Private Function BuildFieldLocalize(ByVal localizeId As String, ByVal resourceKey As String) As Localize
            Dim fieldLocalize As New Localize()
            fieldLocalize.ID = localizeId
            fieldLocalize.Text = Convert.ToString(Me.GetLocalResourceObject(resourceKey), CultureInfo.CurrentCulture)
            Return fieldLocalize
        End Function

        ''' <summary>
        ''' Literal with one static part and one bound part, rendered as staticText followed by
        ''' Eval(dataField). The lambda captures dataField, so each literal keeps its own field
        ''' name. For example, ("&lt;/b&gt; ", "Role") renders "&lt;/b&gt; System Disk" for that
        ''' role.
        ''' </summary>
        Private Function BuildFieldLiteral(ByVal staticText As String, ByVal dataField As String) As DataBoundLiteralControl
            Dim fieldLiteral As New DataBoundLiteralControl(1, 1)
            fieldLiteral.SetStaticString(0, staticText)
            AddHandler fieldLiteral.DataBinding, Sub(sender As Object, e As EventArgs)
                                                     Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
                                                     boundLiteral.SetDataBoundString(0, Convert.ToString(Me.Eval(dataField), CultureInfo.CurrentCulture))
                                                 End Sub
            Return fieldLiteral
        End Function

        ''' <summary>
        ''' Three static strings alternate with two bound ones: static0, bound0, static1, bound1,
        ''' static2. For status "Healthy" this renders &lt;/b&gt; &lt;span
        ''' class='serverhealthok'&gt;Healthy&lt;/span&gt;, so the class comes from HDHealthText and
        ''' the visible text is the raw status.
        ''' </summary>
        Private Function BuildStatusLiteral() As DataBoundLiteralControl
            Dim statusLiteral As New DataBoundLiteralControl(3, 2)
            statusLiteral.SetStaticString(0, "</b> <span class='")
            statusLiteral.SetStaticString(1, "'>")
            statusLiteral.SetStaticString(2, "</span>")
            AddHandler statusLiteral.DataBinding, Sub(sender As Object, e As EventArgs)
                                                      Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
                                                      boundLiteral.SetDataBoundString(0, HDHealthText(CStr(Me.Eval("StatusText"))))
                                                      boundLiteral.SetDataBoundString(1, Convert.ToString(Me.Eval("StatusText"), CultureInfo.CurrentCulture))
                                                  End Sub
            Return statusLiteral
        End Function

        ''' <summary>
        ''' Uses the same alternation for a value and its percentage. For example, FreeSpace "20 GB"
        ''' with PercentFree 40 renders &lt;/b&gt; 20 GB - (40%).
        ''' </summary>
        Private Function BuildPercentLiteral(ByVal valueField As String, ByVal percentField As String) As DataBoundLiteralControl
            Dim percentLiteral As New DataBoundLiteralControl(3, 2)
            percentLiteral.SetStaticString(0, "</b> ")
            percentLiteral.SetStaticString(1, " - (")
            percentLiteral.SetStaticString(2, "%)")
            AddHandler percentLiteral.DataBinding, Sub(sender As Object, e As EventArgs)
                                                       Dim boundLiteral As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
                                                       boundLiteral.SetDataBoundString(0, Convert.ToString(Me.Eval(valueField), CultureInfo.CurrentCulture))
                                                       boundLiteral.SetDataBoundString(1, Convert.ToString(Me.Eval(percentField), CultureInfo.CurrentCulture))
                                                   End Sub
            Return percentLiteral
        End Function

        ''' <summary>
        ''' Wraps caption and value in one Label: "&lt;b&gt;", then the caption, then the value
        ''' literal, whose leading "&lt;/b&gt;" closes the bold. The caption is therefore bold and
        ''' the value is not. The caller passes a new literal on each call, so each item gets its
        ''' own controls.
        ''' </summary>
        Private Function BuildFieldLabel(ByVal labelId As String, ByVal localizeId As String, ByVal resourceKey As String, ByVal valueLiteral As DataBoundLiteralControl) As Label
            Dim fieldLabel As New Label()
            fieldLabel.TemplateControl = Me
            fieldLabel.ApplyStyleSheetSkin(Me)
            fieldLabel.ID = labelId
            Dim parser As IParserAccessor = fieldLabel
            parser.AddParsedSubObject(New LiteralControl("<b>"))
            parser.AddParsedSubObject(BuildFieldLocalize(localizeId, resourceKey))
            parser.AddParsedSubObject(valueLiteral)
            Return fieldLabel
        End Function

        ''' <summary>
        ''' Runs once per bound item and produces a new set of controls each time. The order of the
        ''' AddParsedSubObject calls is the rendered order: picture div, then name header, then the
        ''' status block of labels. Label IDs repeat across items, which works because each ListView
        ''' item is its own naming container.
        ''' </summary>
        Private Sub BuildItemTemplate(ByVal container As Control)
            Dim lineBreak As String = "<br />" & vbCrLf & "                "
            Dim newLine As String = vbCrLf & "                "
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""HDImage"">"))
            parser.AddParsedSubObject(BuildDiskImage())
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        <div class=""HDContent"">" & vbCrLf & "            <div class=""HDHeader"">"))
            parser.AddParsedSubObject(BuildFieldLabel("Label12", "Localize18", "Name.Text", BuildFieldLiteral("</b> ", "Name")))
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "            <div class=""HDStatus"">" & vbCrLf & "                "))
            parser.AddParsedSubObject(BuildFieldLabel("Label1", "Localize2", "Status.Text", BuildStatusLiteral()))
            parser.AddParsedSubObject(New LiteralControl(newLine))
            parser.AddParsedSubObject(BuildFieldLabel("Label14", "Localize3", "Role.Text", BuildFieldLiteral("</b> ", "Role")))
            parser.AddParsedSubObject(New LiteralControl(lineBreak))
            parser.AddParsedSubObject(BuildFieldLabel("Label10", "Localize4", "Location.Text", BuildFieldLiteral("</b> ", "Location")))
            parser.AddParsedSubObject(New LiteralControl(newLine))
            ' Caption and data field are named independently here, as elsewhere: the key is
            ' "BusType.Text" and the field is "BusType".
            parser.AddParsedSubObject(BuildFieldLabel("crap", "Localize5", "BusType.Text", BuildFieldLiteral("</b> ", "BusType")))
            parser.AddParsedSubObject(New LiteralControl("<br />" & lineBreak))
            ' The capacity literal puts its space before "</b>" instead of after it, unlike the
            ' other fields.
            parser.AddParsedSubObject(BuildFieldLabel("Label2", "Localize6", "Capacity.Text", BuildFieldLiteral(" </b>", "Capacity")))
            parser.AddParsedSubObject(New LiteralControl(newLine))
            ' Free and used space both use BuildPercentLiteral, each pairing a value field with
            ' its percentage field.
            parser.AddParsedSubObject(BuildFieldLabel("Label3", "Localize7", "FreeSpace.Text", BuildPercentLiteral("FreeSpace", "PercentFree")))
            parser.AddParsedSubObject(New LiteralControl(newLine))
            parser.AddParsedSubObject(BuildFieldLabel("Label18", "Localize9", "UsedSpace.Text", BuildPercentLiteral("UsedSpace", "PercentUsed")))
            parser.AddParsedSubObject(New LiteralControl("<br />" & lineBreak))
            parser.AddParsedSubObject(BuildFieldLabel("Label6", "Localize10", "IsConnected.Text", BuildFieldLiteral("</b> ", "IsConnected")))
            parser.AddParsedSubObject(New LiteralControl(lineBreak))
            parser.AddParsedSubObject(BuildFieldLabel("Label7", "Localize11", "IsExternal.Text", BuildFieldLiteral("</b> ", "IsExternal")))
            parser.AddParsedSubObject(New LiteralControl(lineBreak))
            ' The resource key "Hidden.Text" and the bound field "IsHidden" differ; only the field
            ' name must match the data item.
            parser.AddParsedSubObject(BuildFieldLabel("Label8", "Localize12", "Hidden.Text", BuildFieldLiteral("</b> ", "IsHidden")))
            parser.AddParsedSubObject(New LiteralControl(lineBreak))
            parser.AddParsedSubObject(BuildFieldLabel("lblTest", "Localize13", "UsedForBackup.Text", BuildFieldLiteral("</b> ", "IsUsedByBackupDatabase")))
            parser.AddParsedSubObject(New LiteralControl(lineBreak))
            parser.AddParsedSubObject(BuildFieldLabel("Label11", "Localize14", "MountPath.Text", BuildFieldLiteral("</b> ", "MountPath")))
            parser.AddParsedSubObject(New LiteralControl(lineBreak))
            parser.AddParsedSubObject(BuildFieldLabel("Label13", "Localize15", "QsmDisk.Text", BuildFieldLiteral("</b> ", "QsmDisk")))
            parser.AddParsedSubObject(New LiteralControl(lineBreak))
            parser.AddParsedSubObject(BuildFieldLabel("Label4", "Localize16", "ID.Text", BuildFieldLiteral("</b> ", "ID")))
            parser.AddParsedSubObject(New LiteralControl(lineBreak))
            parser.AddParsedSubObject(BuildFieldLabel("Label17", "Localize17", "SystemID.Text", BuildFieldLiteral("</b> ", "SystemID")))
            ' Closes the status and content divs opened earlier in this method and adds the
            ' clearing div after each item.
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "            </div>" & vbCrLf & "            </div> " & vbCrLf & "            <div class=""clear""></div>           " & vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' Shown instead of the layout when the data source yields no items, with text from
        ''' "NoDisks.Text".
        ''' </summary>
        Private Sub BuildEmptyDataTemplate(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           " & vbCrLf & "           "))
            Dim noDisksLocalize As New Localize()
            noDisksLocalize.TemplateControl = Me
            noDisksLocalize.ID = "Localize8"
            noDisksLocalize.Text = Convert.ToString(Me.GetLocalResourceObject("NoDisks.Text"), CultureInfo.CurrentCulture)
            parser.AddParsedSubObject(noDisksLocalize)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' Assigns lvGetDisks before returning, so Page_Load in the base class binds this same
        ''' instance. The item template uses the bindable builder without a value-extraction
        ''' callback, so bound values flow only into the controls.
        ''' </summary>
        Private Function BuildDiskList() As ListView
            Dim diskList As New ListView()
            lvGetDisks = diskList
            diskList.TemplateControl = Me
            diskList.ApplyStyleSheetSkin(Me)
            diskList.LayoutTemplate = New CompiledTemplateBuilder(AddressOf BuildLayoutTemplate)
            diskList.ItemTemplate = New CompiledBindableTemplateBuilder(AddressOf BuildItemTemplate, Nothing)
            diskList.EmptyDataTemplate = New CompiledTemplateBuilder(AddressOf BuildEmptyDataTemplate)
            diskList.ID = "lvGetDisks"
            Return diskList
        End Function

        ''' <summary>
        ''' The "cphBody" region holds the heading div, then the disk list.
        ''' </summary>
        Private Sub BuildBodyContent(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""itemHeader"">" & vbCrLf & "        "))
            parser.AddParsedSubObject(BuildHeader())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "       " & vbCrLf & "    "))
            parser.AddParsedSubObject(BuildDiskList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Sets the master page before the content templates are registered. Each
        ''' AddContentTemplate name must match a ContentPlaceHolder in P80.master. MasterPageFile
        ''' can only be set this early in the page life cycle.
        ''' </summary>
        Private Sub BuildControlTree(ByVal pageControl As drives_aspx)
            pageControl.Title = ""
            pageControl.MasterPageFile = "~/P80.master"
            Me.InitializeCulture()
            Me.AddContentTemplate("head", New CompiledTemplateBuilder(AddressOf BuildHeadContent))
            Me.AddContentTemplate("cphRefresh", New CompiledTemplateBuilder(AddressOf BuildRefreshContent))
            Me.AddContentTemplate("title", New CompiledTemplateBuilder(AddressOf BuildTitleContent))
            Me.AddContentTemplate("cphBody", New CompiledTemplateBuilder(AddressOf BuildBodyContent))
            Dim parser As IParserAccessor = pageControl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs before the life-cycle events: the tree is built, the shared dependencies are
        ''' attached, then ValidateInput turns on checking of request values as they are read.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
            Me.AddWrappedFileDependencies(fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed constant, so every instance reports the same value.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1723472423
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
