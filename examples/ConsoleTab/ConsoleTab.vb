' Does the home server console's part for P80's settings tab, and no more: creates the tab class as
' the console does and shows the tab's control in a window titled with the tab's text.
Imports System.Windows.Forms
Imports Microsoft.HomeServer.Extensibility

Module ConsoleTab
    ''' <summary>The services that the console hands to a tab.</summary>
    Private Class ConsoleServices
        Implements IConsoleServices
    End Class

    Sub Main()
        Dim tab As IConsoleTab
        Try
            tab = New HomeServerConsoleTab.P80.HomeServerTabExtender(480, 500, New ConsoleServices())
        Catch ex As Exception
            Console.Error.WriteLine("The console could not create the tab: " & ex.ToString())
            Environment.Exit(1)
            Return
        End Try
        Dim window As New Form With {.Text = tab.TabText, .ClientSize = tab.TabControl.Size}
        window.Controls.Add(tab.TabControl)
        Application.Run(window)
    End Sub
End Module
