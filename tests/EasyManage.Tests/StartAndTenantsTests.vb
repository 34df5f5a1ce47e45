Imports System.IO
Imports System.Reflection

' The start of the program (frmMain), the Tenant Payments menu (modSubsTenantsPayments): Tenant
' Functions, Move In/Move Out, Moved Tenant Information, the monthly rent and late fee updates.
Public Class StartAndTenantsTests

    Private Const Db As String = "C:/EasyManage/database/EasyManage6.mdb"

    Private Shared Sub KeyDown(ByVal Frm As Form, ByVal Key As Keys)
        Frm.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, New Object() {New KeyEventArgs(Key)})
    End Sub

    Private Shared Sub KeyPress(ByVal Frm As Form, ByVal Ch As Char)
        Frm.GetType.GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, New Object() {New KeyPressEventArgs(Ch)})
    End Sub

    ' The main window, started as modMain starts it; its closing ends the program (End), so a test
    ' only hides it.
    Private Shared Function StartMain(ByVal D As Dialogs) As EasyManage.vb.frmMain
        Dim Main As New EasyManage.vb.frmMain
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    <Fact>
    Public Sub StartShowsVersionDemoLoginReminderAndCompanyInTitle()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        TestDb.Exec(Db, "UPDATE tblVersion SET Version = 59; UPDATE tblAdmin SET Admin = 'boss';" &
                    "UPDATE tblCompanySettings SET Name = 'Able Bros';" &
                    "UPDATE tblPostDate SET LastPostRentDate = date('now', 'start of month', '-2 months') || ' 00:00:00'")
        EasyManage.vb.modSettings.flgReloadTitle = True
        Dim Main As EasyManage.vb.frmMain
        Using D As New Dialogs("OK", "No")
            D.OnForm(Sub(f) f.Close())
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtPassword").Text = "boss"
                         Dialogs.Find(Of Button)(f, "btnExit").PerformClick()
                     End Sub)
            Main = StartMain(D)
            Assert.Equal(3, D.Messages.Count)
            Assert.StartsWith("Warning: the database version does not match", D.Messages(0))
            Assert.StartsWith("Warning: 90 days remaining in demo period.", D.Messages(1))
            Assert.Equal("Reminder: UPDATE for Rent should be run by the 10th of the month.", D.Messages(2))
        End Using
        Dim Title As String = Main.Text
        Main.Hide()
        Assert.Equal("EasyManage6 - Main Menu for Able Bros", Title)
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
                         CType(Tree.GetType.GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Tree), FolderBrowserDialog).SelectedPath = Other
                         f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                     End Sub)
            Main = StartMain(D)
            Assert.StartsWith("Warning: the database file can no longer be found", D.Messages(0))
        End Using
        Dim Title As String = Main.Text
        Main.Hide()
        Assert.Equal("EasyManage6 - Main Menu for Gone Co", Title)
        Assert.Equal(Other & "\", GetSetting("EasyManage6", "General", "LocateFilename"))
    End Sub

End Class
