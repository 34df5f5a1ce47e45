Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class frmReportTenant
    Inherits ifReports

#Region "Class Level Declarations"

    ''' <summary>
    ''' The DataSet is kept for the life of the form and is cleared and filled again in BeginPrint
    ''' on each run.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' dt is the first table of ds after Fill; dtIdx is the next row to print, kept between
    ''' PrintPage calls so each page resumes where the last one stopped.
    ''' </summary>
    Private dt As DataTable
    Private dtIdx As Integer
    Private PageSoFar As Integer
    Private WithEvents PreviewDoc As DocumentWithTOC
    Private Prt As New clsPrint
    Private LastProperty As String
    ''' <summary>
    ''' Count is per property and is reset at each group break; CountTotal runs across the whole
    ''' report.
    ''' </summary>
    Private Count As Integer, CountTotal As Integer
    ''' <summary>
    ''' Sub sums are per property and are reset with Count; Total sums cover the whole report. All
    ''' of them are zeroed in BeginPrint.
    ''' </summary>
    Private SubRent As Double, SubPastDue As Double, TotalRent As Double, TotalPastDue As Double

    'column positions of the headings and of the text columns of each line
    Private ColHeadSpace() As Short = {20, 70, 250, 450, 560, 670, 760, 860, 940}
    'the amounts (Rent, Past Due) are printed right aligned at these positions
    Private AmountX() As Short = {900, 990}

#End Region

    ''' <summary>
    ''' The connection opened here is closed in frm_Closing.
    ''' </summary>
    Private Sub frmReportTenant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Text = ClickedFunctionText

        OleDbOpen()

        LoadProperties(chlstProperty, False)
        ' With CheckOnClick, one click both selects and checks an item, instead of needing a
        ' second click to check it.
        chlstProperty.CheckOnClick = True

        'set all the tooltips on the form
        ToolTip1.SetToolTip(btnExit, conTtExit)
        ToolTip1.SetToolTip(btnPrint, conTtPrint)
        ToolTip1.SetToolTip(btnPreview, conTtPreview)
        ToolTip1.SetToolTip(btnSelectAll, conTtSelectAll)
        ToolTip1.SetToolTip(btnDeSelectAll, conTtDeSelectAll)
        ToolTip1.SetToolTip(chlstProperty, conTtChkListbox)

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        OleDbClose()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        PrintPreview()
    End Sub

    Private Sub PrintPreview()

        PageSoFar = 0

        PreviewDoc = New DocumentWithTOC
        Dim ctlPrt As New ControlMethod
        ' Both the preview dialog and PrintToPaper set landscape, so the preview and the paper
        ' copy lay out the columns in the same way.
        ctlPrt.LandscapeFlag = True
        ctlPrt.Document = PreviewDoc
        Dim Result As DialogResult = ctlPrt.ShowDialog
        ctlPrt = Nothing
        PreviewDoc = Nothing

        If Result = Windows.Forms.DialogResult.OK Then PrintToPaper()

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintToPaper()
    End Sub

    Private Sub PrintToPaper()

        PageSoFar = 0

        PreviewDoc = New DocumentWithTOC
        ' A direct print sets landscape on the document itself, because no preview dialog is
        ' involved to do it.
        PreviewDoc.DefaultPageSettings.Landscape = True
        PreviewDoc.Print()
        PreviewDoc = Nothing

    End Sub

    Private Sub chlstProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chlstProperty.SelectedIndexChanged
        ' Print and Preview stay hidden until at least one property is checked.
        Panel1.Visible = (chlstProperty.CheckedItems.Count > 0)
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, btnDeSelectAll.Click
        SetClearChecks((sender.name = btnSelectAll.Name), chlstProperty, Panel1)
    End Sub

    ''' <summary>
    ''' Unlike a reader kept open across pages, this reads every row into dt at once; PrintPage then
    ''' walks it by index.
    ''' </summary>
    Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PreviewDoc.BeginPrint

        'get data for report here and set pointer
        Dim da As OleDbDataAdapter
        Dim Sel As New clsTableBuilderSelect
        Dim Whr As New clsTableBuilderWhere

        Sel.AddField(conDbAll)
        ' Only the checked properties are read, ordered by PropertyUnitOrderBy, so each property's
        ' units are printed together.
        Whr.DoIn(conFieldProperty, ChklstInParam(chlstProperty), conDbIn)

        DbCmd.CommandText = Sel.ToString(conQueryTenantReport) & Whr.ToString & PropertyUnitOrderBy()
        ' The DataSet is reused between runs, so it is cleared before it is filled.
        ds.Clear()
        da = New OleDbDataAdapter
        da.SelectCommand = DbCmd
        da.Fill(ds)
        ' DbCmd is shared by the form's queries, so the IN parameters are removed as soon as the
        ' fill is done.
        DbCmd.Parameters.Clear()

        dt = ds.Tables(0)
        ' Every run, preview or paper, starts at the first row with zero totals.
        dtIdx = 0
        LastProperty = ""
        Count = 0 : CountTotal = 0
        SubRent = 0 : SubPastDue = 0 : TotalRent = 0 : TotalPastDue = 0

    End Sub

    ''' <summary>
    ''' Each call prints the title and headings, then whole units until the data ends, the page is
    ''' nearly full, or, with rbYes checked, the property changes. HasMorePages starts False, and
    ''' only the two page-break exits set it.
    ''' </summary>
    Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PreviewDoc.PrintPage

        ' The nine headings pair with the nine ColHeadSpace positions; the text lines use only the
        ' first seven positions, while Rent and Past Due use AmountX.
        Dim ColHead() As String = {"Unit", "Address", "Tenant", "Home Phone", "Work Phone", "Moved In", "Lease Exp", "Rent", "Past Due"}
        Dim Row As DataRow
        Dim CurrentProperty As String
        Dim HasMorePages As Boolean = False
        Dim I As Short

        PageSoFar += 1

        Prt.e = e
        Prt.PrintTitle(PrintCompanyName, Text, 400)
        Prt.PrintRunOn()

        Prt.PrintHeading(ColHead, ColHeadSpace)
        Prt.PrintActualLine()

        Do Until dtIdx >= dt.Rows.Count

            Row = dt.Rows(dtIdx)
            CurrentProperty = Row(conFieldProperty).ToString

            If LastProperty <> CurrentProperty Then
                If LastProperty.Length > 0 Then
                    ' With rbYes checked and properties A then B, page 1 prints A's units and
                    ' reaches B's first row, prints A's subtotal and exits without advancing
                    ' dtIdx, so page 2 starts with B's heading and that same row.
                    PrintTotals(conPrintSubTotal, Count, SubRent, SubPastDue)
                    Count = 0 : SubRent = 0 : SubPastDue = 0
                    ' Cleared, so the next page opens with the heading of the new property and no
                    ' second subtotal.
                    If rbYes.Checked Then
                        LastProperty = ""
                        HasMorePages = True
                        Exit Do
                    End If
                End If

                ' The table of contents entry records the page where this property's heading
                ' appears.
                PreviewDoc.AddTOCEntry(CurrentProperty, 1, PageSoFar)
                Prt.NextYpos()
                Prt.PrintRow(Prt.GetBoldFont, CurrentProperty, 0)
                LastProperty = CurrentProperty
            End If

            'first line: the unit, first tenant and the lease
            Dim Buf() As String = {Row(conFieldUnit).ToString, _
                                   Row(conFieldAddress).ToString, _
                                   GetFullNameSpace(Row("TenantLast_1").ToString, Row("TenantFirst_1").ToString), _
                                   Row("HomePhone_1").ToString, _
                                   Row("WorkPhone_1").ToString, _
                                   FmtDate(Row(conFieldMovedIn).ToString), _
                                   FmtDate(Row(conFieldLeaseExpire).ToString)}
            ' Rent and Past Due are printed at AmountX rather than through Buf, which holds only
            ' the seven text columns.
            Prt.PrintNumber(FmtDollar(Row(conFieldRent).ToString), AmountX(0), 2)
            Prt.PrintNumber(FmtDollar(Row(conFieldPastDue).ToString), AmountX(1), 2)
            Prt.PrintRowBuf(Buf, ColHeadSpace)

            'a line for each other tenant of the unit, phones only for the second
            For I = 2 To 4
                ' Example: a unit with tenants 1 and 3 and blanks for 2 and 4 prints two lines,
                ' the first tenant's with the unit details and tenant 3's with the name only.
                If Row("TenantLast_" & I).ToString.Length > 0 Then
                    Buf = New String() {"", "", GetFullNameSpace(Row("TenantLast_" & I).ToString, Row("TenantFirst_" & I).ToString), _
                                        IIf(I = 2, Row("HomePhone_2").ToString, ""), IIf(I = 2, Row("WorkPhone_2").ToString, "")}
                    Prt.PrintRowBuf(Buf, ColHeadSpace)
                End If
            Next

            ' Both counts go up by one per unit row, however many tenant lines that row printed.
            Count += 1 : CountTotal += 1
            SubRent += Val(Row(conFieldRent).ToString)
            SubPastDue += Val(Row(conFieldPastDue).ToString)
            TotalRent += Val(Row(conFieldRent).ToString)
            TotalPastDue += Val(Row(conFieldPastDue).ToString)
            ' dtIdx advances only after the whole unit is printed, so a unit is never split across
            ' two pages.
            dtIdx += 1

            ' Checked after a whole unit is printed, leaving room for the totals lines.
            If dtIdx < dt.Rows.Count And Prt.Ypos + (4 * Prt.GetFontHeight) >= e.MarginBounds.Height + e.MarginBounds.Top Then
                HasMorePages = True
                Exit Do
            End If

        Loop

        ' Reached on the last page only: the last property's subtotal, a blank line, then the
        ' grand total.
        If Not HasMorePages Then
            If LastProperty.Length > 0 Then PrintTotals(conPrintSubTotal, Count, SubRent, SubPastDue)
            Prt.NextYpos()
            PrintTotals(conPrintGrandTotal, CountTotal, TotalRent, TotalPastDue)
        End If

        e.HasMorePages = HasMorePages

    End Sub

    ''' <summary>
    ''' Prints the tenant count under the Tenant column, the label under Lease Exp, and both amounts
    ''' in bold at AmountX, then moves down by one line of the bold font.
    ''' </summary>
    Private Sub PrintTotals(ByVal TotalLabel As String, ByVal TenantCount As Integer, ByVal Rent As Double, ByVal PastDue As Double)

        Prt.PrintString(Prt.GetBoldFont, TenantCount & " Tenants", ColHeadSpace(2))
        Prt.PrintString(Prt.GetBoldFont, TotalLabel, ColHeadSpace(6))
        Prt.PrintNumber(Prt.GetBoldFont, FmtDollar(Rent), AmountX(0), 2)
        Prt.PrintNumber(Prt.GetBoldFont, FmtDollar(PastDue), AmountX(1), 2)
        Prt.NextYpos(Prt.GetBoldFont)

    End Sub

    Private Sub frmReportTenant_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens help, passing these two arguments to DoF1.
            DoF1("3", 4)
        End If
    End Sub

    Private Sub frmReportTenant_evF8() Handles MyBase.evF8
        PrintPreview()
    End Sub
End Class
