Imports System.IO

' The Unit Details and Utilities jobs, each from its menu Sub (modSubsUnitDetails, modSubsUtilities)
' through its forms, on the sample database; then the faults that these jobs were seen to have.
Public Class UtilitiesTests

    Private Shared ReadOnly Y As Integer = Now.Year

    ' A run folder with the sample rows, as the main window leaves things for the menus: the admin
    ' logged in (no passwords set) and LocateFilename the base folder of Database\ and Notices\.
    Private Shared Sub Start()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        EasyManage.vb.modSettings.SettingPut("LocateFilename", "C:\EasyManage\")
    End Sub

    ' As frmMain does when a menu item is picked.
    Private Shared Sub MenuItem(ByVal Text As String)
        EasyManage.vb.modCommon.SetClickedFunctionText(New Label With {.Text = Text})
    End Sub

    ' Picks Property/Unit in a properties tree, as a click on the unit does.
    Private Shared Sub PickUnit(ByVal Frm As Form, ByVal PropertyName As String, ByVal Unit As String)
        Dim Tree As TreeView = Dialogs.Find(Of TreeView)(Frm, "TreeView1")
        Dim Node As TreeNode = Tree.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = PropertyName)
        Tree.SelectedNode = Node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = Unit)
    End Sub

    <Fact>
    Public Sub UnitNoteIsSavedForTheUnit()
        Start()
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         PickUnit(f, "Elm Street", "2")
                         Dialogs.Find(Of TextBox)(f, "txtMemo").Text = "Roof leaks"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUnitDetails.udUnitPropertyNotes()
        End Using
        Assert.Equal("Roof leaks", CStr(TestDb.Scalar("SELECT Misc FROM tblPropertyUnits WHERE Property = 'Elm Street' AND Unit = '2'")))
    End Sub

    <Fact>
    Public Sub SmokeDateIsSavedForTheUnit()
        Start()
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         PickUnit(f, "Oak Ave", "A")
                         Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucSmokeDate").strDate = "03/01/" & Y
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUnitDetails.udUpdateSmokeDate()
        End Using
        Assert.Equal(New Date(Y, 3, 1), CDate(TestDb.Scalar("SELECT SmokeDate FROM tblPropertyUnits WHERE Property = 'Oak Ave'")))
    End Sub

    ' The report prints the form's title as its heading; the unit checked over a year ago is listed.
    <Fact>
    Public Sub SmokeDetectorReportListsTheOverdueUnitUnderItsTitle()
        Start()
        TestDb.Exec("C:/EasyManage/database/EasyManage6.mdb", "UPDATE tblPropertyUnits SET SmokeDate = '" & (Y - 1) & "-01-01 00:00:00' WHERE Unit = '2'")
        MenuItem("3. Smoke Detector Report")
        ' The main window reads the company's name for the reports' titles.
        EasyManage.vb.modOpenClose.OleDbOpen()
        EasyManage.vb.modCommon.GetPrintableCompanyInfo()
        EasyManage.vb.modOpenClose.OleDbClose()
        Dim Title As String = Nothing, Contents As String = Nothing
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Title = f.Text
                         Dialogs.Find(Of Button)(f, "btnSelectAll").PerformClick()
                         Dialogs.Find(Of Button)(f, "btnPreview").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         Contents = String.Join(",", Dialogs.Find(Of ListBox)(f, "lstContents").Items.Cast(Of Object).Select(Function(i) i.ToString.Trim))
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUnitDetails.udSmokeDetectorReport()
        End Using
        Assert.Equal("Smoke Detector Report", Title)
        Assert.Equal("Elm Street", Contents)
    End Sub

    <Fact>
    Public Sub DeletedCategoryTakesItsLedgerRowsWithIt()
        Start()
        Using D As New Dialogs("Yes")
            D.OnForm(Sub(f)
                         Dialogs.Find(Of ListBox)(f, "ListBox1").SelectedIndex = 0
                         Dialogs.Find(Of Button)(f, "btnDeleteCategory").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utMaintainCategories()
        End Using
        Assert.Equal("UT", CStr(TestDb.Scalar("SELECT group_concat(Category) FROM tblCategories")))
        Assert.Equal("UT", CStr(TestDb.Scalar("SELECT group_concat(Category) FROM tblLedger")))
    End Sub

    <Fact>
    Public Sub DeletedUnitTakesItsTenantsAndRents()
        Start()
        Using D As New Dialogs("Yes")
            D.OnForm(Sub(f)
                         PickUnit(f, "Elm Street", "2")
                         Dialogs.Find(Of Button)(f, "btnDelete").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utMaintainPropertiesUnits()
        End Using
        Assert.Equal("1|1|1", CStr(TestDb.Scalar("SELECT (SELECT COUNT(*) FROM tblPropertyUnits WHERE Property = 'Elm Street') || '|' || (SELECT COUNT(*) FROM tblTenants) || '|' || (SELECT COUNT(*) FROM tblRents)")))
    End Sub

    <Fact>
    Public Sub MovedOutTenantsBeforeTheDateAreDeleted()
        Start()
        Using D As New Dialogs("Yes", "Yes")
            D.OnForm(Sub(f)
                         Dialogs.Find(Of RadioButton)(f, "rbTenant").Checked = True
                         Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDate").strDate = "01/01/" & Y
                         Dialogs.Find(Of Button)(f, "btnDelete").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utDeleteRecords()
            Assert.Contains("Deleted records -           1", D.Messages.Last)
        End Using
        Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblMovedOut")))
    End Sub

    ' The settings window shows the database's size, and sets who may enter rents (the column is
    ' added to tblAdmin on first use).
    <Fact>
    Public Sub SystemSettingsShowTheSizeAndSetRentInputSecurity()
        Start()
        MenuItem("4. System Settings")
        Dim Size As String = Nothing
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Size = Dialogs.Find(Of Label)(f, "lblLocationSize").Text
                         Dialogs.Find(Of Button)(f, "btnSetRentInput").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         Dialogs.Find(Of RadioButton)(f, "rbAdmin").Checked = True
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utSystemSettings()
        End Using
        Assert.EndsWith(" Kb", Size)
        Assert.Equal("admin", CStr(TestDb.Scalar("SELECT RentInputSecurity FROM tblAdmin")))
    End Sub

    <Fact>
    Public Sub ExportWritesTheFilteredTenantsToExportMdb()
        Start()
        MenuItem("6. Export")
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtTenantLast").Text = "Jo"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utExport()
        End Using
        ' Where modFinalExport writes it: the program's folder name and "Export.mdb".
        Dim Exported As String = AppDomain.CurrentDomain.BaseDirectory & "Export.mdb"
        Using Conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Exported)
            Conn.Open()
            Assert.Equal("Jones/2", CStr(New Mono.Data.Sqlite.SqliteCommand("SELECT group_concat(TenantLast_1 || '/' || Unit) FROM tblExport", Conn).ExecuteScalar()))
        End Using
    End Sub

    ' A CSV export quotes a value that holds a comma, so the row keeps its columns.
    <Fact>
    Public Sub CsvExportQuotesAValueWithAComma()
        Start()
        TestDb.Exec("C:/EasyManage/database/EasyManage6.mdb", "UPDATE tblPropertyUnits SET Address = '12 Elm Street, Apt 2' WHERE Unit = '2'")
        MenuItem("6. Export")
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of RadioButton)(f, "rbCSV").Checked = True
                         Dialogs.Find(Of TextBox)(f, "txtTenantLast").Text = "Jo"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utExport()
        End Using
        Dim Lines() As String = File.ReadAllLines(AppDomain.CurrentDomain.BaseDirectory & "EMexport.csv")
        Assert.StartsWith("Elm Street,2,""12 Elm Street, Apt 2"",Springfield,", Lines(1))
    End Sub

    ' Save copies Database\ and Notices\ to the folder picked (the last one offered again); Restore
    ' copies them back over the live ones.
    <Fact>
    Public Sub SavedDatabaseIsRestoredOverLaterChanges()
        Start()
        Dim Saved As String = Path.GetFullPath("Saved") & "\"
        Directory.CreateDirectory(Saved)
        EasyManage.vb.modSettings.SettingPut("SaveFilename", Saved)
        Using D As New Dialogs()
            D.OnForm(Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
            EasyManage.vb.modSubsUtilities.utSaveDatabase()
        End Using
        Assert.True(File.Exists("Saved/Database/EasyManage6.mdb") And File.Exists("Saved/Notices/ENTRY.TXT"))
        TestDb.Exec("C:/EasyManage/database/EasyManage6.mdb", "DELETE FROM tblTenants")
        Using D As New Dialogs("Yes")
            EasyManage.vb.modSubsUtilities.utRestoreDatabase()
        End Using
        Assert.Equal(2L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblTenants")))
    End Sub

    ' Save into the folder of the live Database\ and Notices\, as the picker gives it (a full path
    ' with /), is refused, and they stay.
    <Fact>
    Public Sub SaveOnTopOfTheDatabaseItselfIsRefused()
        Start()
        EasyManage.vb.modSettings.SettingPut("SaveFilename", Path.GetFullPath("C:/EasyManage") & "\")
        Using D As New Dialogs()
            D.OnForm(Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
            EasyManage.vb.modSubsUtilities.utSaveDatabase()
            Assert.StartsWith("Error: can't SAVE the database on top of itself", D.Messages.Single)
        End Using
        Assert.Equal(2L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblTenants")))
    End Sub

    <Fact>
    Public Sub CompressKeepsTheData()
        Start()
        Using D As New Dialogs()
            EasyManage.vb.modSubsUtilities.utCompactDatabase()
            Assert.Equal({"Compression Complete"}, D.Messages)
        End Using
        Assert.Equal(2L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblTenants")))
        Assert.False(File.Exists("C:/EasyManage/Database/Compact.mdb"))
    End Sub

    ' Attach to the data structure moved to the home folder (the picker's "Personal").
    <Fact>
    Public Sub AttachUsesTheDatabaseInThePickedFolder()
        Start()
        Dim Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Directory.CreateDirectory(Path.Combine(Home, "Database"))
        File.Copy("C:/EasyManage/Database/EasyManage6.mdb", Path.Combine(Home, "Database/EasyManage6.mdb"), True)
        TestDb.Exec(Path.Combine(Home, "Database/EasyManage6.mdb"), "UPDATE tblCompanySettings SET Name = 'Moved Co'")
        ' The message naming the folder, then No to the demo period's offer to register.
        Using D As New Dialogs("OK", "No")
            D.OnForm(Sub(f)
                         Dim Tree As TreeView = f.Controls.OfType(Of TreeView).First
                         Tree.SelectedNode = Tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                         f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utAttachToDatabase()
        End Using
        Assert.Equal(Home & "\", EasyManage.vb.modSettings.SettingGet("LocateFilename"))
        EasyManage.vb.modOpenClose.OleDbOpen()
        EasyManage.vb.modCommon.GetPrintableCompanyInfo()
        EasyManage.vb.modOpenClose.OleDbClose()
        Assert.Equal("Moved Co", EasyManage.vb.modSettings.PrintCompanyName)
    End Sub

    ' Attach to a folder with no Database\ is refused; so is one whose Database\ holds only other
    ' companies when none is picked, and the program stays on its database.
    <Fact>
    Public Sub AttachToAFolderWithoutTheDatabaseIsRefused()
        Start()
        Dim Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Directory.Exists(Path.Combine(Home, "Database")) Then Directory.Delete(Path.Combine(Home, "Database"), True)
        Dim PickHome As Action(Of Form) = Sub(f)
                                              Dim Tree As TreeView = f.Controls.OfType(Of TreeView).First
                                              Tree.SelectedNode = Tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                                              f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                          End Sub
        Using D As New Dialogs()
            D.OnForm(PickHome)
            EasyManage.vb.modSubsUtilities.utAttachToDatabase()
            Assert.Equal({"Error: can't find database in this folder. Nothing was done."}, D.Messages)
        End Using
        Directory.CreateDirectory(Path.Combine(Home, "Database"))
        File.Copy("C:/EasyManage/Database/EasyManage6.mdb", Path.Combine(Home, "Database/Other.mdb"))
        Using D As New Dialogs()
            D.OnForm(PickHome)
            D.OnForm(Sub(f) Dialogs.Find(Of Button)(f, "btnExit").PerformClick())
            EasyManage.vb.modSubsUtilities.utAttachToDatabase()
            Assert.Equal({"Error: no database selected. Nothing was done."}, D.Messages)
        End Using
        Directory.Delete(Path.Combine(Home, "Database"), True)
        Assert.Equal("C:\EasyManage\database\", EasyManage.vb.modSettings.DbPath)
    End Sub

    ' A new company database, emptied and named, is listed beside the first and can be used.
    <Fact>
    Public Sub CreatedCompanyIsListedAndUsed()
        Start()
        MenuItem("B. Multiple Companies")
        Dim Listed As String = Nothing
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of Button)(f, "btnCreateNew").PerformClick()
                         Dim List As ListBox = Dialogs.Find(Of ListBox)(f, "lstCompanies")
                         Listed = String.Join(",", List.Items.Cast(Of Object))
                         List.SelectedItem = "AbleBros.mdb"
                         Dialogs.Find(Of Button)(f, "btnUseSelected").PerformClick()
                     End Sub)
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtCompanyName").Text = "AbleBros"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utMultipleCompanies()
        End Using
        Assert.Equal("AbleBros.mdb,EasyManage6.mdb", Listed)
        Assert.Equal("AbleBros.mdb", EasyManage.vb.modSettings.DbName)
        Using Conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=C:/EasyManage/Database/AbleBros.mdb")
            Conn.Open()
            Assert.Equal("AbleBros|0", CStr(New Mono.Data.Sqlite.SqliteCommand("SELECT Name || '|' || (SELECT COUNT(*) FROM tblTenants) FROM tblCompanySettings", Conn).ExecuteScalar()))
        End Using
    End Sub

    ' Faults seen in these jobs.

    ' System Settings' "Save Database" (change location) checks the file and stores its base folder.
    <Fact>
    Public Sub ChangedLocationStoresTheBaseFolderOfTheDatabase()
        Start()
        MenuItem("4. System Settings")
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of Button)(f, "Button1").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utSystemSettings()
            Assert.Equal({"Changed location path"}, D.Messages)
        End Using
        Assert.True(File.Exists(Path.GetFullPath(EasyManage.vb.modSettings.SettingGet("LocateFilename") & "Database\EasyManage6.mdb")))
    End Sub

    ' With no saved database in the save folder yet, the settings window still opens. A Save with no
    ' one chosen to enter rents (the column there, empty) does not say it was set.
    <Fact>
    Public Sub SystemSettingsOpenWithNoSavedDatabaseAndSaveNoEmptyRentInputSecurity()
        Start()
        TestDb.Exec("C:/EasyManage/database/EasyManage6.mdb", "ALTER TABLE tblAdmin ADD COLUMN RentInputSecurity TEXT(10)")
        Directory.CreateDirectory("Saved")
        EasyManage.vb.modSettings.SettingPut("SaveFilename", Path.GetFullPath("Saved") & "\")
        MenuItem("4. System Settings")
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Assert.Equal("", Dialogs.Find(Of Label)(f, "lblSaveSize").Text)
                         Dialogs.Find(Of Button)(f, "btnSetRentInput").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         Assert.ThrowsAny(Of Exception)(Sub() Dialogs.Find(Of Button)(f, "btnSave").PerformClick())
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utSystemSettings()
            Assert.Empty(D.Messages)
        End Using
    End Sub

    ' Deleting a company (one with no properties) removes its file and its line in the list.
    <Fact>
    Public Sub DeletedCompanyLeavesNoFile()
        Start()
        File.Copy("C:/EasyManage/Database/EasyManage6.mdb", "C:/EasyManage/Database/Empty.mdb")
        TestDb.Exec("C:/EasyManage/Database/Empty.mdb", "DELETE FROM tblPropertyUnits")
        File.WriteAllLines("C:/EasyManage/Database/MultipleCompanies.txt", {"EasyManage6.mdb", "Empty.mdb"})
        EasyManage.vb.modSettings.SettingPut("CurrentCompany", "EasyManage6.mdb")
        MenuItem("B. Multiple Companies")
        Dim Offered As Boolean = True
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of ListBox)(f, "lstCompanies").SelectedItem = "Empty.mdb"
                         Dialogs.Find(Of Button)(f, "btnDeleteSelected").PerformClick()
                         ' Nothing is selected then: neither Use nor Delete is offered.
                         Offered = Dialogs.Find(Of Button)(f, "btnUseSelected").Enabled Or Dialogs.Find(Of Button)(f, "btnDeleteSelected").Enabled
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsUtilities.utMultipleCompanies()
        End Using
        Assert.False(Offered)
        Assert.False(File.Exists("C:/EasyManage/Database/Empty.mdb"))
        Assert.Equal({"EasyManage6.mdb"}, File.ReadAllLines("C:/EasyManage/Database/MultipleCompanies.txt"))
    End Sub

End Class
