Imports System.Reflection

' The shared pieces (modEnums, modTreeview, the TryAgain checks, Upperize, frmLogin, frmMemo,
' frmCompanySettings), each through a form that uses it.
Public Class SharedPiecesTests

    ''' <summary>
    ''' Calls the form's protected OnKeyDown through reflection. The form's key-down handling then
    ''' runs as if the key were pressed, even when the form has no focus.
    ''' </summary>
    Private Shared Sub KeyDown(ByVal Frm As Form, ByVal Key As Keys)
        Frm.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, New Object() {New KeyEventArgs(Key)})
    End Sub

    ''' <summary>
    ''' Inserts three units of two properties in the order Oak St 2, Elm St A, Oak St 1. The tree
    ''' test expects them sorted, so its result cannot come from insertion order alone.
    ''' </summary>
    Private Shared Sub AddUnits()
        TestDb.Exec("C:/EasyManage/database/EasyManage6.mdb",
            "INSERT INTO tblPropertyUnits (Property, Unit, Address, City, State, Zip) VALUES " &
            "('Oak St', '2', '1 Oak St', 'Town', 'NY', '10001'), ('Elm St', 'A', '5 Elm St', 'Town', 'NY', '10001'), " &
            "('Oak St', '1', '1 Oak St', 'Town', 'NY', '10001')")
    End Sub

    <Fact>
    Public Sub F1InUnitSmokeDateShowsItsHelpRow()
        TestDb.NewRunFolder()
        Dim Help As String = ""
        ' flgNotes is set before Show, so the form opens in that mode. F1 then opens a help
        ' window, and the handler reads its txtMenuHelp text and closes it so that KeyDown can
        ' return.
        Dim Frm As New EasyManage.vb.frmUnit With {.flgNotes = False}
        Frm.Show()
        Using D As New Dialogs()
            ' The handler is registered before the key is sent because the help window opens
            ' during the KeyDown call itself.
            D.OnForm(Sub(f)
                         Help = Dialogs.Find(Of TextBox)(f, "txtMenuHelp").Text
                         f.Close()
                     End Sub)
            KeyDown(Frm, Keys.F1)
        End Using
        Frm.Close()
        Assert.StartsWith("Update Smoke Detector", Help)
    End Sub

    <Fact>
    Public Sub PropertiesTreeHasEachPropertyWithItsUnits()
        TestDb.NewRunFolder()
        AddUnits()
        Dim Frm As New EasyManage.vb.frmMaintainPropertiesUnits
        Frm.Show()
        Dim Tree As TreeView = Dialogs.Find(Of TreeView)(Frm, "TreeView1")
        ' Flattens the tree into "Property(unit,unit)" entries joined by spaces. From the three
        ' units added, this gives "Elm St(A) Oak St(1,2)", which shows that both the properties
        ' and each property's units come out sorted.
        Dim Shape As String = String.Join(" ", Tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & "(" & String.Join(",", n.Nodes.Cast(Of TreeNode).Select(Function(u) u.Text)) & ")"))
        Frm.Close()
        Assert.Equal("Elm St(A) Oak St(1,2)", Shape)
    End Sub

    <Fact>
    Public Sub BadSmokeDateIsRefusedAndNothingSaved()
        TestDb.NewRunFolder()
        AddUnits()
        Dim Frm As New EasyManage.vb.frmMaintainPropertiesUnits
        Frm.Show()
        Using D As New Dialogs()
            Dialogs.Find(Of Button)(Frm, "btnAdd").PerformClick()
            Dialogs.Find(Of TextBox)(Frm, "txtProperty").Text = "Pine St"
            Dialogs.Find(Of TextBox)(Frm, "txtUnit").Text = "9"
            ' Month 13 and day 45 make the date invalid. Every other field gets a valid value, so
            ' only the date check can refuse the save.
            Dialogs.Find(Of ucDateGetter.ucDateGetter)(Frm, "ucSmokeDate").strDate = "13/45/2007"
            Dialogs.Find(Of TextBox)(Frm, "txtAddress").Text = "9 Pine St"
            Dialogs.Find(Of TextBox)(Frm, "txtCity").Text = "Town"
            Dialogs.Find(Of TextBox)(Frm, "txtState").Text = "NY"
            Dialogs.Find(Of TextBox)(Frm, "txtZip").Text = "10001"
            Dialogs.Find(Of Button)(Frm, "btnSave").PerformClick()
            Frm.Close()
            ' Exactly one message is expected, so the refusal must come from the date check and no
            ' other message may follow it.
            Assert.Equal({"Error: Not a valid date. Try again."}, D.Messages)
        End Using
        ' This is checked after the Using block, once the form is closed, to show that no Pine St
        ' row reached the table.
        Assert.Equal(0L, CLng(TestDb.Scalar("SELECT COUNT(*) FROM tblPropertyUnits WHERE Property = 'Pine St'")))
    End Sub

    <Fact>
    Public Sub TypedCategoryCodeComesOutInCapitals()
        TestDb.NewRunFolder()
        Dim Frm As New EasyManage.vb.frmMaintainCategories
        Frm.Show()
        Dialogs.Find(Of Button)(Frm, "btnAdd").PerformClick()
        Dim Box As TextBox = Dialogs.Find(Of TextBox)(Frm, "txtCategory")
        ' Each character goes as a character message straight into the text box's protected
        ' WndProc. The box's own key handling therefore sees lower-case z and q as typed, and the
        ' assert expects ZQ.
        Dim WndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each Ch As Char In "zq"
            WndProc.Invoke(Box, New Object() {Message.Create(Box.Handle, &H102, New IntPtr(AscW(Ch)), IntPtr.Zero)})
        Next
        Dim Typed As String = Box.Text
        Frm.Close()
        Assert.Equal("ZQ", Typed)
    End Sub

    <Fact>
    Public Sub LoginWithPowerUserPasswordIsNoAdmin()
        ' As System Settings' Login button and the main window hand the passwords of tblAdmin on.
        Dim Login As New EasyManage.vb.frmLogin With {.strPasswordAdmin = "boss", .strPasswordPowerUser = "helper"}
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         ' "Helper" is typed against the stored "helper". The asserts expect a
                         ' power-user match, so the comparison ignores case, and the same text
                         ' must not also count as the admin password.
                         Dialogs.Find(Of TextBox)(f, "txtPassword").Text = "Helper"
                         Dialogs.Find(Of Button)(f, "btnExit").PerformClick()
                     End Sub)
            Login.ShowDialog()
        End Using
        Assert.False(Login.flgPasswordAdmin)
        Assert.True(Login.flgPasswordPowerUser)
    End Sub

    <Fact>
    Public Sub NoteIsEditedInTheLargerMemoWindow()
        TestDb.NewRunFolder()
        Dim Frm As New EasyManage.vb.frmMovedOutCommentsNotes
        Frm.Show()
        Dim Note As TextBox = Dialogs.Find(Of TextBox)(Frm, "txtNote")
        Note.Text = "Left keys"
        Dim Shown As String = Nothing
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dim Memo As TextBox = Dialogs.Find(Of TextBox)(f, "txtMemo")
                         Shown = Memo.Text
                         Memo.Text &= vbCrLf & "with the neighbour"
                         Dialogs.Find(Of Button)(f, "btnExit").PerformClick()
                     End Sub)
            ' Focusing the note opens the memo window. The loop pumps messages for up to five
            ' seconds until the handler has read the memo. The final DoEvents lets the edited memo
            ' text get back into txtNote before it is read.
            Note.Focus()
            Dim Until As Date = Now.AddSeconds(5)
            While Shown Is Nothing AndAlso Now < Until
                Application.DoEvents()
            End While
            Application.DoEvents()
        End Using
        Dim Result As String = Note.Text
        Frm.Close()
        Assert.Equal("Left keys", Shown)
        Assert.Equal("Left keys" & vbCrLf & "with the neighbour", Result)
    End Sub

    ' Where dates read day/month/year, the first of a month is still that month's first day.
    <Fact>
    Public Sub FirstDayOfTheMonthUnderADayMonthCulture()
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            ' A VB date literal is always month/day/year, so #3/15/2025# is 15 March under en-GB
            ' too. The expected first day is therefore 1 March, not a day in another month.
            Assert.Equal(#3/1/2025#, EasyManage.vb.modCommon.GetFirstDayOfMonthYear(#3/15/2025#))
        Finally
            ' The culture is restored in Finally so that a failed assert does not leave en-GB on
            ' the thread for later tests.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    <Fact>
    Public Sub CompanySettingsSaveTheRowAndReloadTheTitle()
        TestDb.NewRunFolder()
        ' The flag is cleared first, so the True asserted below can only come from this save.
        EasyManage.vb.modSettings.flgReloadTitle = False
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtCompanyName").Text = "Able Bros"
                         ' The apostrophe in O'Fallon checks that a quote inside a value is stored
                         ' exactly as typed.
                         Dialogs.Find(Of TextBox)(f, "txtCity").Text = "O'Fallon"
                         Dialogs.Find(Of TextBox)(f, "txtPhone").Text = "555-0100"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                     End Sub)
            ' utCompanySettings opens the settings window. The handler registered above fills it
            ' in and saves while the call is still running.
            EasyManage.vb.modSubsUtilities.utCompanySettings()
        End Using
        Assert.True(EasyManage.vb.modSettings.flgReloadTitle)
        Assert.Equal("Able Bros|O'Fallon|555-0100", CStr(TestDb.Scalar("SELECT Name || '|' || City || '|' || Phone FROM tblCompanySettings")))
    End Sub

End Class
