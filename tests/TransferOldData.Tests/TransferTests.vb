Imports System.IO
Imports Mono.Data.Sqlite

Public Class TransferTests

    ''' <summary>
    ''' Resolved from the test binary's output folder, five levels up, to the schema script in the
    ''' program's source tree.
    ''' </summary>
    Private Shared ReadOnly Schema As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../001_EasyManagevb/database/EasyManage6.sql"))
    Private Root As String

    ' A new machine: the program folder C:\EasyManage holds Database\EasyManage6.mdb made from the
    ' schema, the old DOS data sits in C:\EM under the upper-case names DOS gives its files, and the
    ' program runs from its folder.
    Public Sub New()
        ' Each test instance gets its own temporary root, so runs never share the fake drive or
        ' the database file.
        Root = Path.Combine(Path.GetTempPath(), "transfer-test-" & Guid.NewGuid.ToString("N"))
        ' On a Unix file system "C:" is just a folder name under Root, so this builds a fake drive
        ' C:.
        Directory.CreateDirectory(Path.Combine(Root, "C:/EasyManage/Database"))
        Directory.CreateDirectory(Path.Combine(Root, "C:/EM"))
        ' A link named "C:" inside the program folder points back to Root, so relative paths such
        ' as C:/EM or C:/CopyErrors.txt, taken from the program folder, land in the fake drive.
        ' WaitForExit makes sure the link exists before anything uses it.
        Process.Start("ln", "-s .. """ & Path.Combine(Root, "C:/EasyManage/C:") & """").WaitForExit()
        ' Opening the connection creates the database file, and running the schema script gives it
        ' the tables that the asserts query.
        Sql(File.ReadAllText(Schema))
        Dim Old As String = Path.Combine(Root, "C:/EM/")
        ' Shared tenant fields. TENANTS.DBF adds APPLIANCE before the phone and comment fields,
        ' and MOVEDOUT.DBF does not, so each row's values shift to match its own field list.
        Dim Tenant As String = "PROPERTY:C25,UNIT:C10,TENANT1:C40,TENANT2:C40,TENANT3:C40,TENANT4:C40,HPHONE:C20,WPHONE:C20,RENT:N10.2,LATEFEE:N10.2,MOVEDIN:D8,LEASEEXP:D8,LASTRAISE:D8,SECDEP:N10.2,PASTDUE:N10.2,EMPLOYER:C30,MOVEDOUT:D8,PARKING:C20"
        WriteDbf(Old & "TENANTS.DBF", Tenant & ",APPLIANCE:C30,HPHONE2:C20,WPHONE2:C20,EMERG:C20,COMMENT1:C40,COMMENT2:C40,COMMENT3:C40,MISC:C60",
                 {"Elm Street", "1", "Smith John", "Cher", "", "", "555-1111", "555-2222", "650.00", "25.00", "20060301", "20070228", "", "650.00", "0.00", "Acme", "", "Spot 1", "Stove", "", "", "555-9999", "Good tenant", "", "", ""})
        WriteDbf(Old & "MOVEDOUT.DBF", Tenant & ",HPHONE2:C20,WPHONE2:C20,EMERG:C20,COMMENT1:C40,COMMENT2:C40,COMMENT3:C40,MISC:C60",
                 {"Oak Ave", "A", "Brown Al", "", "", "", "555-4444", "", "500.00", "20.00", "20040101", "20050101", "", "500.00", "0.00", "", "20051231", "", "", "", "", "Left town", "", "", ""})
        WriteDbf(Old & "PROP_FIL.DBF", "PROPERTY:C25,UNIT:C10,SMOKEDATE:D8,ADDRESS:C25,CITY:C25,STATE:C2,ZIP:C10",
                 {"Elm Street", "1", "20060115", "12 Elm Street", "Springfield", "IL", "62701"},
                 {"Oak Ave", "A", "", "5 Oak Ave", "Springfield", "IL", "62702"})
        ' BAD fits this C5 field but is longer than the C2 category used by the ledger. It is the
        ' row that must be logged and left out.
        WriteDbf(Old & "CTGY_FIL.DBF", "CATEGORY:C5,DESCRIPT:C25", {"RP", "Repairs"}, {"BAD", "Too long a code"})
        WriteDbf(Old & "LEDGER.DBF", "EXPDATE:D8,PROPERTY:C25,PAIDTO:C30,FORWHAT:C30,CATEGORY:C2,AMOUNT:N10.2,CHECKNR:C8",
                 {"20070105", "Elm Street", "Joe Plumber", "Leaky faucet", "RP", "125.50", "1001"})
        ' PAIDFOR holds month then year: 122006 gives 12/1/2006. The second row's 992007 has month
        ' 99.
        WriteDbf(Old & "RENT_FIL.DBF", "PROPERTY:C25,UNIT:C10,TENANT:C40,BYCHECK:L1,PAIDDATE:D8,AMOUNT:N10.2,PAIDBY:C30,PAIDFOR:N6",
                 {"Elm Street", "1", "Smith, John", "T", "20070103", "650.00", "Smith", "122006"},
                 {"Elm Street", "1", "Smith, John", "F", "20070115", "40.00", "Smith", "992007"})
        Try
            ' DeleteSetting raises ArgumentException when no saved settings exist, which is the
            ' normal case on a new machine.
            DeleteSetting("EasyManage6")
        Catch ex As ArgumentException
        End Try
        ' This is done last so that the program's relative paths and the C: link resolve from
        ' here.
        Directory.SetCurrentDirectory(Path.Combine(Root, "C:/EasyManage"))
    End Sub

    Private Function Sql(ByVal Text As String) As Object
        ' A new connection is opened for each call, so each query sees what the form committed.
        Using Conn As New SqliteConnection("Data Source=" & Path.Combine(Root, "C:/EasyManage/Database/EasyManage6.mdb"))
            Conn.Open()
            Using Cmd As New SqliteCommand(Text, Conn)
                ' Returns the first column of the first row. SQLite counts come back as Long,
                ' hence the 1L and 2L expectations.
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' Transfer with the admin password asked for: every old table lands in the database (a one-word
    ' tenant name as the last name), rents get their PaidForDate, and the row whose category is too
    ' long is logged to C:\CopyErrors.txt.
    <Fact>
    Public Sub TransfersOldDataAndLogsTheBadRow()
        ' A non-empty admin password makes the form ask for it before the transfer.
        Sql("UPDATE tblAdmin SET Admin = 'secret'")
        Dim Form As New TransferOldData.frmTransferOldEmData
        ' The handlers run against the forms as they open, first the login and then the transfer
        ' form. "Yes" answers the confirmation, whose text is checked below.
        Using d As New Dialogs("Yes")
            d.OnForm(Sub(Login)
                         Dialogs.Find(Of TextBox)(Login, "txtPassword").Text = "secret"
                         Login.Close()
                     End Sub)
            d.OnForm(Sub(f)
                         Dialogs.Find(Of Button)(f, "btnDoIt").PerformClick()
                         ' The copy-errors button shows only after a row failed.
                         Assert.True(Dialogs.Find(Of Button)(f, "btnCopyErrors").Visible)
                         f.Close()
                     End Sub)
            Form.ShowDialog()
            Assert.Contains("remove all existing database entries", d.Messages(0))
        End Using
        ' "Smith John" splits into last Smith and first John. "Cher" has no first name.
        Assert.Equal(1L, Sql("SELECT count(*) FROM tblTenants WHERE TenantLast_1 = 'Smith' AND TenantFirst_1 = 'John' AND TenantLast_2 = 'Cher' AND TenantFirst_2 IS NULL AND TenantLast_3 IS NULL AND EmergencyPhone = '555-9999' AND Comment_1 = 'Good tenant'"))
        ' The D8 value 20051231 is stored as a full date-time text.
        Assert.Equal(1L, Sql("SELECT count(*) FROM tblMovedOut WHERE TenantLast_1 = 'Brown' AND MovedOut = '2005-12-31 00:00:00' AND Comment_1 = 'Left town'"))
        Assert.Equal(2L, Sql("SELECT count(*) FROM tblPropertyUnits"))
        Assert.Equal("RP", Sql("SELECT group_concat(Category) FROM tblCategories"))
        Assert.Equal(1L, Sql("SELECT count(*) FROM tblLedger WHERE Amount = 125.5"))
        Assert.Equal(#12/1/2006#, Sql("SELECT PaidForDate FROM tblRents WHERE PaidFor = 122006"))
        ' The last rent-posting date is reset to 1/1/1900.
        Assert.Equal(#1/1/1900#, Sql("SELECT LastPostRentDate FROM tblPostDate"))
        ' Written through the C: link, so it lands in Root/C:.
        Dim Errors As String = File.ReadAllText(Path.Combine(Root, "C:/CopyErrors.txt"))
        Assert.Contains("ctgy_fil", Errors)
        Assert.Contains("Too long a code", Errors)
    End Sub

End Class
