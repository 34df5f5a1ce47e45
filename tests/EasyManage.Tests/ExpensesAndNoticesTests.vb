Imports System.IO
Imports System.Reflection

' Expenses (Enter, Revise, Report, QIF Import) and the first three Reports (Tenant Phone Numbers,
' Late Rent Payments, Notices), each from its menu's Sub, driven as the user drives it.
Public Class ExpensesAndNoticesTests

    ' A click on a row of a read-only grid, as the forms pick the row to modify from its MouseUp;
    ' a row the grid does not show can't be clicked.
    Private Shared Sub ClickRow(ByVal Grid As DataGrid, ByVal Row As Integer)
        ' Column 1 is used so the point falls on a data cell of that row, not on its row header;
        ' GetCellBounds throws IndexOutOfRangeException for a row number past the grid's rows.
        Dim Cell As Drawing.Rectangle
        Try
            Cell = Grid.GetCellBounds(Row, 1)
        Catch ex As IndexOutOfRangeException
            Exit Sub
        End Try
        ' OnMouseUp is protected, so it is called by reflection. The point sits two pixels inside
        ' the cell's top-left corner so the grid's hit test lands in that row: a cell at (41, 18)
        ' is clicked at (43, 20).
        Grid.GetType.GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, New Object() {New MouseEventArgs(MouseButtons.Left, 1, Cell.X + 2, Cell.Y + 2, 0)})
    End Sub

    ' A click on a column's header, which sorts a grid by that column (from its MouseDown).
    Private Shared Sub ClickHeader(ByVal Grid As DataGrid, ByVal Column As Integer)
        ' Row 0's cell gives the column's left edge and the top of the first data row, and the
        ' header row sits just above it.
        Dim Cell As Drawing.Rectangle = Grid.GetCellBounds(0, Column)
        ' Y - 3 puts the click three pixels above row 0, inside the column's header. The grid's
        ' MouseDown then takes it as a header click, not as a pick of a row.
        Grid.GetType.GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, New Object() {New MouseEventArgs(MouseButtons.Left, 1, Cell.X + 2, Cell.Y - 3, 0)})
    End Sub

    ' Runs a report from its menu Sub: Prepare sets its form up and starts the preview, whose
    ' table of contents is handed back; Print presses the preview's Print instead of Exit.
    Private Shared Function PreviewContents(ByVal Report As Action, ByVal Prepare As Action(Of Form), Optional ByVal Print As Boolean = False) As String()
        ' The second queued action fills this list while Report() is still running. It is read
        ' only after the Using block has ended.
        Dim Contents As New List(Of String)
        ' This is the main window's start-up step: open the connection, read the printable company
        ' information and close it. The report then has its heading text.
        EasyManage.vb.modOpenClose.OleDbOpen()
        EasyManage.vb.modCommon.GetPrintableCompanyInfo()
        EasyManage.vb.modOpenClose.OleDbClose()
        ' The Dialogs object is created before Report() is called. Its constructor marks each
        ' window already open as seen. Its timer then takes the report form and then the preview
        ' as they open, matching the two OnForm calls in order.
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Prepare(f)
                         ' Once Prepare is done the report form is closed, so the menu Sub's
                         ' window does not stay open after the preview has been answered.
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         ' The contents are read while the preview is still open, before a button
                         ' closes it. Each entry is trimmed so it compares equal to bare names
                         ' such as "Elm Street".
                         Contents.AddRange(Dialogs.Find(Of ListBox)(f, "lstContents").Items.Cast(Of Object).Select(Function(i) i.ToString.Trim))
                         ' Exit leaves the preview without printing. With Print set, btnPrint is
                         ' pressed instead and the job goes to the printer.
                         Dialogs.Find(Of Button)(f, If(Print, "btnPrint", "btnExit")).PerformClick()
                     End Sub)
            ' The menu Sub runs on the test thread. The queued actions are posted from the timer
            ' while its windows are shown.
            Report()
        End Using
        Return Contents.ToArray
    End Function

    ' The pixels that the screen shows of a part of a control, once it has painted what is due.
    Private Shared Function OnScreen(ByVal Ctl As Control, ByVal Part As Drawing.Rectangle) As String
        ' DoEvents runs the pending paint messages first, so the capture shows the control after
        ' its latest change and not before it.
        Application.DoEvents()
        ' The bitmap has the size of Part. The capture is encoded as PNG and returned as Base64
        ' text, so two captures can be compared as plain strings.
        Using Shot As New Drawing.Bitmap(Part.Width, Part.Height), g As Drawing.Graphics = Drawing.Graphics.FromImage(Shot), Png As New MemoryStream
            ' Part is given in the control's client coordinates, and PointToScreen turns its
            ' corner into screen coordinates for CopyFromScreen. Whatever covers the control on
            ' screen is captured as well.
            g.CopyFromScreen(Ctl.PointToScreen(Part.Location), Drawing.Point.Empty, Part.Size)
            Shot.Save(Png, Drawing.Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(Png.ToArray)
        End Using
    End Function

    ''' <summary>
    ''' The caller's Sql is spliced in as the select list over the Gas Co rows. For example,
    ''' "COUNT(*)" returns how many expenses were paid to Gas Co.
    ''' </summary>
    Private Shared Function Ledger(ByVal Sql As String) As Object
        Return TestDb.Scalar("SELECT " & Sql & " FROM tblLedger WHERE PaidTo = 'Gas Co'")
    End Function

    ''' <summary>
    ''' Here an 80 expense to Gas Co is saved, picked from the grid, changed to 85 and saved again.
    ''' One row at 85 must remain, so Modify replaced the row and did not add one. Property and
    ''' category are the values the form gave the entry without the test choosing them.
    ''' </summary>
    <Fact>
    Public Sub EnteredExpenseShowsInTheGridAndModifyReplacesIt()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtPaidTo").Text = "Gas Co"
                         Dialogs.Find(Of TextBox)(f, "txtForWhat").Text = "Gas bill"
                         Dialogs.Find(Of TextBox)(f, "txtAmount").Text = "80"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         ' The click is what tells the form which row Modify edits. Row 0 is the
                         ' new expense, the only Gas Co row.
                         ClickRow(Dialogs.Find(Of DataGrid)(f, "DataGrid1"), 0)
                         Dialogs.Find(Of Button)(f, "btnModify").PerformClick()
                         Dialogs.Find(Of TextBox)(f, "txtAmount").Text = "85"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsExpenses.exEnterExpenses()
        End Using
        ' SQLite's || joins the four aggregates into one string, so one Scalar call checks count,
        ' amount, property and category together.
        Assert.Equal("1|85|Elm Street|RP", CStr(Ledger("COUNT(*) || '|' || MAX(Amount) || '|' || MAX(Property) || '|' || MAX(Category)")))
    End Sub

    ' Clear after Modify, or Repeat of another row after Modify, starts a new expense: saving it
    ' deleted the row picked before.
    <Fact>
    Public Sub ExpenseSavedAfterModifyThenClearOrRepeatIsAdded()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dim Grid As DataGrid = Dialogs.Find(Of DataGrid)(f, "DataGrid1")
                         Dialogs.Find(Of TextBox)(f, "txtPaidTo").Text = "Gas Co"
                         Dialogs.Find(Of TextBox)(f, "txtForWhat").Text = "Gas bill"
                         Dialogs.Find(Of TextBox)(f, "txtAmount").Text = "80"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         ' Modify is pressed on the 80 expense and then Clear. The next Save must
                         ' add the 20 expense beside it, not replace the 80 one.
                         ClickRow(Grid, 0)
                         Dialogs.Find(Of Button)(f, "btnModify").PerformClick()
                         Dialogs.Find(Of Button)(f, "btnClear").PerformClick()
                         Dialogs.Find(Of TextBox)(f, "txtPaidTo").Text = "Gas Co"
                         Dialogs.Find(Of TextBox)(f, "txtForWhat").Text = "Gas meter"
                         Dialogs.Find(Of TextBox)(f, "txtAmount").Text = "20"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         ' Modify on row 1 is followed by Repeat of row 0, which makes a new entry
                         ' from that row. Its amount is set to 81 before saving.
                         ClickRow(Grid, 1)
                         Dialogs.Find(Of Button)(f, "btnModify").PerformClick()
                         ClickRow(Grid, 0)
                         Dialogs.Find(Of Button)(f, "btnRepeat").PerformClick()
                         Dialogs.Find(Of TextBox)(f, "txtAmount").Text = "81"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsExpenses.exEnterExpenses()
        End Using
        ' Three rows are expected, 80 + 20 + 81 = 181. Had either save replaced the row picked for
        ' Modify, the count would be 2.
        Assert.Equal("3|181", CStr(Ledger("COUNT(*) || '|' || SUM(Amount)")))
    End Sub

    ' Sorted by a click on its Paid To header, the grid shows Acme first: Delete removes Acme.
    <Fact>
    Public Sub ExpenseDeletedFromTheSortedGridIsTheOneClicked()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' Delete asks for confirmation in a message box, and "Yes" is queued as its answer.
        Using D As New Dialogs("Yes")
            D.OnForm(Sub(f)
                         Dim Grid As DataGrid = Dialogs.Find(Of DataGrid)(f, "DataGrid1")
                         ' Both expenses share the ForWhat "Work", so the check at the end can
                         ' find whichever of them remains.
                         For Each PaidTo As String In {"Tree Service", "Acme Roofing"}
                             Dialogs.Find(Of TextBox)(f, "txtPaidTo").Text = PaidTo
                             Dialogs.Find(Of TextBox)(f, "txtForWhat").Text = "Work"
                             Dialogs.Find(Of TextBox)(f, "txtAmount").Text = "100"
                             Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         Next
                         ' Column 2 is Paid To. After the header click, row 0 is Acme Roofing,
                         ' whatever order the grid held before.
                         ClickHeader(Grid, 2)
                         ClickRow(Grid, 0)
                         Dialogs.Find(Of Button)(f, "btnDelete").PerformClick()
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsExpenses.exEnterExpenses()
        End Using
        ' GROUP_CONCAT over the Work rows gives just "Tree Service" only when Acme Roofing was the
        ' row deleted.
        Assert.Equal("Tree Service", CStr(TestDb.Scalar("SELECT GROUP_CONCAT(PaidTo) FROM tblLedger WHERE ForWhat = 'Work'")))
    End Sub

    <Fact>
    Public Sub RevisedExpenseIsFoundAndChanged()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         ' The range starts on January 1 of this year so this year's seeded
                         ' expenses fall in it. The lower-case "water" is expected to find City
                         ' Water.
                         Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDateFrom").strDate = "1/1/" & Now.Year
                         Dialogs.Find(Of TextBox)(f, "txtPaidTo").Text = "water"
                         ClickRow(Dialogs.Find(Of DataGrid)(f, "DataGrid1"), 0)
                         ' Modify opens a second window, the expense editor, and the next queued
                         ' action fills it.
                         Dialogs.Find(Of Button)(f, "btnModify").PerformClick()
                         f.Close()
                     End Sub)
            ' This action does not close the editor itself. The assertion relies on Save writing
            ' the new ForWhat text.
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtForWhat").Text = "Water and sewer"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                     End Sub)
            EasyManage.vb.modSubsExpenses.exReviseExpenses()
        End Using
        Assert.Equal("Water and sewer", CStr(TestDb.Scalar("SELECT ForWhat FROM tblLedger WHERE PaidTo = 'City Water'")))
    End Sub

    ' Sorted by a click on its Paid To header, the grid shows City Water first: Modify changes it.
    <Fact>
    Public Sub RevisedExpenseFromTheSortedGridIsTheOneClicked()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dim Grid As DataGrid = Dialogs.Find(Of DataGrid)(f, "DataGrid1")
                         Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDateFrom").strDate = "1/1/" & Now.Year
                         Dialogs.Find(Of TextBox)(f, "txtCheckNr").Text = "100"
                         ' After sorting by Paid To, City Water comes before Joe Plumber, so row 0
                         ' is City Water.
                         ClickHeader(Grid, 2)
                         ClickRow(Grid, 0)
                         Dialogs.Find(Of Button)(f, "btnModify").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtForWhat").Text = "Water and sewer"
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                     End Sub)
            EasyManage.vb.modSubsExpenses.exReviseExpenses()
        End Using
        ' GROUP_CONCAT with '|' lists every ledger row. Joe Plumber keeps "Leaky faucet" and only
        ' City Water gets the new text.
        Assert.Equal("Joe Plumber: Leaky faucet|City Water: Water and sewer", CStr(TestDb.Scalar("SELECT GROUP_CONCAT(PaidTo || ': ' || ForWhat, '|') FROM tblLedger")))
    End Sub

    <Fact>
    Public Sub ExpenseReportOfOnePropertyListsOnlyIt()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        Dim Contents() As String = PreviewContents(AddressOf EasyManage.vb.modSubsExpenses.exExpenseReport,
            Sub(f)
                Dim Prop As ComboBox = Dialogs.Find(Of ComboBox)(f, "cmboProperty")
                ' FindStringExact gives Oak Ave's index. The preview's contents list the
                ' properties the report covers, here only Oak Ave.
                Prop.SelectedIndex = Prop.FindStringExact("Oak Ave")
                Dialogs.Find(Of Button)(f, "btnPreview").PerformClick()
            End Sub)
        Assert.Equal({"Oak Ave"}, Contents)
    End Sub

    <Fact>
    Public Sub QifTransactionsAreSavedAsExpenses()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' The file is written in the test's working directory, and its full path is typed into the
        ' file dialog below.
        Dim Qif As String = Path.GetFullPath("bank.qif")
        ' There are three transactions: -1,200.00 to Landscaping Inc, -45.25 to Gas Co with a date
        ' in the D1/22'yy form, and +500.00 Deposit. Only the two payments are expected to be
        ' saved, and 1200 + 45.25 = 1245.25, so the amounts are stored without their sign.
        File.WriteAllText(Qif, String.Join(vbCrLf, {"!Type:Bank", "D1/20/" & Now.Year, "T-1,200.00", "PLandscaping Inc", "MLawn and snow", "N2001", "^",
                                                    "D1/22'" & Now.ToString("yy"), "T-45.25", "PGas Co", "^", "D1/25/" & Now.Year, "T500.00", "PDeposit", "^"}))
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dim Category As ComboBox = Dialogs.Find(Of ComboBox)(f, "cmboCategory")
                         ' FindString matches by prefix, so it picks the first category starting
                         ' with UT. The assertion expects UT on each saved row.
                         Category.SelectedIndex = Category.FindString("UT")
                         ' Browse opens the file dialog, which the third queued action answers,
                         ' and the file's transactions then fill the grid.
                         Dialogs.Find(Of Button)(f, "btnBrowse").PerformClick()
                         ' Set All puts the property picked on every row, and the grid on the screen shows it.
                         Dim Prop As ComboBox = Dialogs.Find(Of ComboBox)(f, "cmboProperty")
                         Prop.SelectedIndex = Prop.FindStringExact("Oak Ave")
                         Dim Grid As DataGrid = Dialogs.Find(Of DataGrid)(f, "DataGrid1")
                         ' Cell (1, 2) is captured before and after Set All. A different image
                         ' proves the screen was repainted with the property, not only that the
                         ' data changed.
                         Dim Before As String = OnScreen(Grid, Grid.GetCellBounds(1, 2))
                         Dialogs.Find(Of Button)(f, "btnSetAll").PerformClick()
                         Assert.NotEqual(Before, OnScreen(Grid, Grid.GetCellBounds(1, 2)))
                         Dialogs.Find(Of Button)(f, "btnSave").PerformClick()
                         f.Close()
                     End Sub)
            ' The file dialog: its name box and Open button.
            D.OnForm(Sub(f)
                         Dim Controls As IEnumerable(Of Control) = f.Controls.Cast(Of Control)()
                         ' The file-name box is found as the combo box with the editable DropDown
                         ' style, without relying on the control's Name.
                         Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Qif
                         ' The Open button is matched by its text with & removed, since an
                         ' accelerator mark may be part of it.
                         Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                     End Sub)
            EasyManage.vb.modSubsExpenses.exExpenseQifImport()
            ' The only message box expected is the count of saved expenses. It is read inside the
            ' Using block, before Dispose can throw for a failed action.
            Assert.Equal({"2 Expense(s) saved."}, D.Messages)
        End Using
        ' The IN list includes Deposit, so a saved deposit would raise the count to 3.
        Assert.Equal("2|1245.25|UT|Oak Ave", CStr(TestDb.Scalar("SELECT COUNT(*) || '|' || SUM(Amount) || '|' || MIN(Category) || '|' || MAX(Property) FROM tblLedger WHERE PaidTo IN ('Landscaping Inc', 'Gas Co', 'Deposit')")))
    End Sub

    <Fact>
    Public Sub PhoneNumbersReportListsPropertiesWithTenants()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        Assert.Equal({"Elm Street"}, PreviewContents(AddressOf EasyManage.vb.modSubsReports.rpTenantPhoneNumbers,
            Sub(f)
                ' Select All ticks every property. The contents then list only properties with
                ' tenants, here Elm Street.
                Dialogs.Find(Of Button)(f, "btnSelectAll").PerformClick()
                Dialogs.Find(Of Button)(f, "btnPreview").PerformClick()
            End Sub))
    End Sub

    <Fact>
    Public Sub LateRentReportPrintsOnThePrinter()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' The Late Rent Payments report goes through its preview to the printer. Where CUPS runs
        ' (stubs/printer-pdf.sh), the job is seen to complete.
        Dim HasPrinter As Boolean = Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0
        ' Completed jobs are counted only when a printer is installed. Without one, the report is
        ' still previewed and Exit is pressed.
        Dim Before As Integer = If(HasPrinter, CompletedJobs(), 0)
        Assert.Equal({"Elm Street"}, PreviewContents(AddressOf EasyManage.vb.modSubsReports.rpTenantLatePayment,
            Sub(f) Dialogs.Find(Of Button)(f, "btnPreview").PerformClick(), HasPrinter))
        If HasPrinter Then
            ' The job finishes outside this process, so the count is polled every 250 ms for up to
            ' 30 seconds.
            Dim Until As Date = Now.AddSeconds(30)
            While CompletedJobs() = Before AndAlso Now < Until
                Threading.Thread.Sleep(250)
            End While
            Assert.True(CompletedJobs() > Before)
        End If
    End Sub

    Private Shared Function CompletedJobs() As Integer
        ' lpstat -W completed -o lists the completed jobs, one per line, so the number of
        ' non-empty lines is the job count.
        Dim Lpstat As Process = Process.Start(New ProcessStartInfo("lpstat", "-W completed -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Lines As String = Lpstat.StandardOutput.ReadToEnd
        ' Output is read to the end before WaitForExit, so a full output pipe cannot stall the
        ' child process.
        Lpstat.WaitForExit()
        Return Lines.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
    End Function

    <Fact>
    Public Sub TextNoticeGoesToTheCheckedPastDueTenant()
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' With flgWordFound False, the notice form is driven through its text templates in
        ' lstTxtfiles.
        EasyManage.vb.modSettings.flgWordFound = False
        Assert.Equal({"Bob Jones"}, PreviewContents(AddressOf EasyManage.vb.modSubsReports.rpNotices,
            Sub(f)
                Dialogs.Find(Of ListBox)(f, "lstTxtfiles").SelectedItem = "PASTDUE.TXT"
                Dialogs.Find(Of RadioButton)(f, "rbPastDueOnly").Checked = True
                Dim Tenants As CheckedListBox = Dialogs.Find(Of CheckedListBox)(f, "chklstTenants")
                ' The first tenant is checked and also selected. With PASTDUE.TXT and Past Due
                ' Only, the preview lists that tenant, Bob Jones.
                Tenants.SetItemChecked(0, True)
                Tenants.SelectedIndex = 0
                Dialogs.Find(Of Button)(f, "btnPreview").PerformClick()
            End Sub))
    End Sub

    <Fact>
    Public Sub NoticesReloadedListHidesPreviewUntilATenantIsChecked()
        ' Preview with no tenant checked ended the program.
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        EasyManage.vb.modSettings.flgWordFound = False
        ' PreviewShown starts True, so the assertion also fails if the action never ran.
        Dim PreviewShown As Boolean = True
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dim Tenants As CheckedListBox = Dialogs.Find(Of CheckedListBox)(f, "chklstTenants")
                         ' Tenant 1 is checked before rbPastDueOnly reloads the list. The Preview
                         ' button is read after the reload, when no tenant is checked.
                         Tenants.SetItemChecked(1, True)
                         Tenants.SelectedIndex = 1
                         Dialogs.Find(Of RadioButton)(f, "rbPastDueOnly").Checked = True
                         PreviewShown = Dialogs.Find(Of Button)(f, "btnPreview").Visible
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsReports.rpNotices()
        End Using
        Assert.False(PreviewShown)
    End Sub

    <Fact>
    Public Sub WordNoticesListTheDocTemplatesBesideTheDatabase()
        TestDb.NewRunFolder()
        ' Word registered, as stubs/word-writer.sh does, in the test run's own registry: the main
        ' window finds it beside c:\export.mdb of the run folder.
        Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(".doc").SetValue("", "Word.Document.8")
        ' The key must exist while the main window starts, since that is where flgWordFound is
        ' asserted to be set. It is removed right after, so later tests see no .doc association.
        StartMainWindow()
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKey(".doc")
        Assert.True(EasyManage.vb.modSettings.flgWordFound)
        Dim Templates As New List(Of String)
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         ' The first window rpNotices opens is answered with btnYes. The next one
                         ' is expected to list the .DOC templates in lstDocfiles.
                         Dialogs.Find(Of Button)(f, "btnYes").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(f)
                         Templates.AddRange(Dialogs.Find(Of ListBox)(f, "lstDocfiles").Items.Cast(Of String))
                         f.Close()
                     End Sub)
            EasyManage.vb.modSubsReports.rpNotices()
            ' No message box is expected on this path.
            Assert.Empty(D.Messages)
        End Using
        ' flgWordFound is reset so later tests start with it False.
        EasyManage.vb.modSettings.flgWordFound = False
        Assert.Equal({"ENTRY.DOC", "PASTDUE.DOC"}, Templates)
    End Sub

    ' Starts the program's main window on the run folder's database, past its splash and its
    ' demo-period question, and hides it: closing it ends the program. The login it leaves is
    ' put back for the other tests.
    Private Shared Sub StartMainWindow()
        Dim Main As New EasyManage.vb.frmMain
        ' The login flag is saved before Show and restored afterwards, since starting the main
        ' window changes it.
        Dim Admin As Boolean = EasyManage.vb.modSettings.flgLoggedInAdmin
        ' The Dialogs object is created before Show so the windows that open during it are caught.
        ' The queued action closes the first one and "No" answers the message box.
        Using D As New Dialogs("No")
            D.OnForm(Sub(f) f.Close())
            Main.Show()
        End Using
        Main.Hide()
        EasyManage.vb.modSettings.flgLoggedInAdmin = Admin
    End Sub

End Class
