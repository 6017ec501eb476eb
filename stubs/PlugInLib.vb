' Stand-in for the TORTERIO CAD host's plug-in library (TORTERIO.PlugInLib and the controls it
' hands to plug-ins): only the members that the Graphik Toolbox calls. The host is not rebuilt.

Namespace PlugInLib

    ''' <summary>Marks a class as a plug-in tab of the host; the host shows it under Caption.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class PlugInInfoAttribute
        Inherits Attribute

        Public ReadOnly Caption As String

        Public Sub New(name As String, flag1 As Boolean, caption As String, flag2 As Boolean, text As String, flag3 As Boolean)
            Me.Caption = caption
        End Sub
    End Class

    ''' <summary>Base of a plug-in tab: the host sets PlugInManager and reports document changes.</summary>
    Public MustInherit Class AbstractPlugInUC
        Inherits UserControl

        Public Property PlugInManager As PlugInManager

        Public Overridable Sub XMLDocChanged(ByVal CurrXMLDoc As XMLStructure.XMLDocument.XMLDoc)
        End Sub
    End Class

    Public Class PlugInManager
        Public Shared Property Instance As PlugInManager
        Public Property SecurityProvider As SecurityProvider
        ''' <summary>The host's drawing view.</summary>
        Public Property DWFView As Control

        ''' <summary>Shows the help topic in a window of its own, not modal.</summary>
        Public Sub ShowHelp(owner As Control, topic As String)
            Dim frm As New Form With {.Text = "Hilfe", .Size = New Size(600, 150)}
            frm.Controls.Add(New TextBox With {.Text = topic, .ReadOnly = True, .Multiline = True, .Dock = DockStyle.Fill})
            frm.Show(owner.FindForm())
        End Sub

        Public Sub RefreshDWFView()
            DWFView.Refresh()
        End Sub
    End Class

    Public Class SecurityProvider
        Public Property CurrentUser As TORTERIOUser

        Public Function GetInheritedSecPolicy(name As String) As Secure.Interface.ISecurityPolicy
            Return New Secure.Interface.SecurityPolicy With {.Name = name}
        End Function
    End Class

    Public Class TORTERIOUser
        Public Property ID As Integer
    End Class

    Namespace Secure.[Interface]
        Public Interface ISecurityPolicy
        End Interface

        Public Class SecurityPolicy
            Implements ISecurityPolicy
            Public Property Name As String
        End Class
    End Namespace

    ''' <summary>The header of a plug-in tab: its title, a help and a reports button.</summary>
    Public Class ucHeader
        Inherits UserControl

        Public Event HelpClicked As EventHandler

        Private ReadOnly lblTitle As New Label With {.Dock = DockStyle.Fill, .Font = New Font("Arial", 14, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly cmdReports As New Button With {.Text = "Berichte", .Dock = DockStyle.Right}
        Private WithEvents cmdHelp As New Button With {.Text = "Hilfe", .Dock = DockStyle.Right}

        Public Sub New()
            Controls.AddRange({lblTitle, cmdReports, cmdHelp})
        End Sub

        Public Property Title As String
            Get
                Return lblTitle.Text
            End Get
            Set(value As String)
                lblTitle.Text = value
            End Set
        End Property

        Public Property ShowReports As Boolean
            Get
                Return cmdReports.Visible
            End Get
            Set(value As Boolean)
                cmdReports.Visible = value
            End Set
        End Property

        Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
            RaiseEvent HelpClicked(Me, e)
        End Sub
    End Class

    Public Class FReports
        Inherits Form
    End Class

End Namespace

Namespace BLL
    Public Class TORTERIOHelpProvider
        Inherits HelpProvider
    End Class
End Namespace

Public Class TORTERIO_ListView
    Inherits ListView
End Class
