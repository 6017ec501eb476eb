Imports TORTERIO.PlugInLib

''' <summary>The template list.</summary>
Public Class TemplateListTests

    <Fact>
    Public Sub TabListsStoredTemplatesWithTheirImages()
        ' The harness is seeded with two stored templates. The tab must list them in stored order,
        ' each with an image.
        Using h As New Harness(Harness.Template("A"), Harness.Template("B"))
            ' The host's first plug-in is the main control, and the first control on its top panel
            ' is the header.
            Dim main As GToolboxMain = h.Host.PlugIns(0)
            Dim header As ucHeader = main.panTop.Controls(0)
            Assert.Equal("Graphik Toolbox", header.Title)
            ' The "Berichte" button must be hidden. Single also throws unless exactly one header
            ' control carries that text.
            Assert.False(header.Controls.Cast(Of Control).Single(Function(c) c.Text = "Berichte").Visible)
            Assert.Equal("Vorlagen", h.Sel.tbc_menue.SelectedTab.Text)

            Assert.Equal({"A", "B"}, h.Sel.lv_templates.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal(View.LargeIcon, h.Sel.lv_templates.View)
            Assert.True(Harness.IsRed(h.Sel.imgLarge.Images(h.Item("B").ImageKey)))

            ' With nothing chosen, drawing, cancelling and the position panel all stay off.
            Assert.False(h.Sel.cmdDraw.Enabled)
            Assert.False(h.Sel.cmdCancelDraw.Enabled)
            Assert.False(h.Sel.ucPos.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsThePlugInsTopic()
        Using h As New Harness()
            Dim main As GToolboxMain = h.Host.PlugIns(0)
            ' The header's "Hilfe" button opens a non-modal form titled "Hilfe", which the test
            ' then finds among the open forms.
            DirectCast(main.panTop.Controls(0).Controls.Cast(Of Control).Single(Function(c) c.Text = "Hilfe"), Button).PerformClick()
            Dim help As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Hilfe")
            Assert.False(help.Modal)
            Assert.Contains("Brandschutz.htm", help.Controls(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ViewSwitchesBetweenLargeAndSmallIcons()
        Using h As New Harness(Harness.Template("A"))
            ' Index 1 of cbAnsicht selects small icons and index 0 selects large icons.
            h.Sel.cbAnsicht.SelectedIndex = 1
            Assert.Equal(View.SmallIcon, h.Sel.lv_templates.View)
            h.Sel.cbAnsicht.SelectedIndex = 0
            Assert.Equal(View.LargeIcon, h.Sel.lv_templates.View)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingEnablesActivation()
        Using h As New Harness(Harness.Template("A"))
            h.Choose("A")
            Assert.True(h.Sel.cmdDraw.Enabled)
            ' Clearing the selection must disable cmdDraw again, so activation follows the
            ' selection in both directions.
            h.Sel.lv_templates.SelectedItems.Clear()
            Assert.False(h.Sel.cmdDraw.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub YesDeletesTheTemplate_AndItsIdIsNotReused()
        Using h As New Harness(Harness.Template("A"), Harness.Template("B"))
            h.Choose("B")
            Dim id As Integer = DirectCast(h.Item("B").Tag, ItemTemplate).Id
            ' Two dialogs are answered: the confirmation with Yes, then the success message with
            ' OK. texts(1) is the second dialog's text.
            Dim texts = Harness.Answer(Sub() h.Sel.mnuDeleteTemplate.PerformClick(), Harness.Press(DialogResult.Yes), Harness.Press(DialogResult.OK))

            Assert.Equal("Vorlage wurde erfolgreich gelöscht.", texts(1))
            Assert.Null(h.Item("B"))
            Assert.Equal({"A"}, DBLayer.SelectTemplates(h.Ds, "").Rows.Cast(Of DataRow).Select(Function(r) r("Name")))
            ' Inserting "C" after deleting "B" checks that IDs are not reused. If B had ID 2, C
            ' must get more than 2 even though 2 is free.
            DBLayer.UpdateInsertTemplate(h.Ds, Harness.Template("C"))
            Assert.True(DBLayer.SelectTemplates(h.Ds, "C").Rows(0)("ID") > id)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAnsweredNoKeepsTheTemplate()
        Using h As New Harness(Harness.Template("A"))
            h.Choose("A")
            ' Answering No ends the exchange after the one confirmation dialog, so exactly one
            ' text is collected.
            Dim texts = Harness.Answer(Sub() h.Sel.mnuDeleteTemplate.PerformClick(), Harness.Press(DialogResult.No))
            Assert.Equal("Wollen Sie diese Vorlage wirklich löschen?", texts.Single())
            Assert.NotNull(h.Item("A"))
            Assert.Equal(1, DBLayer.SelectTemplates(h.Ds, "").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PanelFollowsTheNewCurrentDocument()
        Using h As New Harness(Harness.Template("A"))
            ' Opening a document makes it current. Placing "A" at 50, 60 then shows the position
            ' panel and attaches one object whose theme string names the template.
            h.Host.OpenDocument()
            h.Place("A", 50, 60)
            Assert.True(h.Sel.ucPos.Visible)
            Assert.Equal("Thema A", h.Doc.Icons.Single().AttachedObjects.ThemeStr)
        End Using
    End Sub

End Class
