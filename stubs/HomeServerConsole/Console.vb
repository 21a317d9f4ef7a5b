' Stand-in for the home server console's extensibility interfaces (Microsoft.HomeServer.Extensibility)
' and its WinForms controls (Microsoft.HomeServer.Controls): plain controls with the members that a
' settings tab sets, and the interfaces through which the console loads a tab.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.HomeServer.Extensibility
    ''' <summary>What the console hands a tab: its services.</summary>
    Public Interface IConsoleServices
    End Interface

    ''' <summary>A tab that the console shows: its text, its image and its control.</summary>
    Public Interface IConsoleTab
        ReadOnly Property TabText() As String
        ReadOnly Property TabImage() As Bitmap
        ReadOnly Property TabControl() As Control
    End Interface
End Namespace

Namespace Microsoft.HomeServer.Controls
    ''' <summary>A framed box with a header line.</summary>
    Public Class LineBox
        Inherits Panel

        Public ReadOnly Header As New Label With {.Dock = DockStyle.Top, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
            Controls.Add(Header)
        End Sub
    End Class

    ''' <summary>A strip in one colour.</summary>
    Public Class Line
        Inherits Panel

        Public Property Color As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property
    End Class

    Public Class WizardPageFieldLabel
        Inherits Label
    End Class

    Public Class WizardPageBoldLabel
        Inherits Label
    End Class

    Public Class QRadioButton
        Inherits RadioButton
    End Class

    Public Class PropertyPageCheckBox
        Inherits CheckBox
    End Class

    Public Class WizardPageListBox
        Inherits ListBox
    End Class

    Public Class MessageListBox
        Inherits Panel
    End Class

    ''' <summary>A line of help text for a help topic.</summary>
    Public Class HelpLinkPanel
        Inherits Label

        Public Property Topic As String
    End Class

    ''' <summary>A link that opens its address in the local browser, through the desktop's opener (xdg-open).</summary>
    Public Class LocalBrowserLink
        Inherits LinkLabel

        Protected Overrides Sub OnLinkClicked(ByVal e As LinkLabelLinkClickedEventArgs)
            MyBase.OnLinkClicked(e)
            Process.Start("xdg-open", CStr(e.Link.LinkData))
        End Sub
    End Class

    ''' <summary>A tab control whose headers are drawn in the given colours and font.</summary>
    Public Class CustomTabControl
        Inherits TabControl

        Public Property HeaderColor As Color
        Public Property HeaderFont As Font
        Public Property HeaderForeColor As Color
        Public Property TabHeaderColor As Color

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            Dim selected As Boolean = e.Index = SelectedIndex
            Using back As New SolidBrush(If(selected, HeaderColor, TabHeaderColor)), fore As New SolidBrush(HeaderForeColor)
                e.Graphics.FillRectangle(back, e.Bounds)
                e.Graphics.DrawString(TabPages(e.Index).Text, If(HeaderFont, Font), fore, e.Bounds.X + 3, e.Bounds.Y + 3)
            End Using
        End Sub
    End Class
End Namespace
