' Stand-in for the TORTERIO CAD host program: one window with a drawing view and the plug-in tabs
' beside it. It sets up the plug-in manager, the active project and an open document, as the host does.
Imports System.Reflection
Imports TORTERIO.PlugInLib
Imports TORTERIO.XMLStructure
Imports TORTERIO.XMLStructure.XMLDocument
Imports TORTERIO.TORTERIO2DEngine.TORTERIODocuments

Public Module Program
    ''' <summary>
    ''' Starts the host with the plug-ins found in its own folder. The project folder is the first
    ''' argument, else "Projekt" in the working folder.
    ''' </summary>
    <STAThread>
    Public Sub Main(args As String())
        Dim plugIns As New List(Of Type)
        For Each dll As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll")
            Try
                plugIns.AddRange(Assembly.LoadFrom(dll).GetExportedTypes().Where(Function(t) t.IsDefined(GetType(PlugInInfoAttribute), False)))
            Catch ex As Exception
                ' Not a plug-in assembly.
            End Try
        Next
        Application.Run(New HostForm(If(args.Length > 0, args(0), "Projekt"), plugIns))
    End Sub
End Module

Public Class HostForm
    Inherits Form

    Public ReadOnly View As New DrawingView With {.Dock = DockStyle.Fill}
    Public ReadOnly PlugIns As New List(Of AbstractPlugInUC)
    Private ReadOnly tabs As New TabControl With {.Dock = DockStyle.Right, .Width = 450}
    Private ReadOnly m_PlugInTypes As IEnumerable(Of Type)

    Public Sub New(projectFolder As String, plugInTypes As IEnumerable(Of Type))
        Text = "TORTERIO"
        Size = New Size(1200, 750)
        Dim menu As New MenuStrip
        menu.Items.Add("Neues Dokument", Nothing, Sub() OpenDocument())
        Controls.AddRange({View, tabs, menu})

        PlugInManager.Instance = New PlugInManager With {.DWFView = View,
            .SecurityProvider = New SecurityProvider With {.CurrentUser = New TORTERIOUser With {.ID = 1}}}
        XMLProject.ActiveProject = New XMLProject(projectFolder)
        OpenDocument()
        m_PlugInTypes = plugInTypes
    End Sub

    ''' <summary>
    ''' The plug-ins are created once the window has its size: a tab laid out at a smaller size
    ''' first would lose its anchored controls' margins under Mono.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        For Each t As Type In m_PlugInTypes
            Dim uc As AbstractPlugInUC = Activator.CreateInstance(t)
            uc.PlugInManager = PlugInManager.Instance
            uc.Dock = DockStyle.Fill
            Dim page As New TabPage(t.GetCustomAttribute(Of PlugInInfoAttribute)().Caption)
            tabs.TabPages.Add(page)
            page.Controls.Add(uc)
            PlugIns.Add(uc)
            uc.XMLDocChanged(XMLDoc.CurrentXMLDoc)
        Next
    End Sub

    ''' <summary>Makes a new, empty document current and tells the plug-ins of it.</summary>
    Public Sub OpenDocument()
        Dim doc As New SHGDocument
        AddHandler doc.Changed, Sub() View.Invalidate()
        XMLDoc.CurrentXMLDoc = New XMLDoc With {.GraphDoc = doc}
        For Each uc As AbstractPlugInUC In PlugIns
            uc.XMLDocChanged(XMLDoc.CurrentXMLDoc)
        Next
        View.Invalidate()
    End Sub
End Class

''' <summary>Draws the current document's icons, marks the selected ones and hands clicks to it.</summary>
Public Class DrawingView
    Inherits Control

    Public Sub New()
        DoubleBuffered = True
        BackColor = Color.White
    End Sub

    Private ReadOnly Property Doc As SHGDocument
        Get
            Return XMLDoc.CurrentXMLDoc.GraphDoc
        End Get
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        For Each icon In Doc.Icons
            e.Graphics.DrawImage(icon.Image, icon.Bounds)
            If Doc.SelectedObjects.Contains(icon) Then
                Using pen As New Pen(Color.Blue) With {.DashStyle = Drawing2D.DashStyle.Dash}
                    e.Graphics.DrawRectangle(pen, Rectangle.Round(icon.Bounds))
                End Using
            End If
        Next
        If Doc.PendingImage IsNot Nothing Then
            e.Graphics.DrawString("Klicken Sie in die Zeichnung, um das Symbol zu platzieren.", Font, Brushes.Black, 4, 4)
        End If
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        Doc.ClickAt(e.X, e.Y)
    End Sub
End Class
