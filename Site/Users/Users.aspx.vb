Imports System.Web.UI.WebControls
Imports Microsoft.HomeServer.SDK.Interop.v1
Imports Microsoft.HomeServer.Controls

Public Class Users
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
   
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ListUsers()
    End Sub
    Private Sub ListUsers()
        Try
            Dim oConnector As New WHSInfoClass
            Dim oUsers = oConnector.GetUsersInfo()
            Dim oWHSUsers(1) As WHSUsers
            Dim x As Integer = 0
            ReDim oWHSUsers(oUsers.Length - 1)
            For Each oUser As IUserInfo In oUsers
                With oUser
                    Dim o As New WHSUsers(.Enabled, .FirstName, .LastName, .LogOnName, .RemoteAllowed, .PasswordStrength)
                    oWHSUsers(x) = o
                    x = x + 1
                End With

            Next
            lvUsers.DataSource = oWHSUsers
            lvUsers.DataBind()
        Catch ex As Exception
            ErrHandler.WriteError("Error happened trying to list the users on the users page. Error: " & ex.Message)
        End Try

    End Sub
    Protected Sub btnNo_Click(sender As Object, e As System.EventArgs) Handles btnNo.Click
        pnlConfirm.Visible = False
    End Sub

    Protected Sub btnYes_Click(sender As Object, e As System.EventArgs) Handles btnYes.Click
        pnlConfirm.Visible = False
        UserUtils.SetUserState(hdnLogonName.Value, CBool(hdnEnabled.Value))
        Page.Response.Redirect(Page.Request.Url.ToString(), True)
    End Sub

    Protected Sub lvUsers_ItemCommand(sender As Object, e As System.Web.UI.WebControls.ListViewCommandEventArgs) Handles lvUsers.ItemCommand
        Dim LogonName As HiddenField = CType(e.Item.FindControl("hdnLogonName"), HiddenField)
        Dim Enabled As HiddenField = CType(e.Item.FindControl("hdnEnabled"), HiddenField)
        If Enabled.Value = "Yes" Then
            lblMessage.Text = GetLocalResourceObject("DisableAccount.Text").ToString() & LogonName.Value
        Else
            lblMessage.Text = GetLocalResourceObject("EnableAccount.Text").ToString() & LogonName.Value
        End If

        If Enabled.Value = "No" Then
            hdnEnabled.Value = "True"
        Else
            hdnEnabled.Value = "False"
        End If

        hdnLogonName.Value = LogonName.Value
        pnlConfirm.Visible = True
    End Sub

    Protected Sub Page_PreInit(sender As Object, e As System.EventArgs) Handles Me.PreInit
        Dim o As New cTools
        o.SetLanguage()
        Me.InitializeCulture()
    End Sub
End Class
