' Builds part of the default page's control tree: a ListView with error indicators wrapped in link
' buttons, localized captions and value labels for a summary area, a button, and a second ListView
' whose items show per-row details. Each builder method creates one control, applies the page's
' style sheet skin, sets its ID and properties, stores it in the page field of that name where one
' exists, and returns it so its caller can add it to a parent. Methods that take a Control fill a
' container that a ListView passes in each time it instantiates a layout, item or empty-data
' template, so item controls are rebuilt for every row. DataBinding handlers read Name,
' LastRunResultDescription, LastRunTime, DataSize and TotalFileCount from the current row with
' Me.Eval and write them into literals, a hidden field and a link's CommandArgument.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class default_aspx
        Inherits _Default

        <DebuggerNonUserCode()> _
        Private Function __BuildControllvServices() As ListView
            Dim __ctrl As ListView = New ListView()
            ' Assigning the page field before the rest of the setup lets page code reach this
            ' ListView by name once the tree is built.
            Me.lvServices = __ctrl
            __ctrl.TemplateControl = Me
            ' The skin is applied before ID and templates are set, so any value assigned after
            ' this call overrides what the skin supplies; the same order holds in every builder
            ' below.
            __ctrl.ApplyStyleSheetSkin(Me)
            ' Each template builder wraps a method that the ListView calls with a fresh container
            ' whenever it instantiates that template.
            __ctrl.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            ' The bindable builder lets item controls take part in data binding; passing Nothing
            ' means no values are extracted back out of an item for two-way binding.
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5), Nothing)
            ' The empty-data template is used instead of the layout when the bound data source
            ' yields no items.
            __ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ID = "lvServices"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlimgServiceError() As Image
            Dim __ctrl As Image = New Image()
            Me.imgServiceError = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgServiceError"
            __ctrl.ImageUrl = ".\images\Services\ServiceError.jpg"
            ' The image starts hidden, and while it is hidden the LinkButton that wraps it has no
            ' visible content to click.
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllinkselect() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            Me.linkselect = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "linkselect"
            ' The error image is the link's content, so clicking the image posts back and raises
            ' HideServiceError.
            Dim image As Image = Me.__BuildControlimgServiceError()
            ' AddParsedSubObject nests the image inside the LinkButton as its child, the same as
            ' markup placed between the button's tags.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(image)
            ' Both this link and Linkbutton1 route Click to HideServiceError, so either error
            ' indicator raises the same handler.
            AddHandler __ctrl.Click, AddressOf Me.HideServiceError
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblServiceError() As Label
            Dim __ctrl As Label = New Label()
            Me.lblServiceError = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblServiceError"
            ' Like the error image, the label starts hidden, so Linkbutton1 shows nothing until
            ' Visible is set to True.
            __ctrl.Visible = False
            __ctrl.CssClass = "serverhealthbad"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlLinkbutton1() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            Me.Linkbutton1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Linkbutton1"
            ' The error label is the link's content, so clicking the label text raises HideServiceError.
            Dim label As Label = Me.__BuildControllblServiceError()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(label)
            AddHandler __ctrl.Click, AddressOf Me.HideServiceError
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlImage2() As Image
            Dim __ctrl As Image = New Image()
            Me.Image2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image2"
            __ctrl.ImageUrl = "./images/CBLogo.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize61() As Localize
            Dim __ctrl As Localize = New Localize()
            Me.Localize61 = __ctrl
            __ctrl.ID = "Localize61"
            ' Caption text comes from the page's local resource file by key; if the lookup yields
            ' Nothing, Convert.ToString returns an empty string and the caption renders blank.
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBClickToShow.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnCBData() As Button
            Dim __ctrl As Button = New Button()
            Me.btnCBData = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = "buttonLarge"
            __ctrl.ID = "btnCBData"
            ' The button text is read once, when the control is built, so it reflects the resource
            ' culture of the request that builds the page.
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBRetrieveData.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCBLastRefresh() As Label
            Dim __ctrl As Label = New Label()
            Me.lblCBLastRefresh = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' No Text is set here, so the label renders empty unless Text is assigned later in the
            ' page lifecycle.
            __ctrl.ID = "lblCBLastRefresh"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize41() As Localize
            Dim __ctrl As Localize = New Localize()
            Me.Localize41 = __ctrl
            __ctrl.ID = "Localize41"
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBTotalFileSize.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblTotalFileSize() As Label
            Dim __ctrl As Label = New Label()
            Me.lblTotalFileSize = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblTotalFileSize"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize42() As Localize
            Dim __ctrl As Localize = New Localize()
            Me.Localize42 = __ctrl
            __ctrl.ID = "Localize42"
            ' Localize42 is also the ID of a Localize inside each item of the second ListView;
            ' they do not clash because each ListView item is its own naming container.
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBTotalFileCount.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblTotalFileCount() As Label
            Dim __ctrl As Label = New Label()
            Me.lblTotalFileCount = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblTotalFileCount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As PlaceHolder
            Dim __ctrl As PlaceHolder = New PlaceHolder()
            __ctrl.TemplateControl = Me
            ' Rendered items take the place of this placeholder when the second ListView binds, so
            ' the layout's whitespace literals end up around the rows.
            __ctrl.ID = "itemplaceholder"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim placeHolder As PlaceHolder
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            placeHolder = Me.__BuildControl__control15()
            parser.AddParsedSubObject(placeHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As Localize
            Dim __ctrl As Localize = New Localize()
            ' This Localize has an ID but no Text, so it renders nothing and the link's visible
            ' text comes from the bound literal added after it.
            __ctrl.ID = "Localize42"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            ' The (1, 1) arguments reserve one static slot and one data-bound slot; rendering
            ' writes the static string first and then the bound string, so this outputs </b>
            ' followed by the row's Name.
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, "</b>")
            ' The handler runs on each DataBinding of the item, so the bound slot is refreshed
            ' every time the ListView rebinds.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control19
            Return __ctrl
        End Function

        ''' <summary>
        ''' Me.Eval reads the field from the data item currently being bound, so this only works
        ''' while the ListView is binding an item; a null or DBNull Name becomes an empty string
        ''' through Convert.ToString.
        ''' </summary>
        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("Name"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lnkShowCBDetails"
            ' A CommandName makes the click bubble up through the item to the ListView as an
            ' ItemCommand event, carrying the CommandArgument set during binding.
            __ctrl.CommandName = "ItemCommand"
            ' With PostBackUrl set, the click posts the form to ~/Default.aspx rather than to
            ' whatever URL the page was requested under.
            __ctrl.PostBackUrl = "~/Default.aspx"
            __ctrl.CssClass = "CloudberryPlan"
            Dim localize As Localize = Me.__BuildControl__control18()
            Dim literal As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            ' Children are added in render order: the empty Localize, then the literal holding
            ' </b> and the Name.
            parser.AddParsedSubObject(localize)
            literal = Me.__BuildControl__control19()
            parser.AddParsedSubObject(literal)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return __ctrl
        End Function

        ''' <summary>
        ''' Sets the CommandArgument per row; a row whose Name is Nightly gives the link
        ''' CommandArgument Nightly, which is what the ItemCommand handler receives to tell rows
        ''' apart.
        ''' </summary>
        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As LinkButton = CType(sender, LinkButton)
            Dim Container As ListViewDataItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, ListViewDataItem)
            dataBindingExpressionBuilderTarget.CommandArgument = Convert.ToString(Me.Eval("Name"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As HiddenField
            Dim __ctrl As HiddenField = New HiddenField()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdnCBPlanName"
            ' The hidden field's Value is posted back with the form and reloaded on postback, so
            ' each row keeps the Name it was bound with.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return __ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HiddenField = CType(sender, HiddenField)
            Dim Container As ListViewDataItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, ListViewDataItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Me.Eval("Name"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As Localize
            Dim __ctrl As Localize = New Localize()
            __ctrl.ID = "Localize43"
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBLastResult.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            ' The leading space separates the caption text from the closing bold tag in the
            ' rendered label.
            __ctrl.SetStaticString(0, " </b>")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control23
            Return __ctrl
        End Function

        Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            ' The description is written as text; a null or DBNull value renders as an empty
            ' string.
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("LastRunResultDescription"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As Label
            Dim __ctrl As Label = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label8"
            Dim localize As Localize
            Dim literal As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            ' While the label has no children, the first literal becomes its Text; adding the
            ' Localize then moves that text into a child literal, so the order stays opening tag,
            ' caption, bound literal.
            parser.AddParsedSubObject(New LiteralControl("<b> "))
            localize = Me.__BuildControl__control22()
            ' The label renders its children in order, so a caption of Result and a value of OK
            ' produce <b> Result </b>OK inside the span: the caption bold and the value plain.
            parser.AddParsedSubObject(localize)
            literal = Me.__BuildControl__control23()
            parser.AddParsedSubObject(literal)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As Localize
            Dim __ctrl As Localize = New Localize()
            __ctrl.ID = "Localize44"
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBLastRun.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, " </b>")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control26
            Return __ctrl
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            ' Convert.ToString with CurrentCulture formats the value using the request culture's
            ' conventions when the field is a date or a number.
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("LastRunTime"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As Label
            Dim __ctrl As Label = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label11"
            Dim localize As Localize
            Dim literal As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl("<b> "))
            localize = Me.__BuildControl__control25()
            parser.AddParsedSubObject(localize)
            literal = Me.__BuildControl__control26()
            parser.AddParsedSubObject(literal)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As Localize
            Dim __ctrl As Localize = New Localize()
            __ctrl.ID = "Localize45"
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBSize.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, " </b>")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control29
            Return __ctrl
        End Function

        Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            ' DataSize goes through CLng before ConvertSize, so a numeric string is parsed, but a
            ' value CLng cannot convert, such as DBNull, throws an InvalidCastException during
            ' binding.
            target.SetDataBoundString(0, Convert.ToString(ConvertSize(CLng(Me.Eval("DataSize"))), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As Label
            Dim __ctrl As Label = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label10"
            Dim localize As Localize
            Dim literal As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl("<b> "))
            localize = Me.__BuildControl__control28()
            parser.AddParsedSubObject(localize)
            literal = Me.__BuildControl__control29()
            parser.AddParsedSubObject(literal)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control31() As Localize
            Dim __ctrl As Localize = New Localize()
            __ctrl.ID = "Localize46"
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBFiles.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, " </b>")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control32
            Return __ctrl
        End Function

        Public Sub __DataBind__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As ListViewDataItem = CType(target.BindingContainer, ListViewDataItem)
            ' An integer count is written in the general format, without group separators: a
            ' TotalFileCount of 1500 renders as 1500.
            target.SetDataBoundString(0, Convert.ToString(Me.Eval("TotalFileCount"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As Label
            Dim __ctrl As Label = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label12"
            Dim localize As Localize
            Dim literal As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl("<b> "))
            localize = Me.__BuildControl__control31()
            parser.AddParsedSubObject(localize)
            literal = Me.__BuildControl__control32()
            parser.AddParsedSubObject(literal)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim showDetailsLink As LinkButton
            Dim planNameField As HiddenField
            Dim lastResultLabel As Label, lastRunLabel As Label, sizeLabel As Label, filesLabel As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            showDetailsLink = Me.__BuildControl__control17()
            parser.AddParsedSubObject(showDetailsLink)
            ' The div opened in this literal is closed by the last literal in this method, so
            ' children added or removed between them must keep that pairing intact.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <br />" & vbCrLf & "                        <div class=""CloudberryDetails"">" & vbCrLf & vbCrLf & "                            "))
            planNameField = Me.__BuildControl__control20()
            parser.AddParsedSubObject(planNameField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            lastResultLabel = Me.__BuildControl__control21()
            parser.AddParsedSubObject(lastResultLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            lastRunLabel = Me.__BuildControl__control24()
            parser.AddParsedSubObject(lastRunLabel)
            ' The line breaks after the last-run label and after the files label put result and
            ' last run on one line, and size and file count on the next.
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            sizeLabel = Me.__BuildControl__control27()
            parser.AddParsedSubObject(sizeLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            filesLabel = Me.__BuildControl__control30()
            parser.AddParsedSubObject(filesLabel)
            ' The trailing literal closes the details div and restores the indentation before the
            ' next row.
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As Localize
            Dim __ctrl As Localize = New Localize()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "Localize38"
            ' This text is the only content shown when the second ListView has no items to bind.
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBNoPlans.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control33(ByVal __ctrl As Control)
            Dim localize As Localize
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            localize = Me.__BuildControl__control34()
            parser.AddParsedSubObject(localize)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControllvCloudberry() As ListView
            Dim __ctrl As ListView = New ListView()
            ' The page field is set before the templates so page code can bind or query this
            ' ListView through lvCloudberry.
            Me.lvCloudberry = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' The layout holds the item placeholder, the item template builds each row's details,
            ' and the empty-data template shows the no-items caption.
            __ctrl.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16), Nothing)
            __ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
            __ctrl.ID = "lvCloudberry"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize43() As Localize
            Dim __ctrl As Localize = New Localize()
            Me.Localize43 = __ctrl
            __ctrl.ID = "Localize43"
            ' Localize43 here is a page-level control and is distinct from the Localize43 inside
            ' each item, because the item is a separate naming container.
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBPlanName.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCBName() As Label
            Dim __ctrl As Label = New Label()
            Me.lblCBName = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblCBName"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize47() As Localize
            Dim __ctrl As Localize = New Localize()
            Me.Localize47 = __ctrl
            __ctrl.ID = "Localize47"
            ' The resource key is used exactly as spelled, so the resource entry must carry this
            ' exact key for the caption to appear.
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBTotalAmoutofDatatoUpload.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCBDataSize() As Label
            Dim __ctrl As Label = New Label()
            Me.lblCBDataSize = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' The label is built empty; any size value it shows must be assigned to its Text after
            ' the tree is built.
            __ctrl.ID = "lblCBDataSize"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize48() As Localize
            Dim __ctrl As Localize = New Localize()
            Me.Localize48 = __ctrl
            __ctrl.ID = "Localize48"
            ' Captions like this one hold fixed localized text, while the labels built next to
            ' them start empty and receive values at run time.
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBCurrentStatus.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCBCurrentStatusDescription() As Label
            Dim __ctrl As Label = New Label()
            Me.lblCBCurrentStatusDescription = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' The status label is built with no Text or CssClass, so its look comes only from the
            ' skin or from later assignments.
            __ctrl.ID = "lblCBCurrentStatusDescription"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize49() As Localize
            Dim __ctrl As Localize = New Localize()
            Me.Localize49 = __ctrl
            __ctrl.ID = "Localize49"
            __ctrl.Text = Convert.ToString(Me.GetLocalResourceObject("CBLastRunResult.Text"), CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCBLastRunResultDescription() As Label
            Dim __ctrl As Label = New Label()
            Me.lblCBLastRunResultDescription = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' The last-result label is built empty like the other value labels and renders nothing
            ' until its Text is set.
            __ctrl.ID = "lblCBLastRunResultDescription"
            Return __ctrl
        End Function

    End Class

End Namespace
