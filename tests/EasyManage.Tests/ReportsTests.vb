Imports System.Reflection

' The Reports menu's jobs, each from its Sub in modSubsReports: the report form is filled as a user
' fills it, Preview is pressed, and the preview window (ControlMethod) is read: its page count, its
' table of contents, and what the report read from the database.
Public Class ReportsTests

    ''' <summary>
    ''' Reads a private instance field of the report form by reflection, so tests can check the
    ''' totals and values it kept without a public member.
    ''' </summary>
    Private Shared Function Field(ByVal Frm As Object, ByVal Name As String) As Object
        Return Frm.GetType.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Frm)
    End Function

    ' The first page that the last preview showed.
    Private Shared FirstPage As Drawing.Bitmap

    ' Runs the menu's Sub; Fill gets the report form, Preview is pressed, and the preview's
    ' "Page x of n|contents, ..." comes back, with the report form in Report.
    Private Shared Function Preview(ByVal Menu As Action, ByVal Fill As Action(Of Form), ByRef Report As Form, Optional ByVal Answer As String = "Exit") As String
        ' Seen stays Nothing if the preview never opened, so comparing it with the expected text
        ' then fails.
        Dim Seen As String = Nothing
        Dim Shown As Form = Nothing
        ' The Dialogs object is created before Menu() so the report form and then the preview are
        ' taken in the order they open, each by one queued action.
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Shown = f
                         Fill(f)
                         ' The Preview click opens the preview window, which the second action
                         ' reads. The report form is closed after that.
                         Dialogs.Find(Of Button)(f, "btnPreview").PerformClick()
                         f.Close()
                     End Sub)
            D.OnForm(Sub(p)
                         ' The first page is kept in a shared field so TimesShown can inspect it
                         ' after the preview has closed.
                         FirstPage = CType(Dialogs.Find(Of PictureBox)(p, "picPage").Image, Drawing.Bitmap)
                         ' The page label and the trimmed contents are joined with '|', for
                         ' example "Page 1 of 1|Elm Street". With no contents the text ends at the
                         ' bar.
                         Seen = Dialogs.Find(Of Label)(p, "lblPage").Text & "|" & String.Join(", ", Dialogs.Find(Of ListBox)(p, "lstContents").Items.Cast(Of Object).Select(Function(i) i.ToString.Trim))
                         ' Answer names the button: the default "Exit" leaves the preview, and
                         ' "Print" presses btnPrint.
                         Dialogs.Find(Of Button)(p, "btn" & Answer).PerformClick()
                     End Sub)
            Menu()
        End Using
        ' The closed report form is still handed back, so Field can read its private values.
        Report = Shown
        Return Seen
    End Function

    Private Shared Sub SelectAll(ByVal f As Form)
        Dialogs.Find(Of Button)(f, "btnSelectAll").PerformClick()
    End Sub

    Private Shared Sub Start(Optional ByVal Title As String = "Report")
        TestDb.NewRunFolder()
        TestDb.SeedSample()
        ' ClickedFunctionText is set to the report's title before the form opens. The F1 test
        ' expects its help text to begin with this title.
        EasyManage.vb.modSettings.ClickedFunctionText = Title
        ' The main window reads the company's name for the reports' titles.
        EasyManage.vb.modOpenClose.OleDbOpen()
        EasyManage.vb.modCommon.GetPrintableCompanyInfo()
        EasyManage.vb.modOpenClose.OleDbClose()
    End Sub

    <Fact>
    Public Sub LeaseExpirationListsTheLeasesEndingWithinTheDays()
        Start("Lease Expiration Report")
        Dim Report As Form = Nothing
        Dim Seen As String = Preview(AddressOf EasyManage.vb.modSubsReports.rpLeaseExpiration, AddressOf SelectAll, Report)
        ' No contents entries are expected, so the text ends at the bar.
        Assert.Equal("Page 1 of 1|", Seen)
        ' Smith's lease ended last February; Jones's runs till next year, beyond the 90 days.
        Dim Last As Object = Field(Report, "pd")
        Assert.Equal("Smith, John", Last.GetType.GetField("Name").GetValue(Last))
    End Sub

    <Fact>
    Public Sub TenantReportListsTheCurrentTenantsByProperty()
        Start("Tenant Report")
        Dim Report As Form = Nothing
        Dim Seen As String = Preview(AddressOf EasyManage.vb.modSubsReports.rpTenant, AddressOf SelectAll, Report)
        Assert.Equal("Page 1 of 1|Elm Street", Seen)
        ' Elm Street's current tenants give 1350 rent and 50 past due in the seeded sample.
        Assert.Equal(1350.0, CDbl(Field(Report, "TotalRent")))
        Assert.Equal(50.0, CDbl(Field(Report, "TotalPastDue")))
    End Sub

    <Fact>
    Public Sub MonthlyProfitLossSetsTheMonthsRentsAgainstItsExpenses()
        Start("Monthly Profit/Loss Report")
        ' The Profit/Loss reports are run with the administrator flag set first.
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Dim Report As Form = Nothing
        Dim Seen As String = Preview(AddressOf EasyManage.vb.modSubsReports.rpMonthlyProfitLoss,
                                     Sub(f)
                                         Dialogs.Find(Of TextBox)(f, "txtMonth").Text = "1"
                                         SelectAll(f)
                                         ' Item 1 is unchecked after Select All, leaving Elm
                                         ' Street as the only property in the contents.
                                         Dialogs.Find(Of CheckedListBox)(f, "chlstProperty").SetItemChecked(1, False)
                                     End Sub, Report)
        Assert.Equal("Page 1 of 1|Elm Street", Seen)
        Assert.Equal(1350.0, CDbl(Field(Report, "TotalRent")))
        ' 125.5 is Elm Street's January expense total in the seeded sample.
        Assert.Equal(125.5, CDbl(Field(Report, "TotalExpenses")))
    End Sub

    ' How often Text shows on Page, drawn in Fnt at the left margin as clsPrint draws it.
    Private Shared Function TimesShown(ByVal Page As Drawing.Bitmap, ByVal Text As String, ByVal Fnt As Drawing.Font) As Integer
        Dim Times As Integer
        Using Mark As New Drawing.Bitmap(Page.Width, Page.Height), g As Drawing.Graphics = Drawing.Graphics.FromImage(Mark)
            ' The text is drawn black on white at x = 25 in a bitmap the size of the page, so its
            ' pixels can be compared with the page pixel for pixel.
            g.Clear(Drawing.Color.White)
            g.DrawString(Text, Fnt, Drawing.Brushes.Black, 25, 0)
            ' The size is rounded up to whole pixels, and each row Y from 0 to the page height
            ' minus the text height is tried as the text's top.
            Dim Size As Drawing.Size = Drawing.Size.Ceiling(g.MeasureString(Text, Fnt))
            For Y As Integer = 0 To Page.Height - Size.Height
                ' A match needs each pixel in the text's box to equal the mark, taking i Mod Width
                ' across and i \ Width down. For a 60 x 12 box, i = 65 is x = 25 + 5, one row
                ' below Y.
                If Enumerable.Range(0, Size.Width * Size.Height).All(Function(i) Page.GetPixel(25 + i Mod Size.Width, Y + i \ Size.Width) = Mark.GetPixel(25 + i Mod Size.Width, i \ Size.Width)) Then Times += 1
            Next
        End Using
        Return Times
    End Function

    ' Elm Street's January has Repairs and Utilities: the detail report ends each with its
    ' subtotal, the last one too.
    <Fact>
    Public Sub MonthlyProfitLossDetailSubtotalsEachExpenseCategory()
        Start("Monthly Profit/Loss Report")
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        ' Adds a 40 Utilities (UT) expense on January 12 to Elm Street's ledger, so Utilities has
        ' rows of its own to subtotal.
        TestDb.Exec("C:/EasyManage/database/EasyManage6.mdb", "INSERT INTO tblLedger (ExpenseDate, Property, PaidTo, ForWhat, Category, Amount) VALUES ('" & Now.Year & "-01-12 00:00:00', 'Elm Street', 'Power Co', 'Hall lights', 'UT', 40)")
        Dim Report As Form = Nothing
        Preview(AddressOf EasyManage.vb.modSubsReports.rpMonthlyProfitLoss,
                Sub(f)
                    Dialogs.Find(Of TextBox)(f, "txtMonth").Text = "1"
                    SelectAll(f)
                    Dialogs.Find(Of CheckedListBox)(f, "chlstProperty").SetItemChecked(1, False)
                End Sub, Report)
        ' lblBold's font is the one the report draws bold text in. Two matches means one subtotal
        ' for each of the two categories.
        Assert.Equal(2, TimesShown(FirstPage, "subTotal:", Dialogs.Find(Of Label)(Report, "lblBold").Font))
    End Sub

    <Fact>
    Public Sub IndividualRentRecordFindsTheTenantByPartOfTheName()
        Start("Individual Rent Record")
        Dim Report As Form = Nothing
        Dim Dates As String = Nothing
        Dim Seen As String = Preview(AddressOf EasyManage.vb.modSubsReports.rpIndividualRentRecord,
                                     Sub(f)
                                         ' "mit" is part of "Smith". The report is expected to
                                         ' find the tenant from this part of the name.
                                         Dialogs.Find(Of TextBox)(f, "txtTenant").Text = "mit"
                                         ' The dates are read after the tenant is typed. The from
                                         ' date is expected to be March 1 of last year and the to
                                         ' date today, both as MM/dd/yyyy.
                                         Dates = Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDateFrom").strDate & "-" & Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDateTo").strDate
                                     End Sub, Report)
        Assert.Equal(Format(New Date(Now.Year - 1, 3, 1), "MM/dd/yyyy") & "-" & Format(Now, "MM/dd/yyyy"), Dates)
        Assert.Equal("Page 1 of 1|1", Seen)
        Assert.Equal("12 Elm Street", Field(Report, "strAddress"))
        Dim Last As Object = Field(Report, "pd")
        Assert.Equal(650.0, CDbl(Last.GetType.GetField("Amount").GetValue(Last)))
    End Sub

    ' Both lists each rent once, under the tenant who lived in the unit on its date (here Elm Street
    ' 1's former tenant, whose 30 rents fill one page); Property and Unit without a name list the
    ' whole property a group a unit (Elm Street 1 and 2, a rent a month each, on one page).
    <Fact>
    Public Sub IndividualRentRecordListsEachRentOnceAndAGroupAUnit()
        Start("Individual Rent Record")
        Dim Y As Integer = Now.Year
        ' Old, Tim gets 30 monthly rents of 600 from January 5, four years back (i = 0 to 29).
        ' Units 1 and 2 each get rents of 650 for i = 3 to 11, from January 1 or 2 of last year
        ' plus i months, which is April to December.
        TestDb.Exec("C:/EasyManage/database/EasyManage6.mdb", String.Join(vbLf, {
            "INSERT INTO tblMovedOut (Property, Unit, TenantLast_1, TenantFirst_1, MovedIn, MovedOut, PastDue) VALUES",
            " ('Elm Street', '1', 'Old', 'Tim', '" & (Y - 4) & "-01-01 00:00:00', '" & (Y - 1) & "-02-28 00:00:00', 75);",
            "WITH RECURSIVE m(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM m WHERE i < 29)",
            " INSERT INTO tblRents (Property, Unit, Tenant, PaidDate, Amount, PaidBy) SELECT 'Elm Street', '1', 'Old, Tim',",
            " date('" & (Y - 4) & "-01-05', '+' || i || ' months') || ' 00:00:00', 600, 'Old' FROM m;",
            "WITH RECURSIVE m(i) AS (SELECT 3 UNION ALL SELECT i + 1 FROM m WHERE i < 11)",
            " INSERT INTO tblRents (Property, Unit, Tenant, PaidDate, Amount, PaidBy) SELECT 'Elm Street', u, t,",
            " date('" & (Y - 1) & "-01-0' || u, '+' || i || ' months') || ' 00:00:00', 650, t FROM m, (SELECT '1' AS u, 'Smith' AS t UNION SELECT '2', 'Jones');"}))
        Dim Report As Form = Nothing
        Assert.Equal("Page 1 of 1|1", Preview(AddressOf EasyManage.vb.modSubsReports.rpIndividualRentRecord,
                                             Sub(f)
                                                 ' Both current and moved-out tenants are searched,
                                                 ' so the moved-out Old, Tim is found.
                                                 Dialogs.Find(Of RadioButton)(f, "rbCurrentAndMovedOut").Checked = True
                                                 Dialogs.Find(Of TextBox)(f, "txtTenant").Text = "Old"
                                             End Sub, Report))
        Assert.Equal("Page 1 of 1|1", Preview(AddressOf EasyManage.vb.modSubsReports.rpIndividualRentRecord,
                                             Sub(f)
                                                 ' No tenant name is given, so Property and Unit
                                                 ' alone choose the rents.
                                                 Dialogs.Find(Of TextBox)(f, "txtProperty").Text = "Elm Street"
                                                 Dialogs.Find(Of TextBox)(f, "txtUnit").Text = "1"
                                             End Sub, Report))
    End Sub

    ' The number of the PDF printer's latest job, whatever others print meanwhile.
    Private Shared Function LastPdfJob() As Integer
        ' lpstat -W all -o PDF lists every job on the PDF queue, and each line begins with
        ' PDF-<number>.
        Dim Lpstat As Process = Process.Start(New ProcessStartInfo("lpstat", "-W all -o PDF") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Listed As String = Lpstat.StandardOutput.ReadToEnd
        Lpstat.WaitForExit()
        ' The largest job number is returned, or 0 when none is listed. Lines PDF-7 and PDF-12
        ' give 12.
        Return Text.RegularExpressions.Regex.Matches(Listed, "^PDF-(\d+)", Text.RegularExpressions.RegexOptions.Multiline).Cast(Of Text.RegularExpressions.Match).Select(Function(m) CInt(m.Groups(1).Value)).DefaultIfEmpty(0).Max
    End Function

    <Fact>
    Public Sub RentReportTotalsThePeriodAndPrintsOnThePdfPrinter()
        ' The printer's stand-in: CUPS with the cups-pdf printer as the default.
        Process.Start("sh", """" & IO.Path.Combine(TestDb.Shipped, "../stubs/printer-pdf.sh") & """").WaitForExit()
        Start("Rent Report")
        ' Before is read after the printer script has run, so only the report's job can raise the
        ' number.
        Dim Before As Integer = LastPdfJob()
        Dim Report As Form = Nothing
        Dim Seen As String = Preview(AddressOf EasyManage.vb.modSubsReports.rpRent,
                                     Sub(f)
                                         Dialogs.Find(Of ucDateGetter.ucDateGetter)(f, "ucDateFrom").strDate = "1/1/" & Now.Year
                                         SelectAll(f)
                                     End Sub, Report, "Print")
        Assert.Equal("Page 1 of 1|Elm Street", Seen)
        ' This year has two rents, 1350 in all.
        Assert.Equal(2, CInt(Field(Report, "Count")))
        Assert.Equal(1350.0, CDbl(Field(Report, "GrandTotal")))
        Assert.True(LastPdfJob() > Before)
    End Sub

    <Fact>
    Public Sub AnnualProfitLossHasAPagePerPropertyAndOneForTheTotal()
        Start("Annual Profit/Loss Report")
        EasyManage.vb.modSettings.flgLoggedInAdmin = True
        Dim Report As Form = Nothing
        Dim Seen As String = Preview(AddressOf EasyManage.vb.modSubsReports.rpAnnualProfitLoss, AddressOf SelectAll, Report)
        ' Three pages are expected: Elm Street, Oak Ave and the total page.
        Assert.Equal("Page 1 of 3|Elm Street, Oak Ave", Seen)
    End Sub

    <Fact>
    Public Sub VacancyListShowsTheEmptyUnitWithItsLastRent()
        Start("Vacancy List Report")
        ' A second empty unit whose last rent is shown as "1,200.00": the total adds the rent itself.
        TestDb.Exec("C:/EasyManage/database/EasyManage6.mdb", "INSERT INTO tblPropertyUnits (Property, Unit) VALUES ('Oak Ave', 'B');" &
                    "INSERT INTO tblMovedOut (Property, Unit, TenantLast_1, Rent, MovedOut) VALUES ('Oak Ave', 'B', 'Gray', 1200, '2020-06-30 00:00:00');")
        Dim Report As Form = Nothing
        ' The Fill action is empty: the vacancy report is previewed as its form opens.
        Dim Seen As String = Preview(AddressOf EasyManage.vb.modSubsReports.rpVacancyList, Sub(f)
                                                                                          End Sub, Report)
        Assert.Equal("Page 1 of 1|", Seen)
        ' 1700 is 1200 for Gray's unit plus 500 from the seeded empty unit.
        Assert.Equal(1700.0, CDbl(Field(Report, "Totals")))
    End Sub

    <Fact>
    Public Sub SecurityDepositReportTotalsTheDepositsHeld()
        Start("Security Deposit Report")
        Dim Report As Form = Nothing
        Dim Seen As String = Preview(AddressOf EasyManage.vb.modSubsReports.rpSecurityDeposit, AddressOf SelectAll, Report)
        Assert.Equal("Page 1 of 1|Elm Street", Seen)
        ' 1350 is the total of the deposits held in the seeded sample.
        Assert.Equal(1350.0, CDbl(Field(Report, "GrandTotal")))
    End Sub

    <Fact>
    Public Sub F1InAReportAfterItsPreviewShowsItsHelpRow()
        ' The report's queries and F1's share the command and connection that the form opens in
        ' Load and closes only when it closes.
        Start("Individual Rent Record")
        Dim Help As String = Nothing
        Using D As New Dialogs()
            D.OnForm(Sub(f)
                         Dialogs.Find(Of TextBox)(f, "txtTenant").Text = "Jon"
                         Dialogs.Find(Of Button)(f, "btnPreview").PerformClick()
                         ' OnKeyDown is protected, so it is invoked by reflection. F1 is sent
                         ' after Preview has returned, to a form whose report has already run.
                         f.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {New KeyEventArgs(Keys.F1)})
                         f.Close()
                     End Sub)
            ' The preview opens first, from the Preview click, and is exited. The help window that
            ' F1 opens comes next.
            D.OnForm(Sub(p) Dialogs.Find(Of Button)(p, "btnExit").PerformClick())
            D.OnForm(Sub(h)
                         Help = Dialogs.Find(Of TextBox)(h, "txtMenuHelp").Text
                         h.Close()
                     End Sub)
            EasyManage.vb.modSubsReports.rpIndividualRentRecord()
        End Using
        ' The help text is expected to begin with the title set in ClickedFunctionText.
        Assert.StartsWith("Individual Rent Record", Help)
    End Sub

End Class
