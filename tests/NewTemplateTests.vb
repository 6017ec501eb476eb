''' <summary>"Neu..." in the list's menu.</summary>
Public Class NewTemplateTests

    ''' <summary>
    ''' Returns a handler that types the text into the form's only TextBox and closes the form with
    ''' OK. Single throws if the form has no TextBox or more than one.
    ''' </summary>
    Private Shared Function TypeIn(text As String) As Action(Of Form)
        Return Sub(box)
                   box.Controls.OfType(Of TextBox).Single().Text = text
                   box.DialogResult = DialogResult.OK
               End Sub
    End Function

    <Fact>
    Public Sub NewStoresTheAnsweredTemplate()
        ' A random name in the temp folder gives the file dialog a real PNG to open. The file
        ' holds the image of template "X".
        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".png")
        Harness.Template("X").Image.Save(file, Imaging.ImageFormat.Png)
        Using h As New Harness()
            ' The three handlers are listed in the order the dialogs are expected to appear: the
            ' name prompt, the layer prompt, then the file dialog.
            Harness.Answer(Sub() h.Sel.mnuNewTemplate.PerformClick(), TypeIn("Hydrant"), TypeIn("Ebene H"),
                Sub(dialog)
                    ' The file name box of Mono's file dialog, then its Open button.
                    dialog.Controls.OfType(Of ComboBox)().ElementAt(1).Text = file
                    dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Open").PerformClick()
                End Sub)

            ' The list item's Tag holds the stored ItemTemplate. The image check shows that the
            ' picked file's picture reached the large image list.
            Dim tpl As ItemTemplate = h.Item("Hydrant").Tag
            Assert.Equal("Ebene H", tpl.Ebene)
            Assert.True(tpl.ShowPositionDialog)
            Assert.True(Harness.IsRed(h.Sel.imgLarge.Images(h.Item("Hydrant").ImageKey)))
        End Using
    End Sub

    <Fact>
    Public Sub CancelStoresNothing()
        Using h As New Harness()
            ' Cancelling the second prompt must abort the whole creation. Even though a name was
            ' already typed, neither the database nor the list gets a template.
            Harness.Answer(Sub() h.Sel.mnuNewTemplate.PerformClick(), TypeIn("Hydrant"), Harness.Press(DialogResult.Cancel))
            Assert.Equal(0, DBLayer.SelectTemplates(h.Ds, "").Rows.Count)
            Assert.Empty(h.Sel.lv_templates.Items)
        End Using
    End Sub

End Class
