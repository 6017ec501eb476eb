Imports System.Reflection
Imports TORTERIO
Imports TORTERIO.TORTERIO2DEngine.TORTERIODocuments
Imports TORTERIO.TORTERIO2DEngine.TORTERIOGraphObjects
Imports TORTERIO.XMLStructure

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The host stand-in's window with the Graphik Toolbox, opened on a new project folder as the
''' start does; the given templates are stored through DBLayer before the tab loads its list.
''' </summary>
Public Class Harness
    Implements IDisposable

    Public ReadOnly Host As HostForm
    Public ReadOnly Sel As uc_Selection
    Public ReadOnly Ds As TORTERIODataSource

    Public Sub New(ParamArray templates() As ItemTemplate)
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Ds = New XMLProject(folder).GetDataSource(GarlaRen.My.Settings.DataSource)
        For Each tpl As ItemTemplate In templates
            DBLayer.UpdateInsertTemplate(Ds, tpl)
        Next
        Host = New HostForm(folder, {GetType(GToolboxMain)})
        Host.Show()
        Application.DoEvents()
        Sel = DirectCast(Host.PlugIns(0), GToolboxMain).Uc_Selection1
    End Sub

    Public ReadOnly Property Doc As SHGDocument
        Get
            Return XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc
        End Get
    End Property

    ''' <summary>A template with a red image of 20 x 10 pixels.</summary>
    Public Shared Function Template(name As String) As ItemTemplate
        Dim bmp As New Bitmap(20, 10)
        Graphics.FromImage(bmp).Clear(Color.Red)
        Return New ItemTemplate With {.Name = name, .Image = bmp, .Ebene = "Ebene " & name, .Theme = "Thema " & name,
            .GewerkId = 7, .Alignment = 2, .Rotation = 45}
    End Function

    ''' <summary>Whether the image's centre is red, as the templates' images are (in 16-bit colour).</summary>
    Public Shared Function IsRed(image As Bitmap) As Boolean
        Dim pixel As Color = image.GetPixel(image.Width \ 2, image.Height \ 2)
        Return pixel.R > 200 AndAlso pixel.G < 50
    End Function

    Public Function Item(name As String) As ListViewItem
        Return Sel.lv_templates.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text = name)
    End Function

    Public Sub Choose(name As String)
        Item(name).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>Activates the template and clicks in the drawing at x, y; returns the placed icon.</summary>
    Public Function Place(name As String, x As Double, y As Double) As SHGIcon
        Choose(name)
        Sel.cmdDraw.PerformClick()
        Doc.ClickAt(x, y)
        Return Doc.Icons.Last()
    End Function

    ''' <summary>
    ''' Runs action and answers each modal box it opens with the next of answers; returns the
    ''' boxes' messages (Mono's message box holds its text in the field msgbox_text).
    ''' </summary>
    Public Shared Function Answer(action As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If box Is Nothing OrElse answered.Contains(box) OrElse answered.Count = answers.Length Then Return
                answered.Add(box)
                texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(box))
                answers(texts.Count - 1)(box)
            End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return texts
    End Function

    Public Shared Function Press(result As DialogResult) As Action(Of Form)
        Return Sub(box) box.DialogResult = result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Dispose()
    End Sub
End Class
