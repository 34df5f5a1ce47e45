Imports System.Data.OleDb
Imports System.Drawing.Printing

''' <summary>
''' Lists rent payments per property for a period. BeginPrint opens a reader, each PrintPage goes on
''' with it, and EndPrint closes it.
''' </summary>
Public Class frmReportRent
    Inherits ifReports

    ''' <summary>
    ''' The reader and the fields below carry state from BeginPrint through every PrintPage to
    ''' EndPrint, so one print job must run at a time.
    ''' </summary>
    Private dr As OleDbDataReader
    Private flgEOF As Boolean
    Private PageSoFar As Integer
    ''' <summary>
    ''' WithEvents binds the handlers below to each new DocumentWithTOC assigned here, by both
    ''' PrintPreview and PrintToPaper.
    ''' </summary>
    Private WithEvents PreviewDoc As DocumentWithTOC
    Private Prt As New clsPrint
    Private LastProperty As String
    Private Count As Integer
    ''' <summary>
    ''' Subtotal of the property being printed and total of the whole report, both reset in
    ''' BeginPrint.
    ''' </summary>
    Private SubTotal As Double, GrandTotal As Double

    Private Heading() As String = {"Unit", "Date", "Tenant", "Paid By", "Paid For", "Amount"}
    Private ColPos() As Short = {20, 100, 200, 400, 570, 660} 'the pixel positions for each column
    Private Const conAmountX As Short = 710

    Private Sub frmReportRent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ClickedFunctionText
        ' The connection stays open while the form is shown and is closed in frm_Closing.
        OleDbOpen()
        LoadProperties(chlstProperty, False)
        ' The period defaults to the first day of the current month through today.
        ucDateFrom.strDate = GetFirstDayOfMonthYear(Now).ToShortDateString
        ucDateTo.strDate = Now.ToShortDateString
        ToolTip1.SetToolTip(btnExit, conTtExit)
        ToolTip1.SetToolTip(btnPrint, conTtPrint)
        ToolTip1.SetToolTip(btnPreview, conTtPreview)
        ToolTip1.SetToolTip(btnSelectAll, conTtSelectAll)
        ToolTip1.SetToolTip(btnDeSelectAll, conTtDeSelectAll)
        ucDateFrom.SetTT(conTtEnterDate)
        ucDateTo.SetTT(conTtEnterDate)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        OleDbClose()
    End Sub

    Private Sub chlstProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chlstProperty.SelectedIndexChanged
        ' Preview and Print are shown only while at least one property is checked.
        pnlPP.Visible = chlstProperty.CheckedItems.Count > 0
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, _
                                                                                                    btnDeSelectAll.Click
        ' The sender's name is compared with btnSelectAll's, so True checks every property and
        ' False clears them.
        SetClearChecks(sender.name = btnSelectAll.Name, chlstProperty, pnlPP)
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        PrintPreview()
    End Sub

    ''' <summary>
    ''' TryAgainDateBuf returning True stops the preview. ControlMethod's Load calls Print on the
    ''' new document, which raises this form's BeginPrint, PrintPage and EndPrint. LandscapeFlag is
    ''' left False, so the preview is portrait.
    ''' </summary>
    Private Sub PrintPreview()
        If TryAgainDateBuf(False, ucDateFrom, ucDateTo) Then Exit Sub
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC
        Dim PreviewForm As New ControlMethod
        PreviewForm.Document = PreviewDoc
        Dim Result As DialogResult = PreviewForm.ShowDialog()
        PreviewForm = Nothing
        PreviewDoc = Nothing
        ' Accepting the preview runs a second, separate print job that reads the rents again.
        If Result = DialogResult.OK Then PrintToPaper()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If TryAgainDateBuf(False, ucDateFrom, ucDateTo) Then Exit Sub
        PrintToPaper()
    End Sub

    Private Sub PrintToPaper()
        ' Reset before each job, because table of contents entries and page numbers count from it.
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC
        PreviewDoc.Print()
        PreviewDoc = Nothing
    End Sub

    Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PreviewDoc.BeginPrint
        Dim OrderBy As New clsTableBuilderOrderBy
        Dim Select1 As New clsTableBuilderSelect
        Dim Where1 As New clsTableBuilderWhere

        Select1.AddField(conFieldProperty)
        Select1.AddField(conFieldUnit)
        Select1.AddField(conFieldPaidDate)
        Select1.AddField(conFieldTenant)
        Select1.AddField(conFieldPaidBy)
        Select1.AddField(conFieldPaidFor)
        Select1.AddField(conFieldAmount)

        ' The parameters go to DbCmd in the order of their markers. Both ends of the period are
        ' included, and only money received (a positive amount) is counted; charges are negative.
        Where1.NoLiteral(conFieldPaidDate, "?", conConditionGreaterThanOrEqual)
        AddParameter("pStartDate", ucDateFrom.strDate)
        Where1.NoLiteral(conFieldPaidDate, "?", conConditionLessThanOrEqual)
        AddParameter("pEndDate", ucDateTo.strDate)
        Where1.NumberLiteral(conFieldAmount, "0", conConditionGreaterThan)
        Where1.DoIn(conFieldProperty, ChklstInParam(chlstProperty), conDbIn)
        OrderBy.AddField(conFieldProperty)
        OrderBy.AddField(conFieldUnit)
        OrderBy.AddField(conFieldPaidDate)

        DbCmd.CommandText = Select1.ToString(conTableRents) & Where1.ToString & OrderBy.ToString
        dr = DbCmd.ExecuteReader
        ' Loads the first row before the first PrintPage.
        GetRecord()

        ' Reset for each job, so a paper print after a preview does not add to the preview's
        ' totals.
        LastProperty = ""
        Count = 0
        SubTotal = 0
        GrandTotal = 0
    End Sub

    Private Sub GetRecord()
        ' Reads one row ahead; flgEOF turns True once the query has no more rows.
        flgEOF = Not dr.Read
    End Sub

    Private Sub PreviewDoc_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PreviewDoc.EndPrint
        ' Closing the reader frees DbCmd for other commands, and clearing the two date parameters
        ' lets the next BeginPrint add them afresh.
        dr.Close()
        DbCmd.Parameters.Clear()
    End Sub

    Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PreviewDoc.PrintPage
        Dim CurrentProperty As String
        Dim PaidFor As String
        Dim Amount As String

        ' Pages count from 1, and each AddTOCEntry call below uses this number.
        PageSoFar += 1

        Prt.e = e
        Prt.PrintTitle(PrintCompanyName, Me.Text, 270)
        Prt.PrintString(GetFromTo(ucDateFrom.strDate, ucDateTo.strDate), 500)
        Prt.PrintRunOn()
        Prt.PrintHeading(Heading, ColPos)
        Prt.PrintActualLine()

        Do While Not flgEOF
            CurrentProperty = dr.Item(0).ToString
            If LastProperty <> CurrentProperty Then
                ' Before a new property heading, the previous property's subtotal is printed. For
                ' the first property, LastProperty is "" and no subtotal is printed.
                If LastProperty.Length > 0 Then PrintTotals(conPrintSubTotal, SubTotal)
                SubTotal = 0
                ' A property that goes on to the next page gets no new heading there, since
                ' LastProperty carries over between pages.
                PreviewDoc.AddTOCEntry(CurrentProperty, 1, PageSoFar)
                Prt.NextYpos()
                Prt.PrintRow(Prt.GetBoldFont, CurrentProperty, 0)
                LastProperty = CurrentProperty
            End If

            ' PaidFor holds the month and the year, "32007" is shown as 3/2007.
            PaidFor = dr.Item(5).ToString
            If PaidFor.Length > 4 Then PaidFor = GetMonthFromPaidFor(PaidFor) & "/" & GetYearFromPaidFor(PaidFor)
            Amount = FmtDollar(dr.Item(6).ToString)

            Prt.PrintString(dr.Item(1).ToString, ColPos(0))
            Prt.PrintString(FmtDate(dr.Item(2).ToString), ColPos(1))
            Prt.PrintString(dr.Item(3).ToString, ColPos(2), ColPos(3))
            Prt.PrintString(dr.Item(4).ToString, ColPos(3), ColPos(4))
            Prt.PrintString(PaidFor, ColPos(4))
            Prt.PrintNumber(Amount, conAmountX, 2)
            Prt.NextYpos()

            Count += 1
            ' The amount is summed from its text through Val, apart from the formatted Amount
            ' printed above.
            SubTotal += Val(dr.Item(6).ToString)
            GrandTotal += Val(dr.Item(6).ToString)
            GetRecord()
            ' Leaving the loop on the last row keeps flgEOF True, so the totals are printed on
            ' this same page.
            If flgEOF Then Exit Do

            ' Leaves room at the foot of the page for the totals.
            If Prt.Ypos + (4 * Prt.GetFontHeight) >= e.MarginBounds.Height + e.MarginBounds.Top Then Exit Do
        Loop

        ' For an empty query, flgEOF is already True after BeginPrint. One page then prints "0
        ' Payments" and a grand total of zero, with no subtotal.
        If flgEOF Then 'last page, print totals
            If LastProperty.Length > 0 Then PrintTotals(conPrintSubTotal, SubTotal)
            Prt.NextYpos()
            Prt.PrintString(Prt.GetBoldFont, Count & " Payments", ColPos(2))
            PrintTotals(conPrintGrandTotal, GrandTotal)
        End If

        ' While rows remain, PrintPage is called again, carrying on from the open reader.
        e.HasMorePages = Not flgEOF
    End Sub

    Private Sub PrintTotals(ByVal TotalLabel As String, ByVal Total As Double)
        ' The label goes in the Paid For column, and the amount is printed at the same x as each
        ' row's Amount.
        Prt.PrintString(Prt.GetBoldFont, TotalLabel, ColPos(4))
        Prt.PrintNumber(Prt.GetBoldFont, FmtDollar(Total), conAmountX, 2)
        Prt.NextYpos(Prt.GetBoldFont)
    End Sub

    Private Sub frmReportRent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            DoF1("3", 7)
        End If
    End Sub

    ''' <summary>
    ''' evF8 is an event of ifReports; handling it here opens the same preview as btnPreview.
    ''' </summary>
    Private Sub frmReportRent_evF8() Handles Me.evF8
        PrintPreview()
    End Sub

End Class
