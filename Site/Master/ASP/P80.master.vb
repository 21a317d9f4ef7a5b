Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <CompilerGlobalScope()> _
    Public Class p80_master
        Inherits Global.P80

        Private __Template_head As ITemplate
        Private __Template_title As ITemplate
        Private __Template_cphRefresh As ITemplate
        Private __Template_cphBody As ITemplate
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/P80.master"
            If Not __initialized Then
                __initialized = True
            End If
            ContentPlaceHolders.Add("head")
            ContentPlaceHolders.Add("title")
            ContentPlaceHolders.Add("cphrefresh")
            ContentPlaceHolders.Add("cphbody")
        End Sub

        <TemplateContainer(GetType(MasterPage))> _
        <TemplateInstance(TemplateInstance.Single)> _
        Public Overridable Property Template_head() As ITemplate
            Get
                Return __Template_head
            End Get
            Set(ByVal value As ITemplate)
                __Template_head = value
            End Set
        End Property

        <TemplateContainer(GetType(MasterPage))> _
        <TemplateInstance(TemplateInstance.Single)> _
        Public Overridable Property Template_title() As ITemplate
            Get
                Return __Template_title
            End Get
            Set(ByVal value As ITemplate)
                __Template_title = value
            End Set
        End Property

        <TemplateInstance(TemplateInstance.Single)> _
        <TemplateContainer(GetType(MasterPage))> _
        Public Overridable Property Template_cphRefresh() As ITemplate
            Get
                Return __Template_cphRefresh
            End Get
            Set(ByVal value As ITemplate)
                __Template_cphRefresh = value
            End Set
        End Property

        <TemplateInstance(TemplateInstance.Single)> _
        <TemplateContainer(GetType(MasterPage))> _
        Public Overridable Property Template_cphBody() As ITemplate
            Get
                Return __Template_cphBody
            End Get
            Set(ByVal value As ITemplate)
                __Template_cphBody = value
            End Set
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim titleControl As New HtmlTitle()
            Return titleControl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            link.Href = "./Images/favicon.ico"
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            CType(link, IAttributeAccessor).SetAttribute("rel", "apple-touch-icon")
            link.Href = "./Images/iphone-icon.png"
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllnkStyleSheet() As HtmlLink
            Dim link As New HtmlLink()
            lnkStyleSheet = link
            link.ID = "lnkStyleSheet"
            CType(link, IAttributeAccessor).SetAttribute("rel", "Stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            link.Href = "~/css/thin.css"
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhead() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            head = placeHolder
            placeHolder.ID = "head"
            If ContentTemplates IsNot Nothing Then
                __Template_head = CType(ContentTemplates("head"), ITemplate)
            End If
            If __Template_head IsNot Nothing Then
                __Template_head.InstantiateIn(placeHolder)
            Else
                Dim parser As IParserAccessor = placeHolder
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            End If
            Return placeHolder
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlHead
            Dim headControl As New HtmlHead("head")
            Dim titleControl As HtmlTitle = __BuildControl__control3()
            Dim iconLink As HtmlLink
            Dim touchIconLink As HtmlLink
            Dim styleSheetLink As HtmlLink
            Dim headPlaceHolder As ContentPlaceHolder
            Dim parser As IParserAccessor = headControl
            parser.AddParsedSubObject(titleControl)
            iconLink = __BuildControl__control4()
            parser.AddParsedSubObject(iconLink)
            touchIconLink = __BuildControl__control5()
            parser.AddParsedSubObject(touchIconLink)
            styleSheetLink = __BuildControllnkStyleSheet()
            parser.AddParsedSubObject(styleSheetLink)
            headPlaceHolder = __BuildControlhead()
            parser.AddParsedSubObject(headPlaceHolder)
            Return headControl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltitle() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            title = placeHolder
            placeHolder.ID = "title"
            placeHolder.Visible = False
            If ContentTemplates IsNot Nothing Then
                __Template_title = CType(ContentTemplates("title"), ITemplate)
            End If
            If __Template_title IsNot Nothing Then
                __Template_title.InstantiateIn(placeHolder)
            End If
            Return placeHolder
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlcphRefresh() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            cphRefresh = placeHolder
            placeHolder.ID = "cphRefresh"
            If ContentTemplates IsNot Nothing Then
                __Template_cphRefresh = CType(ContentTemplates("cphRefresh"), ITemplate)
            End If
            If __Template_cphRefresh IsNot Nothing Then
                __Template_cphRefresh.InstantiateIn(placeHolder)
            End If
            Return placeHolder
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlmenuSummary() As Button
            Dim menuButton As New Button()
            menuSummary = menuButton
            menuButton.ApplyStyleSheetSkin(Me.Page)
            menuButton.ID = "menuSummary"
            menuButton.CssClass = "button-notactive"
            menuButton.PostBackUrl = "~/Default.aspx"
            menuButton.Text = Convert.ToString(Me.GetLocalResourceObject("MenuSummary.Text"), CultureInfo.CurrentCulture)
            Return menuButton
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlmenuServices() As Button
            Dim menuButton As New Button()
            menuServices = menuButton
            menuButton.ApplyStyleSheetSkin(Me.Page)
            menuButton.ID = "menuServices"
            menuButton.CssClass = "button-notactive"
            menuButton.PostBackUrl = "~/Services.aspx"
            menuButton.Text = Convert.ToString(Me.GetLocalResourceObject("MenuServices.Text"), CultureInfo.CurrentCulture)
            Return menuButton
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlmenuDrives() As Button
            Dim menuButton As New Button()
            menuDrives = menuButton
            menuButton.ApplyStyleSheetSkin(Me.Page)
            menuButton.ID = "menuDrives"
            menuButton.CssClass = "button-notactive"
            menuButton.PostBackUrl = "~/Drives.aspx"
            menuButton.Text = Convert.ToString(Me.GetLocalResourceObject("MenuDrives.Text"), CultureInfo.CurrentCulture)
            Return menuButton
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlmenuShares() As Button
            Dim menuButton As New Button()
            menuShares = menuButton
            menuButton.ApplyStyleSheetSkin(Me.Page)
            menuButton.ID = "menuShares"
            menuButton.CssClass = "button-notactive"
            menuButton.PostBackUrl = "~/Shares.aspx"
            menuButton.Text = Convert.ToString(Me.GetLocalResourceObject("MenuShares.Text"), CultureInfo.CurrentCulture)
            Return menuButton
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlmenuUsers() As Button
            Dim menuButton As New Button()
            menuUsers = menuButton
            menuButton.ApplyStyleSheetSkin(Me.Page)
            menuButton.ID = "menuUsers"
            menuButton.CssClass = "button-notactive"
            menuButton.PostBackUrl = "~/Users.aspx"
            menuButton.Text = Convert.ToString(Me.GetLocalResourceObject("MenuUsers.Text"), CultureInfo.CurrentCulture)
            Return menuButton
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlmenuNotifications() As Button
            Dim menuButton As New Button()
            menuNotifications = menuButton
            menuButton.ApplyStyleSheetSkin(Me.Page)
            menuButton.ID = "menuNotifications"
            menuButton.CssClass = "button-notactive"
            menuButton.PostBackUrl = "~/Notifications.aspx"
            CType(menuButton, IAttributeAccessor).SetAttribute("style", "margin:0;")
            menuButton.Text = Convert.ToString(Me.GetLocalResourceObject("MenuNotifications.Text"), CultureInfo.CurrentCulture)
            Return menuButton
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlcphBody() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            cphBody = placeHolder
            placeHolder.ID = "cphBody"
            If ContentTemplates IsNot Nothing Then
                __Template_cphBody = CType(ContentTemplates("cphBody"), ITemplate)
            End If
            If __Template_cphBody IsNot Nothing Then
                __Template_cphBody.InstantiateIn(placeHolder)
            End If
            Return placeHolder
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim formControl As New HtmlForm()
            form1 = formControl
            formControl.ID = "form1"
            Dim titlePlaceHolder As ContentPlaceHolder
            Dim refreshPlaceHolder As ContentPlaceHolder
            Dim summaryButton As Button
            Dim servicesButton As Button
            Dim drivesButton As Button
            Dim sharesButton As Button
            Dim usersButton As Button
            Dim notificationsButton As Button
            Dim bodyPlaceHolder As ContentPlaceHolder
            Dim parser As IParserAccessor = formControl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    <div class=""header"">P80" & vbCrLf & vbTab & vbTab & vbTab & "    <span class=""subtitle"">"))
            titlePlaceHolder = __BuildControltitle()
            parser.AddParsedSubObject(titlePlaceHolder)
            parser.AddParsedSubObject(New LiteralControl("</span>" & vbCrLf & vbTab & vbTab & vbTab & "    "))
            refreshPlaceHolder = __BuildControlcphRefresh()
            parser.AddParsedSubObject(refreshPlaceHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    </div>" & vbCrLf & vbTab & vbTab & "    <div class=""menu"">" & vbCrLf & "                "))
            summaryButton = __BuildControlmenuSummary()
            parser.AddParsedSubObject(summaryButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            servicesButton = __BuildControlmenuServices()
            parser.AddParsedSubObject(servicesButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            drivesButton = __BuildControlmenuDrives()
            parser.AddParsedSubObject(drivesButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            sharesButton = __BuildControlmenuShares()
            parser.AddParsedSubObject(sharesButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            usersButton = __BuildControlmenuUsers()
            parser.AddParsedSubObject(usersButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            notificationsButton = __BuildControlmenuNotifications()
            parser.AddParsedSubObject(notificationsButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    </div>" & vbCrLf & "            "))
            bodyPlaceHolder = __BuildControlcphBody()
            parser.AddParsedSubObject(bodyPlaceHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & vbTab & vbTab & "    <div class=""footer"">AutoExit is Copyrighted by Example Software. | P80 is Copyrighted by Sample Advisory Group | All Rights &reg; Reserved.</div>" & vbCrLf & vbTab & "    "))
            Return formControl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal ctrl As p80_master)
            Dim headControl As HtmlHead
            Dim formControl As HtmlForm
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headControl = __BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    <div class=""container"">" & vbCrLf & "        "))
            formControl = __BuildControlform1()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "</div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace

Namespace __ASP

    Friend Class FastObjectFactory_app_web_p80_master_cdcab7d2

        Private Sub New()
        End Sub

        Public Shared Function Create_ASP_p80_master() As Object
            Return New Global.ASP.p80_master()
        End Function
    End Class
End Namespace
