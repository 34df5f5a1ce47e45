' Stands in for JRO (Microsoft Jet and Replication Objects, a COM library not to be had here):
' JetEngine.CompactDatabase writes a compacted copy of a database (an .mdb is a SQLite file, see
' JetSql.vb) with SQLite's VACUUM INTO.
Imports Mono.Data.Sqlite
Imports JetStandIn

Namespace Global.JRO

    Public Class JetEngine
        ''' <summary>
        ''' Both arguments are Jet connection strings. Fails when the destination exists, when the
        ''' source is missing, or when the source is in use (open in this program, or locked by
        ''' another).
        ''' </summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim Source As String = JetDatabase.DataSourcePath(SourceConnection)
            Dim Destination As String = JetDatabase.DataSourcePath(Destconnection)
            If Not System.IO.File.Exists(Source) Then Throw New System.IO.FileNotFoundException("Could not find file '" & Source & "'.", Source)
            If System.IO.File.Exists(Destination) Then Throw New InvalidOperationException("Database '" & Destination & "' already exists.")
            If JetDatabase.IsOpen(Source) Then Throw New InvalidOperationException("You attempted to open a database that is already opened exclusively by user 'Admin'.")
            Using Conn As New SqliteConnection("Data Source=" & Source & ";Version=3;")
                Conn.Open()
                Using Cmd As SqliteCommand = Conn.CreateCommand()
                    ' Another process writing to the source holds a lock that this takes as well.
                    Cmd.CommandText = "PRAGMA busy_timeout=0"
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = "BEGIN EXCLUSIVE"
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = "COMMIT"
                    Cmd.ExecuteNonQuery()
                    Cmd.CommandText = "VACUUM INTO @Destination"
                    Cmd.Parameters.Add(New SqliteParameter("@Destination", Destination))
                    Cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

    Public Class JetEngineClass
        Inherits JetEngine
    End Class

End Namespace
