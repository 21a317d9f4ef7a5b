' Supplies the status page's row-formatting helpers and builds its control tree. The Methods
' region turns status strings from data-bound rows into image paths, CSS class names and button
' labels: online flags, device descriptions, disk status and bus, and service state. The AutoExit
' helpers also read Session("AutoExit") to decide whether a row element is shown. In the Page
' region, the constructor records the page path and its file dependencies once per application
' domain. Each __BuildControl routine creates one control, stores it in the matching page field
' and sets its ID and resource text, and the panel builders add their children through
' IParserAccessor in the order they render.
Imports Microsoft.HomeServer.SDK.Interop.v1
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Globalization

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Partial Public Class default_aspx
    Inherits Global._Default

    ''' <summary>
    ''' Shared, so it is set by the first instance constructed and seen by every later one; it keeps
    ''' New from rebuilding the dependency list.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the wrapped dependency list built in New, shared by all instances of the page.
    ''' </summary>
    Private Shared __fileDependencies As Object

#Region "Methods"

    ''' <summary>
    ''' Picks the icon path for a computer row. Any i other than exactly "Yes" takes the offline
    ''' branch; under VB's default binary comparison, "yes" in lower case goes offline too.
    ''' </summary>
    Public Function Online(ByVal i As String, ByVal Description As String) As String

        If i = "Yes" Then
            'Online PC
            Select Case True
                ' Select Case True compares True with each InStr result in turn and stops at the
                ' first case that compares equal. InStr gives 0 when the word is absent and its
                ' 1-based position otherwise.
                Case InStr(1, Description, "Desktop")
                    Return ".\images\PC-online.jpg"
                ' Netbook and Notebook share the laptop image with Laptop.
                Case InStr(1, Description, "Laptop")
                    Return ".\images\Laptop-online.jpg"
                Case InStr(1, Description, "Server")
                    Return ".\images\Server-online.jpg"
                Case InStr(1, Description, "Netbook")
                    Return ".\images\Laptop-online.jpg"
                Case InStr(1, Description, "Notebook")
                    Return ".\images\Laptop-online.jpg"
                ' Capitalised and lower-case words are listed separately because InStr compares
                ' case-sensitively by default.
                Case InStr(1, Description, "desktop")
                    Return ".\images\PC-online.jpg"
                Case InStr(1, Description, "laptop")
                    Return ".\images\Laptop-online.jpg"
                Case InStr(1, Description, "server")
                    Return ".\images\Server-online.jpg"
                Case InStr(1, Description, "netbook")
                    Return ".\images\Laptop-online.jpg"
                Case InStr(1, Description, "notebook")
                    Return ".\images\Laptop-online.jpg"
                ' A description matching none of the cases, including an empty one, gets the
                ' desktop image.
                Case Else
                    Return ".\images\PC-online.jpg"
            End Select
        Else
            'Offline PC
            Select Case True
                ' Mirrors the online list case for case with the -offline files, so a new device
                ' word has to be added to both lists.
                Case InStr(1, Description, "Desktop")
                    Return ".\images\PC-offline.jpg"
                Case InStr(1, Description, "Laptop")
                    Return ".\images\Laptop-offline.jpg"
                Case InStr(1, Description, "Server")
                    Return ".\images\Server-offline.jpg"
                Case InStr(1, Description, "Netbook")
                    Return ".\images\Laptop-offline.jpg"
                Case InStr(1, Description, "Notebook")
                    Return ".\images\Laptop-offline.jpg"
                Case InStr(1, Description, "desktop")
                    Return ".\images\PC-offline.jpg"
                Case InStr(1, Description, "laptop")
                    Return ".\images\Laptop-offline.jpg"
                Case InStr(1, Description, "server")
                    Return ".\images\Server-offline.jpg"
                Case InStr(1, Description, "netbook")
                    Return ".\images\Laptop-offline.jpg"
                Case InStr(1, Description, "notebook")
                    Return ".\images\Laptop-offline.jpg"
                Case Else
                    Return ".\images\PC-offline.jpg"
            End Select
        End If

    End Function

    ''' <summary>
    ''' Only exact "Yes" yields "online"; "No", "" or any other text yields "offline".
    ''' </summary>
    Public Function OnlineText(ByVal i As String) As String

        If (i = "Yes") Then
            Return "online"
        Else
            Return "offline"
        End If

    End Function

    ''' <summary>
    ''' Role is consulted only for a healthy disk on a listed bus. Example: ("Healthy", "USB",
    ''' "System Disk") returns USB-OK.jpg and ignores the role.
    ''' </summary>
    Public Function HDImage(ByVal Status As String, ByVal Bus As String, ByVal role As String) As String

        ' Only exact "Healthy" counts as healthy; "Failing", "Failed" and "" all fall to the error
        ' images below.
        If Status = "Healthy" Then
            Select Case Bus
                Case "SCSI", "FireWire", "IDE", "SATA", "ATA", "Unknown"

                    ' Example: ("Healthy", "SATA", "System Disk") returns hd-os.jpg, while
                    ' ("Healthy", "SATA", "Data") returns HD-OK.jpg.
                    If role = "System Disk" Then
                        Return ".\images\hd-os.jpg"
                    Else
                        Return ".\images\HD-OK.jpg"
                    End If

                Case "USB"
                    'Bus = USB
                    Return ".\images\USB-OK.jpg"
                ' Bus names outside the list give the same image as the listed non-USB buses, so
                ' only "USB" actually changes the result.
                Case Else
                    'Bus = unknown
                    Return ".\images\HD-OK.jpg"
            End Select
        Else
            ' Example: ("Failed", "IDE", any role) returns HD-error.jpg, and ("Failing", "USB",
            ' any role) returns USB-error.jpg.
            Select Case Bus
                Case "SCSI", "FireWire", "IDE", "SATA", "ATA", "Unknown"
                    Return ".\images\HD-error.jpg"
                Case "USB"
                    'Bus = USB
                    Return ".\images\USB-error.jpg"
                Case Else
                    'Bus = unknown
                    Return ".\images\HD-error.jpg"
            End Select
        End If

    End Function

    ''' <summary>
    ''' A non-empty custom image name is appended to the Services folder; otherwise the default file
    ''' is used. Example: ("Running", "x.png", "") gives .\images\Services\x.png, and ("Running",
    ''' "", "") gives Service-Running.jpg.
    ''' </summary>
    Public Function ServiceImage(ByVal Status As String, ByVal sRunningImage As String, ByVal sStoppedImage As String) As String

        ' Stays empty for any status other than Running or Stopped, such as "Paused", so such rows
        ' get an empty image path.
        Dim sImage As String = ""

        If (Status = "Running") Then
            If (sRunningImage <> "") Then
                sImage = ".\images\Services\" & sRunningImage
            Else
                sImage = ".\images\Services\Service-Running.jpg"
            End If
        ElseIf (Status = "Stopped") Then
            If (sStoppedImage <> "") Then
                sImage = ".\images\Services\" & sStoppedImage
            Else
                sImage = ".\images\Services\Service-Stopped.jpg"
            End If
        End If

        Return sImage
    End Function

    ''' <summary>
    ''' Returns the label of the action that would change the state. Running gives the Stop text;
    ''' Stopped, Paused, empty or any other status gives the Start text.
    ''' </summary>
    Public Function ServiceStatus(ByVal Status As String) As String

        If (Status = "Running") Then
            Return GetLocalResourceObject("Stop.Text").ToString()
        Else
            Return GetLocalResourceObject("Start.Text").ToString()
        End If

    End Function

    ''' <summary>
    ''' Any status other than exactly "Healthy", including "" and unknown values, maps to the
    ''' bad-health class.
    ''' </summary>
    Public Function HDHealthText(ByVal Status As String) As String

        If Status <> "Healthy" Then
            Return "serverhealthbad"
        Else
            Return "serverhealthok"
        End If

    End Function

    ''' <summary>
    ''' Only "Failing" and "Failed" get the highlight class; "Healthy" and every unlisted status
    ''' return an empty class.
    ''' </summary>
    Public Function HDBGColor(ByVal Status As String) As String
        Select Case Status
            Case "Healthy"
                Return ""
            Case "Failing"
                Return "HDBGColorBad"
            Case "Failed"
                Return "HDBGColorBad"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Session("AutoExit") is compared by late binding, and an absent entry is Nothing, which does
    ''' not equal "Enabled", so the result is "hidden". The return values match
    ''' AutoExitEnabledOnline for every input.
    ''' </summary>
    Private Function AutoExitEnabled(ByVal sOnline As String) As String

        If Session("AutoExit") = "Enabled" Then
            If (sOnline = "Yes") Then
                Return ""
            Else
                Return "hidden"
            End If
        End If

        Return "hidden"
    End Function

    ''' <summary>
    ''' Shows the element only when auto-exit is enabled and the computer is online.
    ''' </summary>
    Private Function AutoExitEnabledOnline(ByVal sOnline As String) As String

        'Using If..Else with three conditions requires too much code
        Dim Show As String = "hidden"

        If Session("AutoExit") = "Enabled" Then
            If (sOnline = "Yes") Then
                Show = ""
            End If
        End If

        Return Show
    End Function

    ''' <summary>
    ''' Pairs with AutoExitEnabledOnline. For an sOnline value that is neither "Yes" nor "No", such
    ''' as "", both helpers return "hidden".
    ''' </summary>
    Private Function AutoExitEnabledOffline(ByVal sOnline As String) As String

        'Using If..Else with three conditions requires too much code
        Dim Show As String = "hidden"

        If Session("AutoExit") = "Enabled" Then
            If (sOnline = "No") Then
                Show = ""
            End If
        End If

        Return Show
    End Function

    Private Function ConvertSize(ByVal sSize As Long) As String
        ' Passes the byte count through unchanged and returns whatever text LegibleSize produces
        ' for the two fixed arguments.
        Return Microsoft.HomeServer.MiscUtils.LegibleSize(sSize, 2, 6)
    End Function
#End Region

#Region "Page"

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The app-relative path is what "~" URLs and GetLocalResourceObject lookups resolve
        ' against for this page.
        Me.AppRelativeVirtualPath = "~/Default.aspx"
        ' Only the first instance builds the list; later instances reuse the shared
        ' __fileDependencies.
        If Not __initialized Then
            ' Upper bound 3 gives four slots, indices 0 to 3, one per dependency below.
            Dim dependencies(3) As String
            dependencies(0) = "~/Default.aspx"
            dependencies(1) = "~/P80.master"
            dependencies(2) = "~/P80.master.vb"
            dependencies(3) = "~/Default.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds, and ASP.NET applies it only when debug compilation
        ' is off.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means page event methods are not wired by name, so handlers must be attached
    ''' explicitly, as the AddHandler calls below do.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        ' This content region receives only a whitespace literal.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlchkRefresh() As CheckBox
        Dim ctrl As New CheckBox()
        ' The page field is assigned before configuration so page code and event handlers reach
        ' this same instance.
        chkRefresh = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkRefresh"
        ctrl.Text = ""
        ctrl.TextAlign = TextAlign.Left
        ' Toggling the box posts the form back at once, which raises CheckedChanged and runs
        ' chkRefresh_CheckedChanged.
        ctrl.AutoPostBack = True
        ' The binding handler runs only when DataBind reaches this control, so Checked is set from
        ' session state only on binding passes.
        AddHandler ctrl.DataBinding, AddressOf __DataBindingchkRefresh
        AddHandler ctrl.CheckedChanged, AddressOf chkRefresh_CheckedChanged
        Return ctrl
    End Function

    Public Sub __DataBindingchkRefresh(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As Control
        Dim target As CheckBox = CType(sender, CheckBox)
        container = target.BindingContainer
        ' CBool accepts "True"/"False" or numeric text. If Session("Refresh") is absent, ToString
        ' on Nothing throws, so it must be set before binding.
        target.Checked = CBool(Session("Refresh").ToString())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Children render in the order they are added, so the checkbox sits inside the refresh div
        ' between the two literals.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""refresh"">"))
        parser.AddParsedSubObject(__BuildControlchkRefresh())
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLocalize8() As Localize
        Dim ctrl As New Localize()
        Localize8 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Localize8"
        ' A missing resource key gives Nothing, which Convert.ToString turns into an empty title
        ' rather than throwing.
        ctrl.Text = Convert.ToString(GetLocalResourceObject("PageTitle.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent4(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        parser.AddParsedSubObject(__BuildControlLocalize8())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As Image
        Dim ctrl As New Image()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "~/images/Attention.png"
        ctrl.Width = New Unit(20, UnitType.Pixel)
        ctrl.Height = New Unit(20, UnitType.Pixel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLocalize26() As Localize
        Dim ctrl As New Localize()
        Localize26 = ctrl
        ctrl.ID = "Localize26"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("AutoExitAction.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblAEActionMessage() As Label
        Dim ctrl As New Label()
        lblAEActionMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAEActionMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnAEActionYes() As Button
        Dim ctrl As New Button()
        btnAEActionYes = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnAEActionYes"
        ctrl.CssClass = "button"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("Yes.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnAEActionNo() As Button
        Dim ctrl As New Button()
        btnAEActionNo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnAEActionNo"
        ctrl.CssClass = "button"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("No.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnAEActionComputer() As HiddenField
        Dim ctrl As New HiddenField()
        hdnAEActionComputer = ctrl
        ctrl.ID = "hdnAEActionComputer"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnAEAction() As HiddenField
        Dim ctrl As New HiddenField()
        hdnAEAction = ctrl
        ctrl.ID = "hdnAEAction"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpnlAEAction() As Panel
        Dim ctrl As New Panel()
        pnlAEAction = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlAEAction"
        ' The panel starts hidden and nothing inside it renders until page code sets Visible to
        ' True.
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        ' Order of children: header with icon and title, message label, Yes and No buttons, then
        ' the two hidden fields.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""StatusHeader"">"))
        parser.AddParsedSubObject(__BuildControl__control2())
        parser.AddParsedSubObject(New LiteralControl(" "))
        parser.AddParsedSubObject(__BuildControlLocalize26())
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControllblAEActionMessage())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlbtnAEActionYes())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlbtnAEActionNo())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ' Hidden field values are written into the form and read back on postback, so they carry
        ' state between the prompt and the button click.
        parser.AddParsedSubObject(__BuildControlhdnAEActionComputer())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlhdnAEAction())
        parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage3() As Image
        Dim ctrl As New Image()
        Image3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image3"
        ctrl.ImageUrl = "~/images/Symbol-Help.png"
        ctrl.Width = New Unit(20, UnitType.Pixel)
        ctrl.Height = New Unit(20, UnitType.Pixel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLocalize29() As Localize
        Dim ctrl As New Localize()
        Localize29 = ctrl
        ctrl.ID = "Localize29"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("SendMessageToComputer.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLocalize30() As Localize
        Dim ctrl As New Localize()
        Localize30 = ctrl
        ctrl.ID = "Localize30"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("SendMessageToComputerName.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLocalize31() As Localize
        Dim ctrl As New Localize()
        Localize31 = ctrl
        ctrl.ID = "Localize31"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("SendMessageToComputerMessage.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblAEMessageComputerName() As Label
        Dim ctrl As New Label()
        lblAEMessageComputerName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAEMessageComputerName"
        ctrl.CssClass = "ServiceText"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnAEMessageComputerIP() As HiddenField
        Dim ctrl As New HiddenField()
        hdnAEMessageComputerIP = ctrl
        ctrl.ID = "hdnAEMessageComputerIP"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtAEMessageName() As TextBox
        Dim ctrl As New TextBox()
        txtAEMessageName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtAEMessageName"
        ctrl.Width = New Unit(400, UnitType.Pixel)
        ' MultiLine mode renders a textarea, so the message can span several lines.
        ctrl.TextMode = TextBoxMode.MultiLine
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbAEMessage() As Button
        Dim ctrl As New Button()
        bAEMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bAEMessage"
        ctrl.CssClass = "button"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("SendMessage.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbCancelAEMessage() As Button
        Dim ctrl As New Button()
        bCancelAEMessage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bCancelAEMessage"
        ctrl.CssClass = "button"
        ctrl.Text = Convert.ToString(GetLocalResourceObject("Cancel.Text"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpnlAEMessage() As Panel
        Dim ctrl As New Panel()
        pnlAEMessage = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pnlAEMessage"
        ' Like pnlAEAction, this panel starts hidden and must be made visible by page code.
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""StatusHeader"">"))
        parser.AddParsedSubObject(__BuildControlImage3())
        parser.AddParsedSubObject(__BuildControlLocalize29())
        ' The icon and title share the header div with no literal between them; a second div holds
        ' the bold field captions.
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        <div class=""AutoExitVolume1"">" & vbCrLf & "            <b>"))
        parser.AddParsedSubObject(__BuildControlLocalize30())
        parser.AddParsedSubObject(New LiteralControl(" </b><br />" & vbCrLf & "            <b>"))
        parser.AddParsedSubObject(__BuildControlLocalize31())
        parser.AddParsedSubObject(New LiteralControl("</b> " & vbCrLf & "        </div>" & vbCrLf & "        <div class=""AutoExitVolume2"">" & vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControllblAEMessageComputerName())
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "            "))
        ' Sits beside the visible computer-name label, so the value goes back with the form on
        ' postback without being displayed.
        parser.AddParsedSubObject(__BuildControlhdnAEMessageComputerIP())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControltxtAEMessageName())
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControlbAEMessage())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(__BuildControlbCancelAEMessage())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div class=""clear""></div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage4() As Image
        Dim ctrl As New Image()
        Image4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image4"
        ' Unlike the attention icon, this image has an ID and a page field, so page code can reach
        ' it.
        ctrl.ImageUrl = "~/images/Symbol-Information.png"
        ctrl.Width = New Unit(20, UnitType.Pixel)
        ctrl.Height = New Unit(20, UnitType.Pixel)
        Return ctrl
    End Function

#End Region

End Class
End Namespace
