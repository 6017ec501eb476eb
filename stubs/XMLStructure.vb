' Stand-in for the TORTERIO CAD host's project structure (TORTERIO.XMLStructure): the active
' project, whose data sources are SQLite databases (through Mono.Data.Sqlite), and the open document.
Imports Mono.Data.Sqlite
Imports TORTERIO.TORTERIO2DEngine.TORTERIODocuments

Namespace XMLStructure

    ''' <summary>A data source: one SQLite database file; values are bound to the ? parameters in order.</summary>
    Public Class TORTERIODataSource
        Private ReadOnly m_ConnectionString As String

        Public Sub New(file As String)
            m_ConnectionString = "Data Source=" & file & ";Version=3"
        End Sub

        Public Function GetDataTable(sql As String, ParamArray values() As Object) As DataTable
            Using con As New SqliteConnection(m_ConnectionString), cmd As SqliteCommand = CreateCommand(con, sql, values)
                Dim dt As New DataTable
                dt.Load(cmd.ExecuteReader())
                Return dt
            End Using
        End Function

        Public Function ExecuteNonQuery(sql As String, ParamArray values() As Object) As Integer
            Using con As New SqliteConnection(m_ConnectionString), cmd As SqliteCommand = CreateCommand(con, sql, values)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Shared Function CreateCommand(con As SqliteConnection, sql As String, values() As Object) As SqliteCommand
            con.Open()
            Dim cmd As New SqliteCommand(sql, con)
            For Each value As Object In values
                cmd.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cmd
        End Function
    End Class

    Public Class XMLProject
        Public Shared Property ActiveProject As XMLProject

        Private ReadOnly m_Folder As String

        Public Sub New(folder As String)
            m_Folder = Directory.CreateDirectory(folder).FullName
        End Sub

        ''' <summary>
        ''' The data source "name" is the database name.db in the project folder; a missing one is
        ''' created from the schema file name.sql beside the program.
        ''' </summary>
        Public Function GetDataSource(name As String) As TORTERIODataSource
            Dim file As String = Path.Combine(m_Folder, name & ".db")
            Dim ds As New TORTERIODataSource(file)
            If Not IO.File.Exists(file) Then
                ds.ExecuteNonQuery(IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name & ".sql")))
            End If
            Return ds
        End Function
    End Class

    Namespace XMLDocument
        Public Class XMLDoc
            Public Shared Property CurrentXMLDoc As XMLDoc
            Public Property GraphDoc As ISHGDocument
        End Class
    End Namespace

    ''' <summary>The structure node attached to a graphic object.</summary>
    Public Class TORTERIOGraphNode
        Public Property ThemeStr As String
    End Class

End Namespace
