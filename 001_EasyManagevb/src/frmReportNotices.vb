' Prints tenant notices by merging a chosen text template with tenant rows from qryTenantInfo, one
' notice per checked tenant. The radio buttons fill the checked list with all tenants or only
' past-due ones, and the list box holds the template files found in the notices folder. Print or
' Preview builds a DocumentWithTOC. Its PrintPage handler takes the next checked tenant, reads the
' template through file number 1, fills in <tag> placeholders from the shared reader dr and prints
' until the page is full. IdxPrint, flgMultiPage and PageSoFar carry state between pages, so a
' long template continues on the next page before the next tenant starts.
Imports System.ComponentModel
Imports System.Text
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Printing
Imports EasyManage.vb.modSettings
Imports EasyManage.vb.modOpenClose
Imports EasyManage.vb.modCommon
Imports EasyManage.vb.clsPrint
Imports EasyManage.vb.modDoF1
Imports EasyManage.vb.modPrint


Public Class frmReportNotices

    ''' <summary>
    ''' Shared by LoadCheckbox, which reads and closes it, and by the print handlers, which keep one
    ''' tenant row open from GetNextNameOrContinueLastName until that notice's template has been
    ''' fully printed.
    ''' </summary>
    Dim dr As OleDb.OleDbDataReader
    ''' <summary>
    ''' WithEvents lets PreviewDoc_PrintPage and PreviewDoc_BeginPrint handle whichever document
    ''' PrintPreview or PrintToPaper assigns here.
    ''' </summary>
    Private WithEvents PreviewDoc As DocumentWithTOC
    ''' <summary>
    ''' True while the current tenant's notice spills onto another page, so the next page keeps the
    ''' same tenant, the open template file and the reader.
    ''' </summary>
    Dim flgMultiPage As Boolean
    ''' <summary>
    ''' Position in chklstTenants.CheckedIndices of the next tenant to print; BeginPrint sets it to
    ''' zero.
    ''' </summary>
    Dim IdxPrint As Integer
    Dim NoticesPath As String
    ''' <summary>
    ''' Count of pages printed so far, used as the page number of each TOC entry.
    ''' </summary>
    Dim PageSoFar As Integer
    Dim Prt As New clsPrint
    Private Sub frmReportNotices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Text = ClickedFunctionText
        NoticesPath = "C:\EasyManage\Notices\"

        ' The connection opened here stays open for the form's lifetime and is closed in
        ' frm_Closing.
        OleDbOpen()
        ' Changing rbAll's checked state raises CheckedChanged, which fills the tenant list
        ' through rb_CheckedChanged.
        rbAll.Checked = True
        LoadListbox()

        chklstTenants.CheckOnClick = True

        'These tooltips ARE used at runtime, yes that is correct!
        ToolTip1.SetToolTip(Me.btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(Me.btnPrint, "Click to send to the printer")
        ToolTip1.SetToolTip(Me.btnPreview, "Click to show on the screen")
        ToolTip1.SetToolTip(Me.btnSelectAll, "Click to Select All items")
        ToolTip1.SetToolTip(Me.btnDeSelectAll, "Click to Deselect All items")
        ToolTip1.SetToolTip(Me.chklstTenants, "Click the checkbox to select an item for printing")

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        OleDbClose()
    End Sub

    Private Sub LoadListbox()
        Call LoadNotices(NoticesPath, lstTxtfiles, "TXT")
    End Sub
    Private Sub chklstTenants_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklstTenants.SelectedIndexChanged
        Panel1.Visible = chklstTenants.CheckedItems.Count > 0 And lstTxtfiles.Items.Count > 0
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, btnDeSelectAll.Click

        ' Passes True only when the sender is the Select All button and at least one template
        ' exists; Deselect All, or an empty template list, passes False.
        Call SetClearChecks(sender.name = btnSelectAll.Name And lstTxtfiles.Items.Count > 0, chklstTenants, Panel1)

    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        PrintPreview()
    End Sub

    Private Sub PrintPreview()

        ' PageSoFar is reset here and in PrintToPaper, not in BeginPrint, so each new document
        ' numbers its TOC pages from 1.
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC
        Dim ctl As New ControlMethod
        ctl.Document = PreviewDoc
        Dim Result As DialogResult = ctl.ShowDialog()
        ctl = Nothing
        PreviewDoc = Nothing
        ' Only an OK result from the preview dialog sends a fresh document to the printer; the
        ' preview document is dropped either way.
        If Result = DialogResult.OK Then
            PrintToPaper()
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintToPaper()
    End Sub

    Private Sub PrintToPaper()
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC
        PreviewDoc.Print()
        PreviewDoc = Nothing
    End Sub

    Private Sub GetNextNameOrContinueLastName()
        ' Special function that may or may not increment the printing record pointer

        Dim qryTableBuilder As New clsTableBuilderWhere
        ' A notice that overflowed the last page keeps its open file, reader and index, so nothing
        ' is advanced.
        If flgMultiPage Then Exit Sub
        ' The template is reopened for every tenant, so each notice reads it from the first line;
        ' PrintPage reads and closes this same file number 1.
        FileOpen(1, NoticesPath & lstTxtfiles.SelectedItem, OpenMode.Input)

        ' The check item text is "name, property, unit", as built in LoadCheckbox. For example,
        ' "Ann Lee, Oak Court, 4B" gives Info(0) as the name and selects the row where Property =
        ' Oak Court and Unit = 4B.
        Dim Info() As String = Split(chklstTenants.Items(chklstTenants.CheckedIndices(IdxPrint)), ", ")

        qryTableBuilder.StringLiteral("Property", Info(1), "=")
        qryTableBuilder.StringLiteral("Unit", Info(2), "=")

        DbCmd.CommandText = BuildSelect(qryTableBuilder.ToString)
        dr = DbCmd.ExecuteReader
        dr.Read()
        ' Advanced only when a new tenant starts, so when CheckedItems.Count equals IdxPrint in
        ' PrintPage, the last tenant has begun.
        IdxPrint += 1
        flgMultiPage = False
        ' Each tenant gets one level-1 TOC entry that points at the page where its notice starts.
        PreviewDoc.AddTOCEntry(Info(0), 1, PageSoFar)

    End Sub

    Private Function ReplaceStuff(ByVal Buf As String) As String

        ' This function replaces <> stuff with values in the selected notice template & dr values.
        ' The notice templates are saved in a TXT file in the /notices folder.
        ' Any NEW text formatter must be ADDED here.
        ' if NO formatter has a closing > (or duplicate opening <) formatter then return the
        '    original line so it may printed as is.

        ' A line may have 2,3 or several formatting invocations and it is parsed from left to right

        Dim LastBuf As String

        ' Each pass replaces every copy of the first tag found. For example, "Dear <name1>, rent
        ' <rent>" gets the name on pass one and the rent on pass two; pass three finds no "<" and
        ' stops.
        Do                      ' We loop to find the next, if any formatter and define it's
            ' position index, it's name and length.

            LastBuf = Buf

            Dim FormatIdxStart As Int16 = Buf.IndexOf("<") ' is there a start formatter ?  and where ?
            If FormatIdxStart = -1 Then Exit Do

            Dim FormatIdxEnd As Int16 = Buf.IndexOf(">", FormatIdxStart) ' and is there valid formatter, if so, where ?
            If FormatIdxEnd = -1 Then Exit Do

            Dim FormatString As String = Buf.Substring(FormatIdxStart, FormatIdxEnd - FormatIdxStart + 1) ' the name of the formatter

            ' Matching ignores case, but Replace uses the tag exactly as found, so copies in other
            ' casing are handled on later passes. An unrecognised tag leaves Buf unchanged, which
            ' ends the loop, so any tags to its right stay as written.
            Select Case FormatString.ToLower

                Case "<property>"
                    Buf = LastBuf.Replace(FormatString, dr(0).ToString)

                Case "<unit>"
                    Buf = LastBuf.Replace(FormatString, dr(1).ToString)

                Case "<date>"
                    Buf = LastBuf.Replace(FormatString, Now.ToShortDateString)

                Case "<name1>"
                    Buf = LastBuf.Replace(FormatString, dr(7) & " " & dr(6).ToString)

                Case "<name2>"
                    ' name2 and name3 are trimmed, so a missing second or third tenant gives an
                    ' empty string, which PrintPage drops instead of printing a blank line.
                    Buf = LastBuf.Replace(FormatString, (dr(9) & " " & dr(8).ToString).Trim)

                Case "<name3>"
                    Buf = LastBuf.Replace(FormatString, (dr(11) & " " & dr(10).ToString).Trim)

                Case "<address>"
                    Buf = LastBuf.Replace(FormatString, dr(2).ToString)

                Case "<rent>"
                    Buf = LastBuf.Replace(FormatString, dr(19).ToString)

                Case "<latefee>"
                    Buf = LastBuf.Replace(FormatString, dr(20).ToString)

                Case "<movedin>"
                    Buf = LastBuf.Replace(FormatString, dr(21).ToShortDateString)

                Case "<leaseexpire>"
                    Buf = LastBuf.Replace(FormatString, dr(22).ToShortDateString)

                Case "<lastraise>"
                    Buf = LastBuf.Replace(FormatString, dr(23).ToString)

                Case "<email>"
                    Buf = LastBuf.Replace(FormatString, dr(26).ToString)

                Case "<csz>"
                    Buf = LastBuf.Replace(FormatString, dr(3).ToString & ", " & dr(4).ToString & " " & dr(5).ToString)

                Case "<amount>"
                    Buf = LastBuf.Replace(FormatString, dr(25).ToString)

                Case "<companyname>"
                    Buf = LastBuf.Replace(FormatString, modSettings.PrintCompanyName)
                Case "<companyaddress_1>"
                    Buf = LastBuf.Replace(FormatString, modSettings.PrintCompanyAddress_1)
                Case "<companyaddress_2>"
                    Buf = LastBuf.Replace(FormatString, modSettings.PrintCompanyAddress_2)

                Case "<companycsz>"
                    Buf = LastBuf.Replace(FormatString, modSettings.PrintCompanyCSZ)
                Case "<companyphone>"
                    Buf = LastBuf.Replace(FormatString, modSettings.printCompanyPhone)

            End Select

        Loop While Not Buf = LastBuf

        Return Buf

    End Function

    Private Sub LoadCheckbox()

        Dim SomeClause As New StringBuilder
        Dim OrderPartBuilder As New clsTableBuilderOrderBy
        Dim WherePartBuilder As New clsTableBuilderWhere

        chklstTenants.Items.Clear()
        ' A new list has nothing checked, so Preview and Print go until a tenant is checked.
        Panel1.Visible = False

        ' Only the past-due choice adds a WHERE clause; the ORDER BY is always appended, so rows
        ' come sorted by property and then unit.
        If rbPastDueOnly.Checked Then
            WherePartBuilder.NumberLiteral("PastDue", "0", ">")
            SomeClause.Append(WherePartBuilder.ToString)
        End If

        ' Order By Property, Unit
        OrderPartBuilder.AddField("Property")
        OrderPartBuilder.AddField("Unit")

        SomeClause.Append(OrderPartBuilder.ToString)

        DbCmd.CommandText = BuildSelect(SomeClause.ToString) ' Build FULL select statement

        dr = DbCmd.ExecuteReader()

        Do While dr.Read()

            ' GetNextNameOrContinueLastName splits this text on ", " to find the tenant's row
            ' again.
            chklstTenants.Items.Add(dr(7) & " " & dr(6) & ", " & dr(0) & ", " & dr(1))

        Loop

        ' The shared reader is closed here before a print run opens it again.
        dr.Close()

        lblCount.Text = chklstTenants.Items.Count
        lblRb.Text = IIf(rbAll.Checked, "ALL", "Past Due") & " Tenants"

    End Sub

    Private Function BuildSelect(ByVal SomeClause As String) As String

        Dim qryTableBuilder As New clsTableBuilderSelect

        qryTableBuilder.AddField("*")

        ' Builds a select of every field from qryTenantInfo and appends the WHERE and/or ORDER BY
        ' text exactly as given.
        Return qryTableBuilder.ToString("qryTenantInfo") & SomeClause

    End Function

    Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PreviewDoc.PrintPage

        Dim Buf As String
        Dim FontDefault As New Font("Microsoft Sans Serif", 10) ' default font

        ' Counted before the tenant lookup, so the TOC entry added there records this page.
        PageSoFar += 1
        Prt.Ypos = 0
        ' Prt.Ypos restarts at 0 on every page, and Prt gets this page's event args to draw with.
        Prt.e = e

        GetNextNameOrContinueLastName()		' 1, get next name and/or continue last name

        Do Until EOF(1)								' 2, we print out ALL entries of the template

            Buf = LineInput(1)
            Dim ReplaceBuf As String = ReplaceStuff(Buf)

            ' A line that had text but became empty after substitution is skipped, such as a lone
            ' <name3> for a tenant with no third name; empty template lines still print.
            If Not (Buf.Length > 0 And ReplaceBuf.Length = 0) Then
                Prt.PrintRow(FontDefault, ReplaceBuf, 0)
            End If

            ' Stops once the next row in the default font would reach the bottom margin, leaving
            ' the file open at the next unread line.
            If Prt.Ypos + FontDefault.GetHeight(e.Graphics) >= (e.MarginBounds.Height + e.MarginBounds.Top) Then
                Exit Do					' 3, when Ypos reaches BOTTOM then break this loop
            End If

        Loop

        ' At the end of the template the tenant is finished. For example, with three tenants
        ' checked, IdxPrint reaches 3 once the third starts, and HasMorePages becomes False.
        If EOF(1) Then
            FileClose(1)
            dr.Close()
            flgMultiPage = False
            e.HasMorePages = chklstTenants.CheckedItems.Count <> IdxPrint
        Else
            flgMultiPage = True ' = NOT EndOfFile and the loop reached the bottom
            e.HasMorePages = True
        End If
        FontDefault.Dispose()

    End Sub

    Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.BeginPrint
        ' Runs at the start of each print or preview pass, so both begin again at the first
        ' checked tenant.
        IdxPrint = 0
        flgMultiPage = False
    End Sub

    Private Sub frmReportNotices_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then DoF1("3", 2)

    End Sub

    Private Sub rb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPastDueOnly.CheckedChanged, rbAll.CheckedChanged

        ' Both buttons raise CheckedChanged when the choice switches; only the one becoming
        ' checked reloads, so the list loads once.
        If sender.checked Then LoadCheckbox()

    End Sub

    Private Sub frmReportNotices_evF8() Handles MyBase.evF8

        ' F8 shows the same preview as the Preview button.
        PrintPreview()

    End Sub

End Class
