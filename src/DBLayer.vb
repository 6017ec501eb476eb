Imports TORTERIO.XMLStructure

''' <summary>
''' Zugriff auf die Tabelle Templates der Datenquelle; alle Werte gehen als Parameter.
''' </summary>
Public Class DBLayer

    ''' <summary>Alle Vorlagen, deren Name filter enthält ("" für alle), nach ID geordnet.</summary>
    Public Shared Function SelectTemplates(ByVal ds As TORTERIODataSource, ByVal filter As String) As DataTable
        Return ds.GetDataTable("SELECT * FROM Templates WHERE Name LIKE ? ORDER BY ID", "%" & filter & "%")
    End Function

    ''' <summary>Eine neue Vorlage (Id 0) wird eingefügt, eine gespeicherte aktualisiert.</summary>
    Public Shared Sub UpdateInsertTemplate(ByVal ds As TORTERIODataSource, ByVal tpl As ItemTemplate)
        Dim png As New IO.MemoryStream
        tpl.Image.Save(png, Imaging.ImageFormat.Png)
        Dim values As New List(Of Object) From {tpl.Name, png.ToArray, tpl.Ebene, tpl.Theme, tpl.GewerkId, tpl.Alignment,
            tpl.Scale, tpl.ScaleFaktor, tpl.Width, tpl.Height, tpl.Rotation, tpl.ShowPositionDialog}

        If tpl.Id = 0 Then
            ds.ExecuteNonQuery("INSERT INTO Templates (Name, Image, Ebene, Theme, GewerkId, Alignment, Scale, ScaleFaktor, " &
                "Width, Height, Rotation, ShowPositionDialog) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", values.ToArray)
        Else
            values.Add(tpl.Id)
            ds.ExecuteNonQuery("UPDATE Templates SET Name = ?, Image = ?, Ebene = ?, Theme = ?, GewerkId = ?, Alignment = ?, Scale = ?, " &
                "ScaleFaktor = ?, Width = ?, Height = ?, Rotation = ?, ShowPositionDialog = ? WHERE ID = ?", values.ToArray)
        End If
    End Sub

    Public Shared Sub DeleteTemplate(ByVal ds As TORTERIODataSource, ByVal id As Integer)
        ds.ExecuteNonQuery("DELETE FROM Templates WHERE ID = ?", id)
    End Sub

End Class
