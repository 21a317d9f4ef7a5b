' Binds the server's disk list to lvGetDisks on each load, after PreInit has set the language and
' culture used for resource text and formatting.
Imports System.Web.UI.WebControls

''' <summary>
''' The Drives page: every disk of the server with all its details.
''' </summary>
Public Class Drives
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents Localize8 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents Localize1 As Global.System.Web.UI.WebControls.Localize
    Protected WithEvents lvGetDisks As Global.System.Web.UI.WebControls.ListView

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lvGetDisks.DataSource = GetDisks.FromServer()
        lvGetDisks.DataBind()
    End Sub

    ''' <summary>
    ''' Runs before Load, so the language is set before resource text is read and values are
    ''' formatted.
    ''' </summary>
    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreInit
        Dim Tools As New cTools
        Tools.SetLanguage()
        InitializeCulture()
    End Sub
End Class
