' Stand-in for the TORTERIO CAD host's 2D engine (TORTERIO.TORTERIO2DEngine, TORTERIO.TORTERIOGeometrics):
' a graphic document with layers, placed icons, a selection and one running draw command.
Imports TORTERIO.TORTERIO2DEngine.TORTERIOGraphObjects
Imports TORTERIO.TORTERIO2DEngine.TORTERIOLayers
Imports TORTERIO.TORTERIOGeometrics

Namespace TORTERIOGeometrics
    Public Class TORTERIOPoint
        Public Property X As Double
        Public Property Y As Double
    End Class
End Namespace

Namespace TORTERIO2DEngine.TORTERIOLayers

    Public Class TORTERIOLayer
        Public Property Name As String
        Public Property Color As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property InheritFromParent As Boolean = True
    End Class

    Public Class TORTERIOLayerManager
        Private ReadOnly m_Layers As New Dictionary(Of String, TORTERIOLayer)

        Public Sub New()
            SetCurrentLayer(AddLayer("0", Nothing).Name)
        End Sub

        Public Property CurrentLayer As TORTERIOLayer

        Public Function GetLayer(name As String) As TORTERIOLayer
            Dim layer As TORTERIOLayer = Nothing
            m_Layers.TryGetValue(name, layer)
            Return layer
        End Function

        Public Function AddLayer(name As String, parentName As String) As TORTERIOLayer
            Dim layer As New TORTERIOLayer With {.Name = name}
            m_Layers.Add(name, layer)
            Return layer
        End Function

        Public Sub SetCurrentLayer(name As String)
            CurrentLayer = m_Layers(name)
        End Sub
    End Class

End Namespace

Namespace TORTERIO2DEngine.TORTERIOGraphObjects

    Public Interface ISHGBase
        Property AttachedObjects As Object
        Property LayerName As String
        Property GewerkID As Integer
        Sub SelectMe(addToSelection As Boolean)
        Sub DeselectMe()
    End Interface

    Public Interface ISHGIcon
        Inherits ISHGBase
        Property Image As Image
        Property Scaled As Boolean
        Property Scale As Double
        Property Width As Double
        Property Height As Double
        Property Rotation As Double
        Property BasePointAlign As Integer
    End Interface

    ''' <summary>A placed symbol: a point of the drawing that shows an image, centred on it.</summary>
    Public Class SHGIcon
        Inherits TORTERIOPoint
        Implements ISHGIcon

        Private ReadOnly m_Doc As TORTERIODocuments.SHGDocument

        Public Sub New(doc As TORTERIODocuments.SHGDocument)
            m_Doc = doc
        End Sub

        Public Property AttachedObjects As Object Implements ISHGBase.AttachedObjects
        Public Property LayerName As String Implements ISHGBase.LayerName
        Public Property GewerkID As Integer Implements ISHGBase.GewerkID
        Public Property Image As Image Implements ISHGIcon.Image
        Public Property Scaled As Boolean Implements ISHGIcon.Scaled
        Public Property Scale As Double Implements ISHGIcon.Scale
        Public Property Width As Double Implements ISHGIcon.Width
        Public Property Height As Double Implements ISHGIcon.Height
        Public Property Rotation As Double Implements ISHGIcon.Rotation
        Public Property BasePointAlign As Integer Implements ISHGIcon.BasePointAlign

        Public ReadOnly Property Bounds As RectangleF
            Get
                Return New RectangleF(CSng(X - Width / 2), CSng(Y - Height / 2), CSng(Width), CSng(Height))
            End Get
        End Property

        Public Sub SelectMe(addToSelection As Boolean) Implements ISHGBase.SelectMe
            If Not addToSelection Then m_Doc.SelectedObjects.Clear()
            m_Doc.SelectedObjects.Add(Me)
            m_Doc.OnChanged()
        End Sub

        Public Sub DeselectMe() Implements ISHGBase.DeselectMe
            m_Doc.SelectedObjects.Remove(Me)
            m_Doc.OnChanged()
        End Sub
    End Class

End Namespace

Namespace TORTERIO2DEngine.TORTERIODocuments

    Public Delegate Sub CommandCommitAbortEventHandler(sender As Object, e As CommandCommitAbortEventArgs)

    Public Class CommandCommitAbortEventArgs
        Inherits EventArgs

        Public ReadOnly Property RealCommandText As ISHGDocument.DrawCommands
        Public ReadOnly Property CommandObj As Object

        Public Sub New(command As ISHGDocument.DrawCommands, commandObj As Object)
            RealCommandText = command
            Me.CommandObj = commandObj
        End Sub
    End Class

    Public Interface ISHGDocument
        Enum DrawCommands
            Symbol
            Abort
            Commit
        End Enum

        ReadOnly Property LayerManager As TORTERIOLayerManager
        ReadOnly Property SelectedObjects As List(Of ISHGBase)
        ''' <summary>Symbol starts placing its argument, an image; Abort ends the running command.</summary>
        Sub ExcecuteCmd(command As DrawCommands, Optional argument As Object = Nothing)
        ''' <summary>Sets the one handler called on each commit or abort.</summary>
        Sub SetCommandCommitAbortEventHandler(handler As CommandCommitAbortEventHandler)
    End Interface

    Public Class SHGDocument
        Implements ISHGDocument

        Private m_Handler As CommandCommitAbortEventHandler

        ''' <summary>Raised when what the view shows has changed.</summary>
        Public Event Changed As EventHandler

        Public ReadOnly Property LayerManager As New TORTERIOLayerManager Implements ISHGDocument.LayerManager
        Public ReadOnly Property SelectedObjects As New List(Of ISHGBase) Implements ISHGDocument.SelectedObjects
        Public ReadOnly Property Icons As New List(Of SHGIcon)
        ''' <summary>The image of the symbol command waiting for its click, or Nothing.</summary>
        Public ReadOnly Property PendingImage As Image

        Public Sub ExcecuteCmd(command As ISHGDocument.DrawCommands, Optional argument As Object = Nothing) Implements ISHGDocument.ExcecuteCmd
            If command = ISHGDocument.DrawCommands.Symbol Then
                _PendingImage = argument
            ElseIf command = ISHGDocument.DrawCommands.Abort Then
                ' An aborted symbol command reports the icon that it would have placed.
                Dim aborted As SHGIcon = If(PendingImage Is Nothing, Nothing, New SHGIcon(Me) With {.Image = PendingImage})
                _PendingImage = Nothing
                RaiseCommand(command, aborted)
            End If
            OnChanged()
        End Sub

        Public Sub SetCommandCommitAbortEventHandler(handler As CommandCommitAbortEventHandler) Implements ISHGDocument.SetCommandCommitAbortEventHandler
            m_Handler = handler
        End Sub

        ''' <summary>
        ''' A click in the drawing: places the pending symbol there on the current layer and commits
        ''' it, else selects the icon under the point (or none).
        ''' </summary>
        Public Sub ClickAt(x As Double, y As Double)
            If PendingImage IsNot Nothing Then
                Dim icon As New SHGIcon(Me) With {.X = x, .Y = y, .Image = PendingImage, .Scale = 1,
                    .Width = PendingImage.Width, .Height = PendingImage.Height, .LayerName = LayerManager.CurrentLayer.Name}
                _PendingImage = Nothing
                Icons.Add(icon)
                RaiseCommand(ISHGDocument.DrawCommands.Commit, icon)
            Else
                SelectedObjects.Clear()
                Dim hit As SHGIcon = Icons.LastOrDefault(Function(i) i.Bounds.Contains(CSng(x), CSng(y)))
                If hit IsNot Nothing Then SelectedObjects.Add(hit)
            End If
            OnChanged()
        End Sub

        Private Sub RaiseCommand(command As ISHGDocument.DrawCommands, commandObj As Object)
            If m_Handler IsNot Nothing Then m_Handler(Me, New CommandCommitAbortEventArgs(command, commandObj))
        End Sub

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
