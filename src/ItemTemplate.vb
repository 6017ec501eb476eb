''' <summary>
''' Eine Symbolvorlage: was die Vorlagenliste zeigt und ein gesetztes Symbol übernimmt.
''' Id ist 0, solange die Vorlage nicht gespeichert ist.
''' </summary>
Public Class ItemTemplate
    Public Property Id As Integer
    Public Property Name As String
    Public Property Image As Image
    Public Property Ebene As String
    Public Property Theme As String
    Public Property GewerkId As Integer
    Public Property Alignment As Integer
    ''' <summary>Nur bei skalierenden Vorlagen gelten ScaleFaktor, Width und Height.</summary>
    Public Property Scale As Boolean
    Public Property ScaleFaktor As Double
    Public Property Width As Double
    Public Property Height As Double
    Public Property Rotation As Double
    Public Property ShowPositionDialog As Boolean

    ''' <summary>Liest eine Vorlage aus einer Zeile der Tabelle Templates.</summary>
    Public Shared Function FromRow(ByVal tr As DataRow) As ItemTemplate
        Return New ItemTemplate With {
            .Id = tr("ID"),
            .Name = tr("Name"),
            .Image = Image.FromStream(New IO.MemoryStream(DirectCast(tr("Image"), Byte()))),
            .Ebene = tr("Ebene").ToString,
            .Theme = tr("Theme").ToString,
            .GewerkId = tr("GewerkId"),
            .Alignment = tr("Alignment"),
            .Scale = tr("Scale"),
            .ScaleFaktor = tr("ScaleFaktor"),
            .Width = tr("Width"),
            .Height = tr("Height"),
            .Rotation = tr("Rotation"),
            .ShowPositionDialog = tr("ShowPositionDialog")}
    End Function
End Class
