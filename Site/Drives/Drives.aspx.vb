Imports System.Web.UI.WebControls
Imports Microsoft.HomeServer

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
        Dim disks() = Microsoft.HomeServer.Controls.QSM.QSMMgr.GetDisks()
        Dim mdd(disks.Length - 1) As GetDisks
        Dim p As Integer = 0

        For Each md As Microsoft.HomeServer.Controls.QSM.Disk In disks
            With md
                'Creates information percentage for display
                Dim pervalue As Double = Math.Round(.UsedSpace / .Capacity * 100, 0)
                Dim perfreeValue As Double = Math.Round(.FreeSpace / .Capacity * 100, 0)
                mdd(p) = New GetDisks(CInt(.BusType), MiscUtils.LegibleSize(.Capacity, 2, 6), MiscUtils.LegibleSize(.FreeSpace, 2, 6), .ID, .IsConnected, .IsExternal, .IsHidden, .IsUsedByBackupDatabase, .Location, .MountPath, .Name, .QsmDisk.ToString(), CInt(.Role), CInt(.Status), .StatusText, .SystemId, MiscUtils.LegibleSize(.UsedSpace, 2, 6), CInt(perfreeValue), CInt(pervalue))
            End With
            p = p + 1
        Next

        lvGetDisks.DataSource = mdd
        lvGetDisks.DataBind()
    End Sub

    Protected Sub Page_PreInit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreInit
        Dim Tools As New cTools
        Tools.SetLanguage()
        InitializeCulture()
    End Sub
End Class
