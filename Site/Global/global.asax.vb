' Logs each unhandled application error by taking the root exception behind the server's last
' error and passing its message and stack trace to ErrHandler.WriteError; the other application
' and session handlers are empty.
Imports System.Web.SessionState
Imports System.Web
Imports System.Web.HttpApplication
Imports System.Web.Mail
Imports Microsoft.VisualBasic
Namespace ASP
Public Class global_asax
    Inherits System.Web.HttpApplication
    Public Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Sub Application_Error(ByVal Sender As Object, ByVal E As EventArgs)
        ' With no recorded error there is nothing to log, and GetBaseException below would fail on
        ' Nothing.
        If System.Web.HttpContext.Current.Server.GetLastError Is Nothing Then
            Exit Sub
        End If
        ' GetBaseException follows InnerException to the root cause, so a wrapping exception does
        ' not hide the real message.
        Dim objFatalErr As Exception = System.Web.HttpContext.Current.Server.GetLastError().GetBaseException
        Dim strBody As String
        strBody = String.Empty
        ' The text becomes the message, a CRLF, then "StackTrace: " and the trace.
        strBody &= objFatalErr.Message
        strBody &= vbCrLf & "StackTrace: " & objFatalErr.StackTrace
        ErrHandler.WriteError(strBody)
    End Sub
    Public Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class
End Namespace
