Imports System.Reflection
Imports TORTERIO.XMLStructure

''' <summary>Placing a template's symbol in the drawing.</summary>
Public Class DrawingTests

    <Fact>
    Public Sub ActivationPreparesTheLayerAndStartsTheSymbolCommand()
        ' Harness stores template A, whose image is 20 x 10 red pixels, before the tab loads its
        ' list, and Choose selects the list item named A.
        Using h As New Harness(Harness.Template("A"))
            h.Choose("A")
            h.Sel.cmdDraw.PerformClick()

            ' Activation is expected to create the layer named by the template's Ebene ("Ebene A")
            ' and make it current, with its colour, line width and inheritance changed from the
            ' stub layer's defaults of black, 1 and True.
            Dim layer = h.Doc.LayerManager.CurrentLayer
            Assert.Same(layer, h.Doc.LayerManager.GetLayer("Ebene A"))
            Assert.Equal(Color.Red, layer.Color)
            Assert.Equal(4, layer.LineWidth)
            Assert.False(layer.InheritFromParent)
            ' The stored 20 x 10 image comes back as the pending symbol at 80 x 40, four times
            ' each side, and is still red in its centre.
            Assert.Equal(New Size(80, 40), h.Doc.PendingImage.Size)
            Assert.True(Harness.IsRed(h.Doc.PendingImage))
            Assert.True(h.Sel.cmdCancelDraw.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickActivates_AndWithNothingChosenTheCommandIsAborted()
        Using h As New Harness(Harness.Template("A"))
            h.Choose("A")
            ' OnMouseDoubleClick is protected, so reflection calls it; the point lies 5 pixels
            ' inside item A's bounds, so the double click lands on that item.
            Dim onDoubleClick As MethodInfo = GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim at As Point = h.Item("A").Bounds.Location + New Size(5, 5)
            onDoubleClick.Invoke(h.Sel.lv_templates, {New MouseEventArgs(MouseButtons.Left, 2, at.X, at.Y, 0)})
            Assert.NotNull(h.Doc.PendingImage)

            ' With no item selected, activating again is expected to abort the running symbol
            ' command and leave no pending image.
            h.Sel.lv_templates.SelectedItems.Clear()
            GetType(uc_Selection).GetMethod("ActivateDrawing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(h.Sel, Nothing)
            Assert.Null(h.Doc.PendingImage)
        End Using
    End Sub

    <Fact>
    Public Sub CancelAbortsAndTheNextIconIsNotThePanels()
        Using h As New Harness(Harness.Template("A"))
            h.Choose("A")
            h.Sel.cmdDraw.PerformClick()
            h.Sel.cmdCancelDraw.PerformClick()
            Assert.Null(h.Doc.PendingImage)

            ' After the cancel, a symbol command started directly on the document must not be
            ' treated as the template's: its icon gets no attached node and the position panel
            ' stays hidden.
            h.Doc.ExcecuteCmd(TORTERIO.TORTERIO2DEngine.TORTERIODocuments.ISHGDocument.DrawCommands.Symbol, New Bitmap(8, 8))
            h.Doc.ClickAt(10, 10)
            Assert.Null(h.Doc.Icons.Single().AttachedObjects)
            Assert.False(h.Sel.ucPos.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ClickPlacesTheSymbolWithTheTemplatesData()
        Dim scaling As ItemTemplate = Harness.Template("S")
        scaling.Scale = True
        scaling.ScaleFaktor = 2.5
        scaling.Width = 30
        scaling.Height = 15
        Using h As New Harness(Harness.Template("A"), scaling)
            ' Rotation 45, Alignment 2 and GewerkId 7 come from Harness.Template; ClickAt sets
            ' none of them, so they must be applied when the commit is reported.
            Dim icon = h.Place("A", 100, 120)
            Assert.Equal({100.0, 120.0, 45.0}, {icon.X, icon.Y, icon.Rotation})
            Assert.Equal("Ebene A", icon.LayerName)
            Assert.Equal("Thema A", DirectCast(icon.AttachedObjects, TORTERIOGraphNode).ThemeStr)
            Assert.Equal({2, 7}, {icon.BasePointAlign, icon.GewerkID})
            ' Template A does not scale, so the icon keeps ClickAt's size, the 80 pixel image
            ' width, and not the template's Width of 0.
            Assert.False(icon.Scaled)
            Assert.Equal(80.0, icon.Width)
            Assert.True(h.Sel.ucPos.Visible)
            Assert.False(h.Sel.lv_templates.Visible)
            Assert.Equal({"100", "120"}, {h.Sel.ucPos.txtX.Text, h.Sel.ucPos.txtY.Text})

            h.Sel.ucPos.Cancel_Button.PerformClick()
            h.Choose("S")
            h.Sel.cmdDraw.PerformClick()
            ' Clearing the list selection before the click checks that the template chosen at
            ' activation still supplies the data; ClickAt's defaults of Scale 1 and the image size
            ' are expected to be replaced by 2.5, 30 and 15.
            h.Sel.lv_templates.SelectedItems.Clear()
            h.Doc.ClickAt(200, 220)
            icon = h.Doc.Icons.Last()
            Assert.True(icon.Scaled)
            Assert.Equal({2.5, 30.0, 15.0}, {icon.Scale, icon.Width, icon.Height})
        End Using
    End Sub

    <Fact>
    Public Sub NewCoordinatesMoveTheIcon_BadOnesAreRefused()
        Using h As New Harness(Harness.Template("A"))
            Dim icon = h.Place("A", 100, 120)

            ' With Y unreadable, one message box is expected; OK closes it and the icon stays at
            ' 100, 120.
            h.Sel.ucPos.txtX.Text = "30,5"
            h.Sel.ucPos.txtY.Text = "abc"
            Dim texts = Harness.Answer(Sub() h.Sel.ucPos.cmdUebernahme.PerformClick(), Harness.Press(DialogResult.OK))
            Assert.Equal("Bitte prüfen Sie ihre Koordinateneingaben.", texts.Single())
            Assert.Equal({100.0, 120.0}, {icon.X, icon.Y})

            h.Sel.ucPos.txtY.Text = "40"
            h.Sel.ucPos.txtX.Text = "30"
            h.Sel.ucPos.cmdUebernahme.PerformClick()
            Assert.Equal({30.0, 40.0}, {icon.X, icon.Y})
            ' After the move the icon is expected to be the only selected object.
            Assert.Same(icon, h.Doc.SelectedObjects.Single())

            ' Cancelling the position panel brings the template list back.
            h.Sel.ucPos.Cancel_Button.PerformClick()
            Assert.True(h.Sel.lv_templates.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TemplateFromTheSelectedIcon_OrAMessageWithoutOne()
        Using h As New Harness(Harness.Template("A"))
            ' Nothing is selected yet, so a single message box is expected and answered with OK.
            Dim texts = Harness.Answer(Sub() h.Sel.mnuTemplateFromSelection.PerformClick(), Harness.Press(DialogResult.OK))
            Assert.Equal("Keine Symbole ausgewählt.", texts.Single())

            h.Place("A", 100, 120)
            ' The placed icon spans x 60 to 140 and y 100 to 140, so this click, made with no
            ' pending symbol, selects it.
            h.Doc.ClickAt(101, 121)
            h.Sel.mnuTemplateFromSelection.PerformClick()

            ' The new template's list item holds the template in its Tag; the template takes the
            ' theme from the icon's attached node, along with the icon's layer name, GewerkID,
            ' alignment, image size and unscaled state.
            Dim tpl As ItemTemplate = h.Item("Neue Vorlage 1").Tag
            Assert.Equal({"Thema A", "Ebene A"}, {tpl.Theme, tpl.Ebene})
            Assert.Equal({7, 2}, {tpl.GewerkId, tpl.Alignment})
            Assert.Equal(New Size(80, 40), tpl.Image.Size)
            Assert.False(tpl.Scale)
        End Using
    End Sub

End Class
