''' <summary>
''' Holds the setup page where the user picks language, interface, refresh, rate, shared size, auto
''' exit, Cloudberry and torrent options and saves them. On the first request it fills the controls
''' from session values and shows the welcome text only while the session is not marked as
''' configured. Saving joins the chosen values into one comma-separated key=value line, passes it to
''' WriteOutText under the name Config, and copies the same values into session through SetSessions
''' before redirecting to Default.aspx. PreInit applies the language before controls load, and the
''' torrent location panel follows the Torrent setting on every request and whenever that list
''' changes.
''' </summary>
Public Class Config
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents Localize11 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize14 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize15 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents WelcomeText As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Localize16 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lstLanguage As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Localize1 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lstGUI As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Localize2 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize3 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lstRefresh As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Localize4 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize5 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents txtRate As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Localize6 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize7 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lstShareSize As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Localize8 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize17 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lstTorrent As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Localize18 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize19 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize20 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents txtTorrentLocation As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents pnlTorrentLocation As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Localize9 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lstAutoExit As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Localize10 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize12 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lstCloudberry As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Localize13 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents btnConfigSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents pnlAddins As Global.System.Web.UI.WebControls.Panel

    ''' <summary>
    ''' Shared instance used only by the save handler; Page_PreInit creates its own local instance
    ''' instead.
    ''' </summary>
    Dim Tools As New cTools

    Protected Sub btnConfigSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnConfigSave.Click
        Dim Rate As Integer
        Dim strConfigData As String

        ' Get Values to save to Config

        If Not Integer.TryParse(txtRate.Text, Rate) Then
            ' An empty or non-numeric entry such as "abc" falls back to 30, while any text that
            ' parses, even "-5", is kept as typed.
            Rate = 30
        End If

        'Create string for writing to config file
        strConfigData = "Configured=1,GUI=" + lstGUI.SelectedValue + _
            ",AutoExit=" + lstAutoExit.SelectedValue + _
            ",Refresh=" + lstRefresh.SelectedValue + _
            ",Rate=" & Rate & _
            ",SharedSize=" + lstShareSize.SelectedValue + _
            ",Language=" + lstLanguage.SelectedValue + _
            ",Cloudberry=" + lstCloudberry.SelectedValue + _
            ",Torrent=" + lstTorrent.SelectedValue + _
            ",TLocation=" + txtTorrentLocation.Text

        ' A typical line looks like Configured=1,GUI=x,AutoExit=y,...,TLocation=path; values are
        ' joined unescaped, so the pairs stay separable only while no value contains a comma or
        ' equals sign.
        Tools.WriteOutText("Config", strConfigData, "")

        'Set Sessions
        SetSessions()

        'Redirect back to default
        Response.Redirect("~/Default.aspx")
    End Sub

    ''' <summary>
    ''' Controls are filled from session only on the first GET, so on postbacks the user's unsaved
    ''' edits in the controls are not overwritten.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Not IsPostBack Then

            ' Show Welcome Message
            If Session.Item("Configured") = 1 Then
                ' SetSessions stores "1" as a string, and loose comparison converts it so it
                ' equals the number 1; with no stored value the test fails and the welcome text is
                ' shown.
                WelcomeText.Visible = False
            Else
                WelcomeText.Visible = True
            End If

            'Set options from session variables
            If Session("Language") <> Nothing Then lstLanguage.SelectedValue = Session("Language")
            ' An unset item is Nothing, which compares equal to "" as well, so the Nothing and ""
            ' tests below behave the same; any stored value must match an item in its list for
            ' SelectedValue to accept it.
            If Session("Refresh") <> Nothing Then lstRefresh.SelectedValue = Session("Refresh")
            If Session("Rate") <> "" Then txtRate.Text = Session("Rate")
            If Session("GUI") <> "" Then lstGUI.SelectedValue = Session("GUI")
            If Session("AutoExit") <> "" Then lstAutoExit.SelectedValue = Session("AutoExit")
            If Session("SharedSize") <> "" Then lstShareSize.SelectedValue = Session("SharedSize")
            If Session("Cloudberry") <> "" Then lstCloudberry.SelectedValue = Session("Cloudberry")
            If Session("Torrent") <> "" Then lstTorrent.SelectedValue = Session("Torrent")
            If Session("TLocation") <> "" Then txtTorrentLocation.Text = Session("TLocation")

        End If

        ' Runs on every request and reads session rather than the list, so on a lstTorrent
        ' postback the change handler, which fires after Load, decides the final visibility.
        If Session("Torrent") = "Enabled" Then
            pnlTorrentLocation.Visible = True
        Else
            pnlTorrentLocation.Visible = False
        End If
    End Sub

#Region "Function Config"
    ''' <summary>
    ''' The rate here is the raw text, so "abc" is stored in session as "abc" while the saved line
    ''' gets 30; only an empty box becomes "30".
    ''' </summary>
    Public Sub SetSessions()
        Session("Configured") = "1"
        Session("Refresh") = lstRefresh.SelectedValue
        If Not txtRate.Text = "" Then
            Session("Rate") = txtRate.Text
        Else
            Session("Rate") = "30"
        End If
        Session("GUI") = lstGUI.SelectedValue
        Session("AutoExit") = lstAutoExit.SelectedValue
        Session("SharedSize") = lstShareSize.SelectedValue
        Session("Language") = lstLanguage.SelectedValue
        Session("Cloudberry") = lstCloudberry.SelectedValue
        Session("Torrent") = lstTorrent.SelectedValue
        Session("TLocation") = txtTorrentLocation.Text
    End Sub
#End Region

    Protected Sub lstLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim sLocale As String = ""

        Select Case lstLanguage.SelectedValue
            Case "English" : sLocale = "en-US"
            Case "French" : sLocale = "fr-FR"
            Case "German" : sLocale = "de-DE"
            Case "Japanese" : sLocale = "ja-JP"
        End Select

        ' Stored before the redirect so the fresh GET that follows finds it in session and
        ' Page_Load puts it back into the list.
        Session("Language") = lstLanguage.SelectedValue

        ' A value outside the four cases leaves sLocale empty, and CultureInfo("") gives the
        ' invariant culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(sLocale)
        System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
        Response.Redirect(Request.Url.LocalPath)

        InitializeCulture()
    End Sub

    ''' <summary>
    ''' PreInit runs before control state and resources load, so the language has to be applied here
    ''' to affect this request's localized text.
    ''' </summary>
    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As EventArgs) Handles Me.PreInit
        Dim Tools As New cTools
        Tools.SetLanguage()
        InitializeCulture()
    End Sub

    ''' <summary>
    ''' Gives immediate feedback on the postback, before the choice is saved to session for the
    ''' Page_Load check.
    ''' </summary>
    Protected Sub lstTorrent_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstTorrent.SelectedIndexChanged
        If lstTorrent.SelectedValue = "Enabled" Then
            pnlTorrentLocation.Visible = True
        Else
            pnlTorrentLocation.Visible = False
        End If
    End Sub
End Class
