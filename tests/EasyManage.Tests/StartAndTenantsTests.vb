Imports System.IO
Imports System.Reflection

' The start of the program (frmMain), the Tenant Payments menu (modSubsTenantsPayments): Tenant
' Functions, Move In/Move Out, Moved Tenant Information, the monthly rent and late fee updates.
Public Class StartAndTenantsTests

    ''' <summary>
    ''' This is the company database path that the tests change directly with TestDb.Exec before
    ''' starting a job.
    ''' </summary>
    Private Const Db As String = "C:/EasyManage/database/EasyManage6.mdb"

    Private Shared Sub KeyDown(ByVal Frm As Form, ByVal Key As Keys)
        Frm.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, New Object() {New KeyEventArgs(Key)})
    End Sub

    ''' <summary>
    ''' Calls the protected OnKeyPress, so menu shortcut characters such as "2" reach the form's own
    ''' key-press handling.
    ''' </summary>
    Private Shared Sub KeyPress(ByVal Frm As Form, ByVal Ch As Char)
        Frm.GetType.GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, New Object() {New KeyPressEventArgs(Ch)})
    End Sub

    ' The main window, started as modMain starts it; its closing ends the program (End), so a test
    ' only hides it.
    Private Shared Function StartMain() As EasyManage.vb.frmMain
        Dim Main As New EasyManage.vb.frmMain
        Main.Show()
        ' Show runs Load, and DoEvents then handles the messages that Show queued. By the time the
        ' window is returned, the start-up checks that callers assert on have had their turn.
        Application.DoEvents()
        Return Main
    End Function

    <Fact>
    Public Sub StartShowsVersionDemoLoginReminderAndCompanyInTitle()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' Version 59 brings the version warning asserted below, and tblAdmin gets the password
        ' typed at login. LastPostRentDate moves to the first of the month two months back; for
        ' example, in month 5 it becomes month 3's first day. That leaves last month unposted,
        ' which brings the rent reminder.
        TestDb.Exec(Db, "UPDATE tblVersion SET Version = 59; UPDATE tblAdmin SET Admin = 'boss';" &
                    "UPDATE tblCompanySettings SET Name = 'Able Bros';" &
                    "UPDATE tblPostDate SET LastPostRentDate = date('now', 'start of month', '-2 months') || ' 00:00:00'")
        ' Setting flgReloadTitle makes the main window read the company name into its title when
        ' it starts.
        EasyManage.vb.modSettings.flgReloadTitle = True
        Dim Main As EasyManage.vb.frmMain
        ' The answers and the two handlers are used in the order start-up shows its windows: the
        ' first form is simply closed, then the login form gets the admin password.
        Using D As New Dialogs("OK", "No")
            D.OnForm(Sub(f) f.Close())
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtPassword").Text = "boss"
                         Dialogs.Find(Of Button)(f, "btnExit").PerformClick()
                     End Sub)
            Main = StartMain()
            ' The three messages are expected in a fixed order: version warning, demo warning,
            ' then the rent reminder.
            Assert.Equal(3, D.Messages.Count)
            Assert.StartsWith("Warning: the database version does not match", D.Messages(0))
            Assert.StartsWith("Warning: 90 days remaining in demo period.", D.Messages(1))
            Assert.Equal("Reminder: UPDATE for Rent should be run by the 10th of the month.", D.Messages(2))
        End Using
        Dim Title As String = Main.Text
        Main.Hide()
        Assert.Equal("EasyManage6 - Main Menu for Able Bros", Title)
        ' The typed password equals the Admin value set in tblAdmin, so the login counts as admin.
        Assert.True(EasyManage.vb.modSettings.flgLoggedInAdmin)
        Assert.Equal("d", CStr(TestDb.Scalar("SELECT RegisterKey FROM tblUnlock")))
        ' The base folder, where the closing export finds its Export.mdb template.
        Assert.Equal("C:\EasyManage\", GetSetting("EasyManage6", "General", "LocateFilename"))
    End Sub

    <Fact>
    Public Sub MissingDatabaseOffersAttachAndStartsOnTheAttachedOne()
        Dim Root As String = TestDb.NewRunFolder()
        ' The company last used is not in C:\EasyManage\database\; it lives in another base folder.
        SaveSetting("EasyManage6", "General", "CurrentCompany", "Gone.mdb")
        ' Builds Other\Database\Gone.mdb as a copy of the company database renamed Gone Co. The
        ' window title can then prove which database was opened.
        Dim Other As String = Path.Combine(Root, "Other")
        Directory.CreateDirectory(Path.Combine(Other, "Database"))
        File.Copy(Path.Combine(Root, Db), Path.Combine(Other, "Database", "Gone.mdb"))
        TestDb.Exec(Path.Combine(Other, "Database", "Gone.mdb"), "UPDATE tblCompanySettings SET Name = 'Gone Co'")
        EasyManage.vb.modSettings.flgReloadTitle = True
        Dim Main As EasyManage.vb.frmMain
        Using D As New Dialogs("Yes", "OK", "No", "No")
            D.OnForm(Sub(f) f.Close())
            D.OnForm(Sub(f)
                         ' The folder picker: its tree knows the dialog whose SelectedPath OK hands back.
                         Dim Tree As TreeView = f.Controls.OfType(Of TreeView).First
                         ' Sets SelectedPath on the FolderBrowserDialog held in the tree's
                         ' non-public parentDialog field. Pressing the window's OK button then
                         ' hands that path back to the program.
                         CType(Tree.GetType.GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Tree), FolderBrowserDialog).SelectedPath = Other
                         f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                     End Sub)
            Main = StartMain()
            Assert.StartsWith("Warning: the database file can no longer be found", D.Messages(0))
        End Using
        Dim Title As String = Main.Text
        Main.Hide()
        Assert.Equal("EasyManage6 - Main Menu for Gone Co", Title)
        ' The trailing backslash shows that the picked folder, not the default one, is stored as
        ' the new base folder.
        Assert.Equal(Other & "\", GetSetting("EasyManage6", "General", "LocateFilename"))
    End Sub

    <Fact>
    Public Sub DemoRegistrationRefusesABadKey()
        TestDb.NewRunFolder()
        ' "Yes" accepts the question at the end of the demo warning, which opens the registration
        ' window handled below.
        Using D As New Dialogs("Yes", "OK")
            D.OnForm(Sub(f)
                         ' An eight-digit key is entered and refused. Exit then closes the window
                         ' so GetDbVersion can return.
                         Dialogs.Find(Of TextBox)(f, "txtRegistrationKey").Text = "12345678"
                         Dialogs.Find(Of Button)(f, "btnRegister").PerformClick()
                         Dialogs.Find(Of Button)(f, "btnExit").PerformClick()
                     End Sub)
            EasyManage.vb.modGetDbVersion.GetDbVersion()
            Assert.Equal({"Warning: 90 days remaining in demo period." & vbCrLf & vbCrLf & "Do you have the key to register now?",
                          "Error: INVALID registration key. Try again or Exit."}, D.Messages)
        End Using
        ' After the refusal, the unlock row's key is still the value asserted here.
        Assert.Equal("d", CStr(TestDb.Scalar("SELECT RegisterKey FROM tblUnlock")))
    End Sub

    ' The main window after a start on the sample database, no passwords set.
    Private Shared Function StartSample() As EasyManage.vb.frmMain
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' "No" answers the start-up question, and the handler closes the one window that start-up
        ' opens.
        Using D As New Dialogs("No")
            D.OnForm(Sub(f) f.Close())
            Return StartMain()
        End Using
    End Function

    <Fact>
    Public Sub MenuItemsOpenTheirJobsByKeyAndByMouse()
        Dim Main As EasyManage.vb.frmMain = StartSample()
        Dim Opened As New List(Of String)
        Using D As New Dialogs()
            ' There is one handler per job expected to open. Each records the form's name and
            ' caption and closes it, so the next step can run.
            D.OnForm(Sub(f)
                         Opened.Add(f.Name & ": " & f.Text)
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         Opened.Add(f.Name & ": " & f.Text)
                         f.Close()
                     End Sub)
            ' The key 2 picks the second entry of the menu shown at start; the first assert names
            ' that entry as Move In/Move Out.
            KeyPress(Main, "2"c)
            ' The Utilities list has 11 items; the last is in view and answers the mouse.
            Dialogs.Find(Of Button)(Main, "btnUtilities").Focus()
            Dim Panel As Panel = Dialogs.Find(Of Panel)(Main, "Panel1")
            Dim Last As Label = Dialogs.Find(Of Label)(Main, "lbl11")
            ' The label's bounds must lie inside the panel's client area, meaning it is not
            ' clipped or scrolled out of view.
            Assert.True(Panel.ClientRectangle.Contains(Last.Bounds))
            ' Label has no PerformClick, so its protected OnClick is called through reflection.
            Last.GetType.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Last, New Object() {EventArgs.Empty})
        End Using
        Main.Hide()
        ' The order matters: the key-press job opens first and the mouse job second.
        Assert.Equal({"frmTenantMoveInMoveOut: Move In/Move Out Tenants", "frmMultipleCompanies: Multiple Companies"}, Opened)
    End Sub

    <Fact>
    Public Sub F1OnTheMainMenuShowsTheHelpOfTheSelectedMenu()
        Dim Main As EasyManage.vb.frmMain = StartSample()
        Dim Help As String = ""
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Help = Dialogs.Find(Of TextBox)(f, "txtMenuHelp").Text
                         f.Close()
                     End Sub)
            ' Focusing the Expenses button selects that menu, and F1 then shows the help for the
            ' selected menu.
            Dialogs.Find(Of Button)(Main, "btnExpenses").Focus()
            KeyDown(Main, Keys.F1)
        End Using
        Main.Hide()
        Assert.StartsWith("Expenses: enter, revise and report", Help)
    End Sub

    <Fact>
    Public Sub MonthlyRentUpdatePostsTheRentOfEachCurrentTenant()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' The last posted month is set two months back, so last month is the next one to post.
        TestDb.Exec(Db, "UPDATE tblPostDate SET LastPostRentDate = date('now', 'start of month', '-2 months') || ' 00:00:00'")
        ' The admin login flag is set as a start-up login would leave it, before the job runs.
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         ' Save accepts the month the window proposes, then the handler closes the
                         ' window.
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpMonthlyRentUpdate()
            Assert.Empty(D.Messages)
        End Using
        ' Posted rent is stored as a negative amount per tenant: Jones -700 and Smith -650. The
        ' rows are joined in tenant order so the text is always the same.
        Assert.Equal("Jones Bob -700|Smith John -650", CStr(TestDb.Scalar("SELECT group_concat(Tenant || ' ' || Amount, '|') FROM (SELECT * FROM tblRents WHERE PaidBy = 'AUTO-RENT UPDATE' ORDER BY Tenant)")))
        ' The 700 of rent posted brings Jones's past due to 750, so it stood at 50 before; the
        ' other Jones tests build on this.
        Assert.Equal(750.0, CDbl(TestDb.Scalar("SELECT PastDue FROM tblTenants WHERE TenantLast_1 = 'Jones'")))
        ' LastPostRentDate moves on to the first of last month; for example, in month 5 it becomes
        ' month 4's first day. In January, Month - 1 is 0, and DateSerial rolls it back to
        ' December of the year before.
        Assert.Equal(DateSerial(Now.Year, Now.Month - 1, 1), CDate(TestDb.Scalar("SELECT LastPostRentDate FROM tblPostDate")))
    End Sub

    <Fact>
    Public Sub MonthlyUpdateForNextMonthIsRefused()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' The last posted month is set to this month, so the next month to post would lie in the
        ' future.
        TestDb.Exec(Db, "UPDATE tblPostDate SET LastPostRentDate = date('now', 'start of month') || ' 00:00:00'")
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Dim SaveVisible As Boolean = True
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         ' The handler records whether Save is visible, because the window is
                         ' expected to hide it for a future month.
                         SaveVisible = Dialogs.Find(Of Button)(f, "btnSave").Visible
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpMonthlyRentUpdate()
            Assert.Equal({"Error: Cannot UPDATE for a Future month. Update not allowed."}, D.Messages)
        End Using
        Assert.False(SaveVisible)
        Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblRents WHERE PaidBy = 'AUTO-RENT UPDATE'")))
    End Sub

    ' A month before the last one posted is not posted again.
    <Fact>
    Public Sub MonthlyUpdateForAMonthBeforeTheLastIsRefused()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' The last posted month is set to last month.
        TestDb.Exec(Db, "UPDATE tblPostDate SET LastPostRentDate = date('now', 'start of month', '-1 months') || ' 00:00:00'")
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         ' The typed month is three months back, in "MMM yyyy" form, which is
                         ' earlier than the last month posted.
                         Dialogs.Find(Of TextBox)(f, "txtThisUpdate").Text = Format(DateAdd(DateInterval.Month, -3, Now), "MMM yyyy")
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpMonthlyRentUpdate()
            Assert.Equal({"Error: Cannot UPDATE for a Prior month. Update not allowed."}, D.Messages)
        End Using
        Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblRents WHERE PaidBy = 'AUTO-RENT UPDATE'")))
    End Sub

    ' Smith owes but has no late fee: no charge for him, no row.
    <Fact>
    Public Sub FirstLateFeeUpdateAsksTheMonthAndChargesWhoOwes()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        TestDb.Exec(Db, "UPDATE tblTenants SET PastDue = 40, LateFee = NULL WHERE TenantLast_1 = 'Smith'")
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Using D As New Dialogs()
            ' The first window asks for the month, and F5 accepts it. The second window posts the
            ' fees with Save.
            D.OnForm(Sub(f) KeyDown(CType(f, Form), Keys.F5))
            D.OnForm(Sub(f)
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpMonthlyLateFeeUpdate()
        End Using
        ' Only Jones is charged: his fee is stored as -30, and 50 + 30 gives the past due of 80
        ' checked below.
        Assert.Equal("Jones Bob -30", CStr(TestDb.Scalar("SELECT group_concat(Tenant || ' ' || Amount, '|') FROM tblRents WHERE PaidBy = 'Late Fee'")))
        Assert.Equal(1L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblRents WHERE PaidBy = 'Late Fee'")))
        Assert.Equal(80.0, CDbl(TestDb.Scalar("SELECT PastDue FROM tblTenants WHERE TenantLast_1 = 'Jones'")))
        ' After the first late-fee run, LastPostLateFeeDate holds the first day of the current
        ' month.
        Assert.Equal(DateSerial(Now.Year, Now.Month, 1), CDate(TestDb.Scalar("SELECT LastPostLateFeeDate FROM tblPostDate")))
    End Sub

    <Fact>
    Public Sub IgnoringTheFirstMonthClosesTheUpdateUnposted()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Dim StayedOpen As Boolean = False
        Using D As New Dialogs()
            ' Ignore on the first window ends the update. The second handler runs only if another
            ' window still opens.
            D.OnForm(Sub(f) Dialogs.Find(Of Button)(f, "btnIgnore").PerformClick())
            D.OnForm(Sub(f)
                         StayedOpen = True
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpMonthlyRentUpdate()
        End Using
        Assert.False(StayedOpen)
        Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblRents WHERE PaidBy = 'AUTO-RENT UPDATE'")))
    End Sub

    ' A next month refused, then the month window closed by its close box: nothing is posted.
    <Fact>
    Public Sub RefusedFirstMonthThenClosedClosesTheUpdateUnposted()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Dim StayedOpen As Boolean = False
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         ' DateAdd carries December over to January of the next year. The month
                         ' and year are typed into separate boxes.
                         Dim NextMonth As Date = DateAdd(DateInterval.Month, 1, Now)
                         Dialogs.Find(Of TextBox)(f, "txtMonth").Text = NextMonth.Month.ToString
                         Dialogs.Find(Of TextBox)(f, "txtYear").Text = NextMonth.Year.ToString
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         StayedOpen = True
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpMonthlyRentUpdate()
            ' Single requires exactly one message, which is the refusal of a month after this one.
            Assert.StartsWith("Error: entered Month/Year CANNOT be AFTER this month.", D.Messages.Single)
        End Using
        Assert.False(StayedOpen)
        Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblRents WHERE PaidBy = 'AUTO-RENT UPDATE'")))
    End Sub

    ' Tenant Functions on the sample database with the tenant found by the start of the last name;
    ' Act runs on the form, which is then closed.
    Private Shared Sub WithTenant(ByVal Last As String, ByVal Act As Action(Of Form), ParamArray Answers() As String)
        ' The answers given are passed to the Dialogs helper, and the handler closes Tenant
        ' Functions once Act is done.
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Using D As New Dialogs(Answers)
            D.OnForm(Sub(f)
                         ' Typing the start of the last name finds the tenant, so Act then works
                         ' on that tenant's details.
                         Dialogs.Find(Of TextBox)(f, "txtTenant").Text = Last
                         Act(f)
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpTenantFunctions()
        End Using
    End Sub

    ' A click on the first row of the rent grid, as the user picks a payment to change.
    Private Shared Sub ClickFirstRent(ByVal f As Form)
        Dim Grid As DataGrid = Dialogs.Find(Of DataGrid)(f, "DataGrid1")
        ' Takes the bounds of row 0, column 1, and raises a left mouse-up two pixels inside that
        ' cell.
        Dim Cell As System.Drawing.Rectangle = Grid.GetCellBounds(0, 1)
        Grid.GetType.GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, New Object() {New MouseEventArgs(MouseButtons.Left, 1, Cell.X + 2, Cell.Y + 2, 0)})
    End Sub

    <Fact>
    Public Sub TenantFunctionsFindsATenantAndSavesChangedDetails()
        WithTenant("Jo", Sub(f)
                             Dialogs.Find(Of TextBox)(f, "txtHomePhone_1").Text = "555-9999"
                             Dialogs.Find(Of TextBox)(f, "txtEmployer").Text = "Acme"
                             Dialogs.Find(Of TextBox)(f, "txtLateFee").Text = ""
                             Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         End Sub)
        ' A late fee left empty is no late fee (Null), not an empty text in a number column.
        Assert.Equal("555-9999|Acme|1", CStr(TestDb.Scalar("SELECT HomePhone_1 || '|' || Employer || '|' || (LateFee IS NULL) FROM tblTenants WHERE TenantLast_1 = 'Jones'")))
    End Sub

    <Fact>
    Public Sub RentPaymentIsEnteredForItsMonthAndComesOffPastDue()
        Dim Rows As Integer
        WithTenant("Jo", Sub(f)
                             Dialogs.Find(Of TextBox)(f, "txtAmount").Text = "700"
                             Dialogs.Find(Of TextBox)(f, "txtPaidBy").Text = "Jones"
                             Dialogs.Find(Of TextBox)(f, "txtMonth").Text = "2"
                             Dialogs.Find(Of Button)(f, "btnSaveRent").PerformClick()
                             ' The row count is read from the grid's DataTable before the handler
                             ' closes the form.
                             Rows = CType(Dialogs.Find(Of DataGrid)(f, "DataGrid1").DataSource, DataTable).Rows.Count
                         End Sub)
        ' Two rows means the new payment plus the one already in the grid.
        Assert.Equal(2, Rows)
        ' For month 2 in year Y, the expected text is "2Y|Y-02-01". The PaidFor filter leaves out
        ' the row whose PaidFor is month 1 of this year.
        Assert.Equal("2" & Now.Year & "|" & Now.Year & "-02-01", CStr(TestDb.Scalar("SELECT PaidFor || '|' || substr(PaidForDate, 1, 10) FROM tblRents WHERE Amount = 700 AND PaidBy = 'Jones' AND PaidFor <> 1" & Now.Year)))
        ' Jones's past due was 50, so a 700 payment leaves 50 - 700 = -650.
        Assert.Equal(-650.0, CDbl(TestDb.Scalar("SELECT PastDue FROM tblTenants WHERE TenantLast_1 = 'Jones'")))
    End Sub

    <Fact>
    Public Sub RentPaymentIsModifiedFromTheGrid()
        WithTenant("Sm", Sub(f)
                             ClickFirstRent(f)
                             ' Modify loads the clicked payment into the entry boxes, and the save
                             ' replaces that payment's amount.
                             Dialogs.Find(Of Button)(f, "btnModify").PerformClick()
                             Dialogs.Find(Of TextBox)(f, "txtAmount").Text = "600"
                             Dialogs.Find(Of Button)(f, "btnSaveRent").PerformClick()
                         End Sub)
        ' A single row remains for unit 1, with the amount now 600 and PaidFor still month 1 of
        ' this year.
        Assert.Equal("600|1" & Now.Year, CStr(TestDb.Scalar("SELECT group_concat(Amount || '|' || PaidFor) FROM tblRents WHERE Unit = '1'")))
        ' The delete test leaves 650 with the payment removed, so a payment of 600 leaves 650 -
        ' 600 = 50.
        Assert.Equal(50.0, CDbl(TestDb.Scalar("SELECT PastDue FROM tblTenants WHERE TenantLast_1 = 'Smith'")))
    End Sub

    <Fact>
    Public Sub RentPaymentIsDeletedFromTheGrid()
        WithTenant("Sm", Sub(f)
                             ClickFirstRent(f)
                             Dialogs.Find(Of Button)(f, "btnDelete").PerformClick()
                         End Sub, "Yes")
        Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblRents WHERE Unit = '1'")))
        Assert.Equal(650.0, CDbl(TestDb.Scalar("SELECT PastDue FROM tblTenants WHERE TenantLast_1 = 'Smith'")))
    End Sub

    <Fact>
    Public Sub MovedTenantCommentsAndNoteAreEditedAndSaved()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         ' Typing "Br" finds Brown, and the button opens the comments and notes
                         ' window that the second handler edits.
                         Dialogs.Find(Of TextBox)(f, "txtTenant").Text = "Br"
                         Dialogs.Find(Of Button)(f, "btnCommentsNotes").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtComment_2").Text = "Keys returned"
                         Dialogs.Find(Of TextBox)(f, "txtNote").Text = "Deposit sent back"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpMovedTenantInformation()
        End Using
        ' Comment_1 was not edited, so it keeps its stored "Left town". The note is saved in the
        ' Misc column.
        Assert.Equal("Left town|Keys returned|Deposit sent back", CStr(TestDb.Scalar("SELECT Comment_1 || '|' || Comment_2 || '|' || Misc FROM tblMovedOut WHERE TenantLast_1 = 'Brown'")))
    End Sub

    ' Move In/Move Out with the unit picked and the date given; F5 saves.
    Private Shared Sub Move(ByVal Prop As String, ByVal Unit As String, ByVal Day As String)
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of ComboBox)(f, "cboProperty").Text = Prop
                         Dialogs.Find(Of ComboBox)(f, "cboUnit").Text = Unit
                         ' strDate is given as month/day/year, and F5 saves the move.
                         Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDate").strDate = Day
                         KeyDown(f, Keys.F5)
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsTenantsPayments.tpTenantMoveInMoveOut()
        End Using
    End Sub

    <Fact>
    Public Sub MoveInCreatesTheTenantOfAnEmptyUnit()
        ' Unit A of Oak Ave has no tenant, so saving a move-in date creates one. "3/1/" is read as
        ' 1 March, as the assert shows.
        Move("Oak Ave", "A", "3/1/" & Now.Year)
        Assert.Equal(New Date(Now.Year, 3, 1), CDate(TestDb.Scalar("SELECT MovedIn FROM tblTenants WHERE Property = 'Oak Ave' AND Unit = 'A'")))
    End Sub

    <Fact>
    Public Sub MoveOutTakesTheTenantToTheMovedOutTenants()
        ' Jones lives in Elm Street unit 2, so the move removes him from tblTenants. The move-out
        ' row is found by his rent of 700.
        Move("Elm Street", "2", "4/30/" & Now.Year)
        Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblTenants WHERE TenantLast_1 = 'Jones'")))
        Assert.Equal(New Date(Now.Year, 4, 30), CDate(TestDb.Scalar("SELECT MovedOut FROM tblMovedOut WHERE TenantLast_1 = 'Jones' AND Rent = 700")))
    End Sub

End Class
