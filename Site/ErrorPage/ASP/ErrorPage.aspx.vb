Namespace ASP

    ''' <summary>
    ''' The page class inherits ErrorPage, so every field it assigns but does not declare (Localize1
    ''' to Localize10, NewError, ViewErrors, the two labels, the three buttons, pnlConfirm,
    ''' txtErrorMsg) must exist on that base with matching types. The builder methods below store
    ''' each control in its field so that base-class code can read or change it.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class errorpage_aspx
        Inherits Global.ErrorPage

        ''' <summary>
        ''' Shared by every instance of the class. It becomes True only after the dependency list
        ''' has been built, so the first construction computes that list and later constructions
        ''' reuse it.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the wrapped result of GetWrappedFileDependencies. FrameworkInitialize passes it to
        ''' AddWrappedFileDependencies, which works because the constructor always runs first and
        ''' fills it.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' The app-relative path is set before anything else uses the instance. Local resource
            ' lookups (GetLocalResourceObject) and "~/" paths are resolved against it.
            Me.AppRelativeVirtualPath = "~/ErrorPage.aspx"
            If Not errorpage_aspx.__initialized Then
                ' Dim dependencies(3) creates four slots, indexes 0 to 3: the page markup, the
                ' master markup, the master's code file and the page's code file. Adding a file
                ' means enlarging the array as well as adding an assignment.
                Dim dependencies(3) As String
                dependencies(0) = "~/ErrorPage.aspx"
                dependencies(1) = "~/P80.master"
                dependencies(2) = "~/P80.master.vb"
                dependencies(3) = "~/ErrorPage.aspx.vb"
                errorpage_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                errorpage_aspx.__initialized = True
            End If
            ' This sits outside the once-only block, so every new instance sets the timeout, not
            ' just the first one.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means page events are not bound to handlers by method name. Any handler
        ''' the base class needs must be attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Template for the "head" placeholder (registered in __BuildControlTree). It holds only a
        ''' line break and no server controls.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Template for the "cphRefresh" placeholder. It is likewise a single line break.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlContent2(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Loads the title text from the local resource "PageTitle.Text". Convert.ToString turns a
        ''' missing resource (Nothing) into an empty string instead of throwing. Unlike most other
        ''' Localize builders here, this one also sets TemplateControl.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize2() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize2 = control
            control.TemplateControl = Me
            control.ID = "Localize2"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("PageTitle.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' Template for the "title" placeholder. It renders whitespace, the localized title and a
        ''' line break, in the order the AddParsedSubObject calls are made.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlContent4(ByVal __ctrl As System.Web.UI.Control)
            Dim pageTitle As System.Web.UI.WebControls.Localize
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            pageTitle = Me.__BuildControlLocalize2()
            parser.AddParsedSubObject(pageTitle)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Every Localize builder follows the same steps: create the control, store it in the
        ''' inherited field, set its ID and load its text from a resource key. This one supplies the
        ''' heading of the NewError block.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize1() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize1 = control
            control.ID = "Localize1"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("Header.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' The first description paragraph in NewError, rendered just before the mail link literal.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize9() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize9 = control
            control.ID = "Localize9"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("Description1.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' The second description, rendered between the mail link and the opening tag of the second
        ''' link.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize10() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize10 = control
            control.ID = "Localize10"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("Description2.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' The third description, rendered right after the opening anchor tag of the second link,
        ''' so it becomes that link's text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize3() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize3 = control
            control.ID = "Localize3"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("Description3.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' Builds the NewError div: a header div, then a paragraph that interleaves three localized
        ''' descriptions with literal HTML holding two links. Each child builder runs just before
        ''' its result is added after the preceding literal, so reordering the calls reorders the
        ''' rendered text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlNewError() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim control As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.NewError = control
            control.TemplateControl = Me
            control.ID = "NewError"
            ' The class is set through IAttributeAccessor, so it renders as a plain class
            ' attribute on the div.
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "ConfigDescriptions")
            Dim header As System.Web.UI.WebControls.Localize
            Dim description1 As System.Web.UI.WebControls.Localize
            Dim description2 As System.Web.UI.WebControls.Localize
            Dim description3 As System.Web.UI.WebControls.Localize
            Dim parser As System.Web.UI.IParserAccessor = control
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div class=""itemHeader"">" & vbCrLf & "                    "))
            header = Me.__BuildControlLocalize1()
            parser.AddParsedSubObject(header)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <p>" & vbCrLf & "            " & vbCrLf & "            "))
            description1 = Me.__BuildControlLocalize9()
            parser.AddParsedSubObject(description1)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            <a href=""mailto:support@mail.example?subject=Error has occured on WHS"">support@mail.example</a>" & vbCrLf & "             " & vbCrLf & "             "))
            description2 = Me.__BuildControlLocalize10()
            parser.AddParsedSubObject(description2)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "             <a href=""http://forum.wegotserved.com/index.php?showtopic=9578&st=0"">" & vbCrLf & "            " & vbCrLf & "            "))
            description3 = Me.__BuildControlLocalize3()
            parser.AddParsedSubObject(description3)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </p>" & vbCrLf & "    "))
            Return control
        End Function

        ''' <summary>
        ''' Heading text for the ViewErrors block.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize4() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize4 = control
            control.ID = "Localize4"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("ViewTodaysErrorLog.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' Intro line under the ViewErrors heading. It is followed by a line break in the literal
        ''' HTML.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize5() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize5 = control
            control.ID = "Localize5"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("ErrorLogForToday.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' Caption rendered immediately before the bold black span that wraps lblErrorLogSize.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize6() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize6 = control
            control.ID = "Localize6"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("SizeOfErrorLog.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' The label gets no text here, so it renders empty unless base-class code fills it. The
        ''' skin is applied first, so any property set afterwards on the instance overrides the
        ''' skin's value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControllblErrorLogSize() As System.Web.UI.WebControls.Label
            Dim control As New System.Web.UI.WebControls.Label()
            Me.lblErrorLogSize = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "lblErrorLogSize"
            Return control
        End Function

        ''' <summary>
        ''' Caption rendered immediately before the bold black span that wraps lblErrorLogCount.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize7() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize7 = control
            control.ID = "Localize7"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("NumberOfFiles.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' Built the same way as lblErrorLogSize: skinned, given an ID, and left without text for
        ''' other code to fill.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControllblErrorLogCount() As System.Web.UI.WebControls.Label
            Dim control As New System.Web.UI.WebControls.Label()
            Me.lblErrorLogCount = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "lblErrorLogCount"
            Return control
        End Function

        ''' <summary>
        ''' The literal caption "Purge Errorlog" is overwritten two lines later by the "Purge.Text"
        ''' resource. If that resource is missing, the caption becomes an empty string rather than
        ''' falling back to the literal. No click handler is attached in this builder.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnPurgeErrors() As System.Web.UI.WebControls.Button
            Dim control As New System.Web.UI.WebControls.Button()
            Me.btnPurgeErrors = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "btnPurgeErrors"
            control.Text = "Purge Errorlog"
            control.CssClass = "buttonLarge"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("Purge.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' Question text shown inside the notifyError div at the top of pnlConfirm.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLocalize8() As System.Web.UI.WebControls.Localize
            Dim control As New System.Web.UI.WebControls.Localize()
            Me.Localize8 = control
            control.ID = "Localize8"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("DeleteFilesQuestion.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' As with the purge button, the literal "Yes" is replaced by the "Yes.Text" resource, or
        ''' by an empty string if that resource is missing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnYes() As System.Web.UI.WebControls.Button
            Dim control As New System.Web.UI.WebControls.Button()
            Me.btnYes = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "btnYes"
            control.Text = "Yes"
            control.CssClass = "button"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("Yes.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' The literal "No" is likewise replaced by the "No.Text" resource.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlbtnNO() As System.Web.UI.WebControls.Button
            Dim control As New System.Web.UI.WebControls.Button()
            Me.btnNO = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "btnNO"
            control.Text = "No"
            control.CssClass = "button"
            control.Text = System.Convert.ToString(Me.GetLocalResourceObject("No.Text"), System.Globalization.CultureInfo.CurrentCulture)
            Return control
        End Function

        ''' <summary>
        ''' Builds the confirmation panel: the question inside a notifyError div, then the Yes
        ''' button, then the No button. The children are built only when the panel itself is built.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlpnlConfirm() As System.Web.UI.WebControls.Panel
            Dim control As New System.Web.UI.WebControls.Panel()
            Me.pnlConfirm = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "pnlConfirm"
            ' The panel starts hidden. An invisible parent renders none of its children, so the
            ' question and both buttons stay off the page until pnlConfirm.Visible is set to True.
            control.Visible = False
            Dim question As System.Web.UI.WebControls.Localize
            Dim yesButton As System.Web.UI.WebControls.Button
            Dim noButton As System.Web.UI.WebControls.Button
            Dim parser As System.Web.UI.IParserAccessor = control
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                        <div class=""notifyError"">"))
            question = Me.__BuildControlLocalize8()
            parser.AddParsedSubObject(question)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</div>" & vbCrLf & "                        "))
            yesButton = Me.__BuildControlbtnYes()
            parser.AddParsedSubObject(yesButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            noButton = Me.__BuildControlbtnNO()
            parser.AddParsedSubObject(noButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Return control
        End Function

        ''' <summary>
        ''' Builds the ViewErrors div: a heading, an intro line, then one table cell holding size
        ''' and count captions with their labels, the purge button and the hidden confirm panel. The
        ''' confirm panel is added after the closing ErrorText div, so it renders below the purge
        ''' button, outside that div.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlViewErrors() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim control As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.ViewErrors = control
            control.TemplateControl = Me
            control.ID = "ViewErrors"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "ConfigDescriptions")
            Dim header As System.Web.UI.WebControls.Localize
            Dim logForToday As System.Web.UI.WebControls.Localize
            Dim sizeCaption As System.Web.UI.WebControls.Localize
            Dim sizeLabel As System.Web.UI.WebControls.Label
            Dim countCaption As System.Web.UI.WebControls.Localize
            Dim countLabel As System.Web.UI.WebControls.Label
            Dim purgeButton As System.Web.UI.WebControls.Button
            Dim confirmPanel As System.Web.UI.WebControls.Panel
            Dim parser As System.Web.UI.IParserAccessor = control
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div class=""itemHeader"">" & vbCrLf & "            "))
            header = Me.__BuildControlLocalize4()
            parser.AddParsedSubObject(header)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <p>" & vbCrLf & "            " & vbCrLf & "            "))
            logForToday = Me.__BuildControlLocalize5()
            parser.AddParsedSubObject(logForToday)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />" & vbCrLf & "        </p>" & vbCrLf & "        <table width=""100%"">" & vbCrLf & "            <tr>" & vbCrLf & "                <td align=""left"">" & vbCrLf & "                    <div class=""ErrorText"">" & vbCrLf & "                         "))
            sizeCaption = Me.__BuildControlLocalize6()
            parser.AddParsedSubObject(sizeCaption)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<b><span style=""color:Black"">"))
            sizeLabel = Me.__BuildControllblErrorLogSize()
            parser.AddParsedSubObject(sizeLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</span></b><br />" & vbCrLf & "                        "))
            countCaption = Me.__BuildControlLocalize7()
            parser.AddParsedSubObject(countCaption)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<b><span style=""color:Black"">"))
            countLabel = Me.__BuildControllblErrorLogCount()
            parser.AddParsedSubObject(countLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</span></b><br />" & vbCrLf & "                        " & vbCrLf & "                        "))
            purgeButton = Me.__BuildControlbtnPurgeErrors()
            parser.AddParsedSubObject(purgeButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    "))
            confirmPanel = Me.__BuildControlpnlConfirm()
            parser.AddParsedSubObject(confirmPanel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "         </table>" & vbCrLf & "     "))
            Return control
        End Function

        ''' <summary>
        ''' A multi-line text box 171 pixels high and 98 percent wide. Unit is a structure, so
        ''' reusing size for the width leaves the Height already assigned unchanged.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControltxtErrorMsg() As System.Web.UI.WebControls.TextBox
            Dim control As New System.Web.UI.WebControls.TextBox()
            Me.txtErrorMsg = control
            control.TemplateControl = Me
            control.ApplyStyleSheetSkin(Me)
            control.ID = "txtErrorMsg"
            Dim size As System.Web.UI.WebControls.Unit = New System.Web.UI.WebControls.Unit(171.0R, System.Web.UI.WebControls.UnitType.Pixel)
            control.Height = size
            control.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine
            size = New System.Web.UI.WebControls.Unit(98.0R, System.Web.UI.WebControls.UnitType.Percentage)
            control.Width = size
            Return control
        End Function

        ''' <summary>
        ''' Template for the "cphBody" placeholder. It adds NewError, then ViewErrors, then the
        ''' error text box in a one-cell table, in that render order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlContent3(ByVal __ctrl As System.Web.UI.Control)
            Dim newErrorDiv As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim viewErrorsDiv As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim errorText As System.Web.UI.WebControls.TextBox
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            newErrorDiv = Me.__BuildControlNewError()
            parser.AddParsedSubObject(newErrorDiv)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            viewErrorsDiv = Me.__BuildControlViewErrors()
            parser.AddParsedSubObject(viewErrorsDiv)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "     <table width=""100%"">" & vbCrLf & "        <tr>" & vbCrLf & "            <td>" & vbCrLf & "                "))
            errorText = Me.__BuildControltxtErrorMsg()
            parser.AddParsedSubObject(errorText)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "    </table>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Sets up the page itself. It names the master file and registers one content template per
        ''' placeholder; the templates are only recorded here and are built later.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As errorpage_aspx)
            ' MasterPageFile has to be set before the master is loaded. Setting it here, during
            ' FrameworkInitialize, meets that requirement.
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/P80.master"
            ' InitializeCulture runs before any template is instantiated. As a result, every
            ' GetLocalResourceObject call in the builders resolves against whatever culture this
            ' method sets.
            Me.InitializeCulture()
            ' Each key must match a ContentPlaceHolder ID in the master. The delegate runs only
            ' when the master instantiates that template, and that is when the builder methods
            ' above execute.
            Me.AddContentTemplate("head", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("cphRefresh", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Me.AddContentTemplate("title", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent4)))
            Me.AddContentTemplate("cphBody", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent3)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' Whitespace literals that sit between the content blocks at page level. They carry no
            ' markup.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' The order matters. The base initializes first, then the control tree names the master,
        ''' culture and templates, then the dependency list the constructor stored is attached, and
        ''' finally request validation is turned on.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(errorpage_aspx.__fileDependencies)
            ' Marks the request's collections for validation, so that reading one that holds input
            ' judged dangerous throws an HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a constant, so every instance of this class reports the same value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return 703207679
        End Function

        ''' <summary>
        ''' Hands the request straight to the base implementation, which runs the page lifecycle,
        ''' including FrameworkInitialize.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace

Namespace __ASP

    ''' <summary>
    ''' The private constructor means the class itself is never instantiated.
    ''' Create_ASP_errorpage_aspx returns a new page instance on each call, typed as Object, so
    ''' callers must cast it.
    ''' </summary>
    Friend Class FastObjectFactory_app_web_errorpage_aspx_cdcab7d2

        Private Sub New()
            MyBase.New()
        End Sub

        Public Shared Function Create_ASP_errorpage_aspx() As Object
            Return New ASP.errorpage_aspx()
        End Function
    End Class
End Namespace
