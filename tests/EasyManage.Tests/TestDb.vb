Imports System.IO
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test runs the program in a run folder of its own, as the start command does: the folder holds
' C:/EasyManage/database/ with a database made from the shipped schema, and is made current, so the
' program's fixed paths (C:\EasyManage\...) find it under MONO_IOMAP=all.
Public Module TestDb

    Public ReadOnly Shipped As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../001_EasyManagevb"))

    Public Function NewRunFolder() As String
        Dim Root As String = Path.Combine(Path.GetTempPath(), "easymanage-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(Root, "C:/EasyManage/database"))
        Directory.CreateDirectory(Path.Combine(Root, "C:/EasyManage/Notices"))
        Exec(Path.Combine(Root, "C:/EasyManage/database/EasyManage6.mdb"), File.ReadAllText(Path.Combine(Shipped, "database/EasyManage6.sql")))
        Exec(Path.Combine(Root, "C:/EasyManage/Export.mdb"), File.ReadAllText(Path.Combine(Shipped, "database/Export.sql")))
        For Each Notice As String In Directory.GetFiles(Path.Combine(Shipped, "Notices"))
            File.Copy(Notice, Path.Combine(Root, "C:/EasyManage/Notices", Path.GetFileName(Notice)))
        Next
        Directory.SetCurrentDirectory(Root)
        EasyManage.vb.modSettings.DbPath = "C:\EasyManage\database\"
        EasyManage.vb.modSettings.DbName = "EasyManage6.mdb"
        Return Root
    End Function

    ' Runs SQL straight on a database file: for a test's own rows and checks, not the program's.
    Public Sub Exec(ByVal Db As String, ByVal Sql As String)
        Using Conn As New SqliteConnection("Data Source=" & Db)
            Conn.Open()
            Using Cmd As New SqliteCommand(Sql, Conn)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Scalar(ByVal Sql As String) As Object
        Using Conn As New SqliteConnection("Data Source=C:/EasyManage/database/EasyManage6.mdb")
            Conn.Open()
            Using Cmd As New SqliteCommand(Sql, Conn)
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Module
