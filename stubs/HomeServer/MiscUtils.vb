' Stand-in for the Windows Home Server's Microsoft.HomeServer.MiscUtils: sizes in readable units.
Imports System.Globalization

Namespace Microsoft.HomeServer
    Public Class MiscUtils
        Private Shared ReadOnly Units() As String = {"B", "KB", "MB", "GB", "TB", "PB", "EB"}

        ''' <summary>The size in the largest unit (at most Units(maxUnit)) that keeps it at 1 or more, with the given decimals, e.g. "1.50 GB".</summary>
        Public Shared Function LegibleSize(ByVal bytes As Long, ByVal decimals As Integer, ByVal maxUnit As Integer) As String
            Dim value As Double = bytes
            Dim unit As Integer = 0
            While Math.Abs(value) >= 1024 AndAlso unit < Math.Min(maxUnit, Units.Length - 1)
                value /= 1024
                unit += 1
            End While
            If unit = 0 Then Return bytes.ToString(CultureInfo.CurrentCulture) & " " & Units(0)
            Return value.ToString("N" & decimals, CultureInfo.CurrentCulture) & " " & Units(unit)
        End Function
    End Class
End Namespace
