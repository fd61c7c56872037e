''' <summary>
''' Build step of config: runs the schema text (args(0), DBHMBMEC.sql) into a new SQLite file
''' (args(1), DBHMBMEC.mdb), replacing any older one. Run with mono from config.vbproj.
''' </summary>
Module CriaBanco

    Sub Main(ByVal args() As String)
        If File.Exists(args(1)) Then File.Delete(args(1))
        Dim csbBanco As New Mono.Data.Sqlite.SqliteConnectionStringBuilder()
        csbBanco.DataSource = args(1)
        Using cnxBanco As New Mono.Data.Sqlite.SqliteConnection(csbBanco.ConnectionString)
            cnxBanco.Open()
            Using cmdSchema As Mono.Data.Sqlite.SqliteCommand = cnxBanco.CreateCommand()
                cmdSchema.CommandText = File.ReadAllText(args(0))
                cmdSchema.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module
