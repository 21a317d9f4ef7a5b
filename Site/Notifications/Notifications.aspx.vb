' Code-behind for the notifications page. On load it asks notificationClass for the health state,
' then binds the shared aNotifications list to lvNotifications.
Imports System.Web
Imports System.Web.SessionState

Imports Health_Notifications

Public Class Notifications
    Inherits System.Web.UI.Page
    Implements IRequiresSessionState

    Protected WithEvents Localize1 As System.Web.UI.WebControls.Localize
    Protected WithEvents lvNotifications As System.Web.UI.WebControls.ListView

    Dim notificationClass As New NotificationItem.NotificationCallBackClass

#Region "************PAGE LOAD EVENTS**************"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        notificationClass.GetHealthState()
        Me.lvNotifications.DataSource = NotificationItem.aNotifications
        Me.lvNotifications.DataBind()
    End Sub

    ''' <summary>
    ''' Sets the language before InitializeCulture, so the culture is already chosen when that call
    ''' runs.
    ''' </summary>
    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreInit
        Dim oTools As New cTools
        oTools.SetLanguage()
        Me.InitializeCulture()
    End Sub
#End Region

End Class
