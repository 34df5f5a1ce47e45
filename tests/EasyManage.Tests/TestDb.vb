Imports System.IO
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test runs the program in a run folder of its own, as the start command does: the folder holds
' C:/EasyManage/database/ with a database made from the shipped schema, and C:/export.mdb, and is
' made current, so the program's fixed paths (C:\EasyManage\..., c:\export.mdb) find it under
' MONO_IOMAP=all.
Public Module TestDb

    Public ReadOnly Shipped As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../001_EasyManagevb"))

    Public Function NewRunFolder() As String
        Dim Root As String = Path.Combine(Path.GetTempPath(), "easymanage-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(Root, "C:/EasyManage/Database"))
        Directory.CreateDirectory(Path.Combine(Root, "C:/EasyManage/Notices"))
        Exec(Path.Combine(Root, "C:/EasyManage/Database/EasyManage6.mdb"), File.ReadAllText(Path.Combine(Shipped, "database/EasyManage6.sql")))
        Exec(Path.Combine(Root, "C:/EasyManage/Export.mdb"), File.ReadAllText(Path.Combine(Shipped, "database/Export.sql")))
        Exec(Path.Combine(Root, "C:/export.mdb"), File.ReadAllText(Path.Combine(Shipped, "database/Export.sql")))
        For Each Notice As String In Directory.GetFiles(Path.Combine(Shipped, "Notices"))
            File.Copy(Notice, Path.Combine(Root, "C:/EasyManage/Notices", Path.GetFileName(Notice)))
        Next
        ' Windows finds C:\EasyManage\Database\ and c:\ whatever their case; links do here.
        Process.Start("ln", "-s Database """ & Path.Combine(Root, "C:/EasyManage/database") & """").WaitForExit()
        Process.Start("ln", "-s C: """ & Path.Combine(Root, "c:") & """").WaitForExit()
        Directory.SetCurrentDirectory(Root)
        ' The program's settings start empty, as on a new machine.
        Try
            DeleteSetting("EasyManage6")
        Catch ex As ArgumentException
        End Try
        EasyManage.vb.modSettings.DbPath = "C:\EasyManage\database\"
        EasyManage.vb.modSettings.DbName = "EasyManage6.mdb"
        Return Root
    End Function

    ' A few properties, units, tenants (one moved out), categories, rents and expenses, as a landlord's
    ' database holds them, for the jobs to work on. Dates are this year's, so the demo period and the
    ' reports' default periods see them.
    Public Sub SeedSample()
        Dim Y As Integer = Now.Year
        Exec("C:/EasyManage/database/EasyManage6.mdb", String.Join(vbLf, {
            "INSERT INTO tblPropertyUnits (Property, Unit, SmokeDate, Address, City, State, Zip) VALUES",
            " ('Elm Street', '1', '" & Y & "-01-15 00:00:00', '12 Elm Street', 'Springfield', 'IL', '62701'),",
            " ('Elm Street', '2', NULL, '12 Elm Street', 'Springfield', 'IL', '62701'),",
            " ('Oak Ave', 'A', NULL, '5 Oak Ave', 'Springfield', 'IL', '62702');",
            "INSERT INTO tblCategories (Category, Description) VALUES ('RP', 'Repairs'), ('UT', 'Utilities');",
            "INSERT INTO tblTenants (Property, Unit, TenantLast_1, TenantFirst_1, HomePhone_1, Rent, LateFee, MovedIn, LeaseExpire, SecurityDeposit, PastDue) VALUES",
            " ('Elm Street', '1', 'Smith', 'John', '555-1111', 650, 25, '" & (Y - 1) & "-03-01 00:00:00', '" & Y & "-02-28 00:00:00', 650, 0),",
            " ('Elm Street', '2', 'Jones', 'Bob', '555-3333', 700, 30, '" & (Y - 2) & "-06-01 00:00:00', '" & (Y + 1) & "-05-31 00:00:00', 700, 50);",
            "INSERT INTO tblMovedOut (Property, Unit, TenantLast_1, TenantFirst_1, Rent, MovedIn, MovedOut, SecurityDeposit, Comment_1) VALUES",
            " ('Oak Ave', 'A', 'Brown', 'Al', 500, '" & (Y - 3) & "-01-01 00:00:00', '" & (Y - 1) & "-12-31 00:00:00', 500, 'Left town');",
            "INSERT INTO tblRents (Property, Unit, Tenant, ByCheck, PaidDate, Amount, PaidBy, PaidFor, PaidForDate) VALUES",
            " ('Elm Street', '1', 'Smith, John', -1, '" & Y & "-01-03 00:00:00', 650, 'Smith', 1" & Y & ", '" & Y & "-01-01 00:00:00'),",
            " ('Elm Street', '2', 'Jones, Bob', 0, '" & Y & "-01-04 00:00:00', 700, 'Jones', 1" & Y & ", '" & Y & "-01-01 00:00:00');",
            "INSERT INTO tblLedger (ExpenseDate, Property, PaidTo, ForWhat, Category, Amount, CheckNr) VALUES",
            " ('" & Y & "-01-05 00:00:00', 'Elm Street', 'Joe Plumber', 'Leaky faucet', 'RP', 125.5, '1001'),",
            " ('" & Y & "-01-10 00:00:00', 'Oak Ave', 'City Water', 'Water', 'UT', 60, '1002');"}))
    End Sub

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
