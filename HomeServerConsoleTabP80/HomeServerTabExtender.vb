Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.HomeServer.Extensibility

''' <summary>
''' The class that the home server's console creates to show P80's settings tab: it hands over the
''' settings control with the tab's text and image.
''' </summary>
Public Class HomeServerTabExtender
    Implements IConsoleTab

    Private ReadOnly settings As SettingsTabUserControl

    Public Sub New(ByVal width As Integer, ByVal height As Integer, ByVal consoleServices As IConsoleServices)
        settings = New SettingsTabUserControl(width, height, consoleServices)
    End Sub

    Public ReadOnly Property TabText() As String Implements IConsoleTab.TabText
        Get
            Return "P80"
        End Get
    End Property

    Public ReadOnly Property TabImage() As Bitmap Implements IConsoleTab.TabImage
        Get
            Return New Bitmap(GetType(HomeServerTabExtender).Assembly.GetManifestResourceStream("P80.png"))
        End Get
    End Property

    Public ReadOnly Property TabControl() As Control Implements IConsoleTab.TabControl
        Get
            Return settings
        End Get
    End Property
End Class
