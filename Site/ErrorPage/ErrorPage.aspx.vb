Imports System.Web.UI

Partial Class ErrorPage
    Inherits Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Read in the Error logs and display them in the textbox.
        Dim tools As New cTools
        Dim sFile As String = tools.ReadInText("Error", "")
        If sFile <> "" Then
            txtErrorMsg.Text = sFile
        Else
            txtErrorMsg.Text = "No errors to display for today."
        End If

        'Hide the log file2 info link
        If Session("ErrorLink") = True Then
            NewError.Visible = False
            ViewErrors.Visible = True
        Else
            ' Also taken when ErrorLink is not in the session, as a missing value compares as
            ' False.
            NewError.Visible = True
            ViewErrors.Visible = False
        End If
        lblErrorLogSize.Text = tools.GetDirSize("Error")
        lblErrorLogCount.Text = tools.CountFiles("Error")
    End Sub

    Protected Sub btnPurgeErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurgeErrors.Click
        'ask if the user is sure.
        pnlConfirm.Visible = True
    End Sub

    Protected Sub btnNO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNO.Click
        'If the user selects NO then hide the panel.
        pnlConfirm.Visible = False
    End Sub

    Protected Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        'If the user selects yes then purge the error logs.
        Dim tools As New cTools
        tools.DeleteFiles()
        pnlConfirm.Visible = False
        ' Reloading the URL ends this request with a fresh GET, so Page_Load shows the emptied
        ' log, size and count, and a refresh cannot repeat the purge.
        Page.Response.Redirect(Page.Request.Url.ToString, True)
    End Sub

    ''' <summary>
    ''' Language is set in PreInit, before controls are built, so the Localize controls render in
    ''' the user's language.
    ''' </summary>
    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As EventArgs) Handles Me.PreInit
        Dim tools As New cTools
        tools.SetLanguage()
        InitializeCulture()
    End Sub
End Class
