' A user control that lists item templates from the data source and lets the user place one as a
' symbol in the current 2D graph document. Loading fills the list and both image lists, then
' registers a commit/abort handler with the graph document. Choosing a template readies its layer,
' starts the symbol draw command and records the template in m_ActiveTemplate with
' m_CommandExecuted set. When the engine commits, the handler copies the template's settings onto
' the placed icon and swaps the template list for the position panel. Menu handlers create
' templates by prompting or from a selected icon, and delete them.
Imports TORTERIO.XMLStructure
Imports TORTERIO.PlugInLib
Imports TORTERIO.TORTERIO2DEngine.TORTERIODocuments
Imports TORTERIO.TORTERIO2DEngine.TORTERIOGraphObjects
Imports TORTERIO.TORTERIO2DEngine.TORTERIOLayers
Imports TORTERIO.TORTERIOGeometrics

Public Class uc_Selection
    Public Property DataSource() As TORTERIODataSource
        Get
            Return m_ds
        End Get
        Set(value As TORTERIODataSource)
            m_ds = value
        End Set
    End Property
    Public Property PluginManager() As PlugInManager
        Get
            Return m_PMan
        End Get
        Set(value As PlugInManager)
            m_PMan = value
        End Set
    End Property

    ''' <summary>
    ''' Passed to every DBLayer call in this control, so it must be set before Load runs
    ''' LoadTemplates.
    ''' </summary>
    Private m_ds As TORTERIODataSource

    Private Structure LogTableColumns
        Public Const ID As String = "ID"
        Public Const ObjID As String = "ObjID"
        Public Const Time As String = "Time"
        Public Const Comment As String = "Comment"
        Public Const Command As String = "Command"
        Public Const ExCommand As String = "ExCommand"
        Public Const ObjType As String = "ObjType"
        Private intInst As String
    End Structure

    Private m_PMan As PlugInManager
    Private m_dtlog As DataTable = New DataTable
    ''' <summary>
    ''' True only between starting the symbol command in ActivateDrawing and the next commit or
    ''' abort seen by On2DEngineCommandExecute; icon commits arriving while it is False are ignored.
    ''' </summary>
    Private m_CommandExecuted As Boolean = False
    ''' <summary>
    ''' Read by the commit handler and not cleared afterwards, so it keeps the last activated
    ''' template.
    ''' </summary>
    Private m_ActiveTemplate As ItemTemplate
    Private m_CurrentLogFileName As String = String.Empty

    Private Sub uc_Selection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs only at run time, so the designer does not query the database or the graph
        ' document.
        If Not Me.DesignMode Then
            LoadTemplates()
            cbAnsicht.SelectedIndex = 0

            ' Registered after the templates are loaded; if no document is open yet, no handler is
            ' set.
            SetCommandEventHandler()
            HidePosPan()
        End If
    End Sub

    ''' <summary>
    ''' Each list item and both image entries are keyed by the template Id string, and the item's
    ''' Tag holds the ItemTemplate that drawing and deletion read back.
    ''' </summary>
    Private Sub LoadTemplates()
        Dim tpls As DataTable = DBLayer.SelectTemplates(m_ds, "")
        lv_templates.Items.Clear()
        For Each tr As DataRow In tpls.Rows
            Dim tpl As ItemTemplate = ItemTemplate.FromRow(tr)
            imgLarge.Images.Add(tpl.Id.ToString, tpl.Image)
            imgSmall.Images.Add(tpl.Id.ToString, tpl.Image)

            ' Arguments are key, text and image key; the key becomes the item's Name, which
            ' SelectedImage uses to find the image in imgLarge.
            lv_templates.Items.Add(tpl.Id.ToString, tpl.Name, tpl.Id.ToString).Tag = tpl
        Next
    End Sub

    Private Sub cbAnsicht_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAnsicht.SelectedIndexChanged
        ' Index 0 shows large icons; any other index shows small icons.
        If cbAnsicht.SelectedIndex = 0 Then
            lv_templates.View = View.LargeIcon
        Else
            lv_templates.View = View.SmallIcon
        End If
    End Sub

    Private Sub lv_templates_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv_templates.SelectedIndexChanged
        cmdDraw.Enabled = lv_templates.SelectedItems.Count > 0
    End Sub

    Private Sub lv_templates_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv_templates.MouseDoubleClick
        If lv_templates.SelectedItems.Count > 0 Then
            ' The item under the cursor becomes the only selection; a double-click on empty space
            ' does nothing even if an item is selected.
            Dim info As ListViewHitTestInfo = lv_templates.HitTest(e.Location)

            If Not info Is Nothing Then
                If Not info.Item Is Nothing Then
                    lv_templates.SelectedItems.Clear()
                    info.Item.Selected = True
                    ActivateDrawing()
                End If
            End If
        End If
    End Sub

    Private Sub cmdDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDraw.Click
        ActivateDrawing()
    End Sub

    ''' <summary>
    ''' With a selection, ensures a layer named after template.Ebene exists, makes it current,
    ''' styles it and starts the symbol command with the selected image; without one, aborts any
    ''' running command.
    ''' </summary>
    Private Sub ActivateDrawing()
        Dim gdoc As ISHGDocument = XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc

        If lv_templates.SelectedItems.Count > 0 Then
            Dim template As ItemTemplate = lv_templates.SelectedItems(0).Tag

            Dim ebene As TORTERIOLayer
            If gdoc.LayerManager.GetLayer(template.Ebene) Is Nothing Then
                ebene = gdoc.LayerManager.AddLayer(template.Ebene, "TORTERIO")
            Else
                ebene = gdoc.LayerManager.GetLayer(template.Ebene)
            End If
            gdoc.LayerManager.SetCurrentLayer(ebene.Name)
            ' Color and width are set on every activation, also on an existing layer, replacing
            ' its earlier values.
            ebene.InheritFromParent = False
            ebene.Color = Color.Red
            ebene.LineWidth = 4

            gdoc.ExcecuteCmd(ISHGDocument.DrawCommands.Symbol, SelectedImage)
            m_CommandExecuted = True
            m_ActiveTemplate = template
            cmdCancelDraw.Enabled = True
        Else
            gdoc.ExcecuteCmd(ISHGDocument.DrawCommands.Abort)
            m_CommandExecuted = False
        End If
    End Sub

    Private Sub cmdCancelDraw_Click(sender As Object, e As EventArgs) Handles cmdCancelDraw.Click
        ' Only sends Abort; m_CommandExecuted is reset when the engine reports the abort to
        ' On2DEngineCommandExecute.
        XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.ExcecuteCmd(ISHGDocument.DrawCommands.Abort)
    End Sub

    ''' <summary>
    ''' Looks up imgLarge by the item's Name, the template Id string; returns Nothing when no item
    ''' is selected.
    ''' </summary>
    Public ReadOnly Property SelectedImage As Image
        Get
            If lv_templates.SelectedItems.Count > 0 Then
                Return imgLarge.Images(lv_templates.SelectedItems(0).Name)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Friend Sub SetCommandEventHandler()
        Try
            'Sub zur Abfrage welcher Befehl gesetzt ist
            If Not XMLDocument.XMLDoc.CurrentXMLDoc Is Nothing AndAlso Not XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc Is Nothing Then
                ' Exceptions during registration are reported by a message box instead of being
                ' rethrown.
                XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.SetCommandCommitAbortEventHandler(AddressOf On2DEngineCommandExecute)
            End If
        Catch ex As Exception
            MsgBox("Interner Fehler beim Setzten des Befehlsverwalters!", vbCritical, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' An icon commit while a symbol command is active is configured from m_ActiveTemplate; an
    ''' abort resets the flag; every event, of any kind, ends with ucPos.QueryCoordinates.
    ''' </summary>
    Private Sub On2DEngineCommandExecute(ByVal sender As Object, ByVal e As CommandCommitAbortEventArgs)
        If Not e.CommandObj Is Nothing AndAlso TypeOf e.CommandObj Is ISHGIcon AndAlso m_CommandExecuted = True Then
            If e.RealCommandText = ISHGDocument.DrawCommands.Commit Then
                Dim node As New TORTERIOGraphNode  'Strukturknoten für Graphobjekt erzeugen

                Dim gIcon As ISHGIcon = e.CommandObj
                ' The template activated for this command; the list selection may have changed since.
                Dim template As ItemTemplate = m_ActiveTemplate

                ' In VB, Nothing = String.Empty is True, so a Nothing theme is stored as "" and
                ' any other theme as is.
                node.ThemeStr = If(template.Theme = String.Empty, "", template.Theme)
                gIcon.AttachedObjects = node
                ' Scale and size are copied only when the template asks for scaling; rotation,
                ' alignment and GewerkID are copied in every case.
                If template.Scale Then
                    gIcon.Scaled = template.Scale
                    gIcon.Scale = template.ScaleFaktor
                    gIcon.Width = template.Width
                    gIcon.Height = template.Height
                End If
                gIcon.Rotation = template.Rotation
                gIcon.BasePointAlign = template.Alignment
                gIcon.GewerkID = template.GewerkId
                ' Cleared so a later commit without a new activation is not configured again.
                m_CommandExecuted = False
                cmdCancelDraw.Enabled = True
                If Not m_PMan Is Nothing Then
                    m_PMan.RefreshDWFView()
                End If

                ' The placed icon goes to the position panel, which replaces the template list
                ' until ClosePosition fires.
                ucPos.Item = gIcon
                ShowPosPan()
            ElseIf e.RealCommandText = ISHGDocument.DrawCommands.Abort Then
                m_CommandExecuted = False
            End If
        ElseIf e.RealCommandText = ISHGDocument.DrawCommands.Abort Then
            If m_CommandExecuted = True Then
                m_CommandExecuted = False
            End If
        End If

        ucPos.QueryCoordinates()
    End Sub

    ''' <summary>
    ''' Fragt Name, Ebene und Bild einer neuen Vorlage ab; Abbrechen oder eine leere Eingabe
    ''' speichert nichts.
    ''' </summary>
    Private Sub mnuNewTemplate_Click(sender As Object, e As EventArgs) Handles mnuNewTemplate.Click
        Dim tpl As New ItemTemplate
        tpl.Name = InputBox("Name der Vorlage:", "Neue Vorlage...", "Neue Vorlage 1")
        If tpl.Name = String.Empty Then Exit Sub
        tpl.Ebene = InputBox("Ebene der Vorlage:", "Neue Vorlage...")
        If tpl.Ebene = String.Empty Then Exit Sub

        Using dlg As New OpenFileDialog With {.Title = "Bild der Vorlage", .Filter = "Bilder|*.png;*.bmp;*.gif;*.jpg;*.jpeg"}
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            tpl.Image = Image.FromFile(dlg.FileName)
        End Using
        tpl.ShowPositionDialog = True

        DBLayer.UpdateInsertTemplate(m_ds, tpl)
        ' Neu geladen, damit die gespeicherte Vorlage unter ihrer Id erscheint.
        LoadTemplates()
    End Sub

    ''' <summary>
    ''' Uses the first ISHGIcon among the selected objects and stops; if the selection holds no
    ''' icon, nothing is saved and no message is shown.
    ''' </summary>
    Private Sub mnuTemplateFromSelection_Click(sender As Object, e As EventArgs) Handles mnuTemplateFromSelection.Click
        Try
            ' A missing current document raises an exception that the Catch below turns into an
            ' error message.
            Dim gdoc As ISHGDocument = XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc

            If Not gdoc Is Nothing AndAlso gdoc.SelectedObjects.Count > 0 Then
                For Each gbase As ISHGBase In gdoc.SelectedObjects
                    If TypeOf gbase Is ISHGIcon Then
                        Dim gIcon As ISHGIcon = gbase
                        Dim tpl As New ItemTemplate
                        tpl.Name = "Neue Vorlage 1"
                        ' DirectCast throws when AttachedObjects is not a TORTERIOGraphNode, which
                        ' also lands in the Catch.
                        tpl.Theme = If(Not gbase.AttachedObjects Is Nothing, DirectCast(gbase.AttachedObjects, TORTERIOGraphNode).ThemeStr, String.Empty)
                        tpl.Ebene = gbase.LayerName
                        tpl.GewerkId = gbase.GewerkID
                        tpl.Alignment = gIcon.BasePointAlign
                        tpl.Image = gIcon.Image

                        If gIcon.Scaled Then
                            tpl.Scale = True
                            tpl.ScaleFaktor = gIcon.Scale
                            tpl.Width = gIcon.Width
                            tpl.Height = gIcon.Height
                        End If
                        tpl.ShowPositionDialog = True

                        DBLayer.UpdateInsertTemplate(m_ds, tpl)
                        LoadTemplates()
                        Exit For
                    End If
                Next
            Else
                MsgBox("Keine Symbole ausgewählt.", MsgBoxStyle.Exclamation, "Vorlage erstellen...")
            End If

        Catch ex As Exception
            MsgBox("Fehler beim Erstellen der Vorlage!", vbCritical, "Vorlage erstellen...")
        End Try
    End Sub

    Private Sub mnuDeleteTemplate_Click(sender As Object, e As EventArgs) Handles mnuDeleteTemplate.Click
        ' The question is asked before the selection is checked, so answering Yes with nothing
        ' selected does nothing.
        If MsgBox("Wollen Sie diese Vorlage wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Vorlage löschen...") = MsgBoxResult.Yes AndAlso lv_templates.SelectedItems.Count > 0 Then
            Dim tpl As ItemTemplate = lv_templates.SelectedItems(0).Tag

            DBLayer.DeleteTemplate(m_ds, tpl.Id)
            ' Only the list item is removed; the list is not reloaded.
            lv_templates.Items.Remove(lv_templates.SelectedItems(0))
            MsgBox("Vorlage wurde erfolgreich gelöscht.", MsgBoxStyle.Information, "Vorlage löschen...")
        End If
    End Sub

    ''' <summary>
    ''' Exactly one of the template list and the position panel is visible at a time.
    ''' </summary>
    Private Sub ShowPosPan()
        lv_templates.Visible = False
        ucPos.Visible = True
    End Sub

    Private Sub HidePosPan()
        lv_templates.Visible = True
        ucPos.Visible = False
    End Sub

    Private Sub ucPos_ClosePosition(sender As Object, e As EventArgs) Handles ucPos.ClosePosition
        HidePosPan()
    End Sub

    ''' <summary>
    ''' Forwarded to the plug-in manager only when one has been set.
    ''' </summary>
    Private Sub ucPos_RefreshDWF(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucPos.RefreshDWF
        If Not m_PMan Is Nothing Then
            m_PMan.RefreshDWFView()
        End If
    End Sub
End Class
