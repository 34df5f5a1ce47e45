Public Class frmReportLateRentPayments
    Inherits ifReports

    ''' <summary>
    ''' Holds the query result between BeginPrint and the PrintPage calls; cleared on each
    ''' BeginPrint so a second preview or print does not append rows to the first.
    ''' </summary>
    Dim ds As New DataSet
    Dim Prt As New clsPrint
    Dim dt As DataTable
    ''' <summary>
    ''' Index of the next row to print, kept in a field so that each PrintPage call resumes where
    ''' the previous page stopped.
    ''' </summary>
    Dim dtIdx As Integer
    ''' <summary>
    ''' X position where amounts are drawn; GetAmount pads to 15 characters so the amount column
    ''' lines up.
    ''' </summary>
    Const conAmountDueX As Integer = 550
    Dim TotalsAmountFont As New Font("Courier New", 10, FontStyle.Bold)
    Dim TotalsDetailFont As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
    ''' <summary>
    ''' Running total for the current property; it is reset at each property change and flushed into
    ''' sglTotal.
    ''' </summary>
    Dim sglSubTotal As Double
    Dim sglTotal As Double
    Dim LastProperty As String
    ''' <summary>
    ''' Page counter, reset before each preview or print, used as the page number for
    ''' table-of-contents entries.
    ''' </summary>
    Dim PageSoFar As Integer
    ''' <summary>
    ''' Number of font-height lines kept free at the page bottom: 2 for preview, 4 for paper.
    ''' </summary>
    Dim EndOfPageFudge As Short

    ''' <summary>
    ''' WithEvents binds BeginPrint and PrintPage below to whichever document is assigned here.
    ''' </summary>
    Private WithEvents PreviewDoc As DocumentWithTOC

    Private Sub frmReportLateRentPayments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Text = ClickedFunctionText
        modOpenClose.OleDbOpen()

        modLoadCombos.LoadProperties(chlstProperty, False)
        chlstProperty.CheckOnClick = True
        ' Starts with every property checked, as the Select All button does.
        SetClearChecks(True, chlstProperty, Panel1)
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnPrint, "Click to send to the printer")
        ToolTip1.SetToolTip(btnPreview, "Click to show on the screen")
        ToolTip1.SetToolTip(btnSelectAll, "Click to Select All items")
        ToolTip1.SetToolTip(btnDeSelectAll, "Click to Deselect All items")

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        modOpenClose.OleDbClose()

    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        PrintPreview()

    End Sub

    Private Sub PrintPreview()

        PageSoFar = 0
        ' The counters must be set before the dialog starts rendering pages.
        EndOfPageFudge = 2

        PreviewDoc = New DocumentWithTOC

        Dim PrevDlg As New ControlMethod
        PrevDlg.Document = PreviewDoc
        Dim Result As DialogResult = PrevDlg.ShowDialog
        PrevDlg.Dispose()
        PrevDlg = Nothing
        ' Releasing the document detaches its event handlers; an OK result then builds a new
        ' document for the printer.
        PreviewDoc = Nothing


        If Result = Windows.Forms.DialogResult.OK Then
            PrintToPaper()
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        PrintToPaper()

    End Sub

    Private Sub PrintToPaper()

        PageSoFar = 0
        EndOfPageFudge = 4

        ' A fresh document per job means BeginPrint runs again and requeries and resets all
        ' totals.
        PreviewDoc = New DocumentWithTOC
        PreviewDoc.Print()
        PreviewDoc = Nothing

    End Sub

    Private Sub chlstProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chlstProperty.SelectedIndexChanged

        'Is a Panel visible on the form meaning we are ready to print or preview
        Panel1.Visible = chlstProperty.CheckedItems.Count > 0

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, btnDeSelectAll.Click

        'Check if we are setting or clearing the checks in the Checklist
        SetClearChecks(sender.name = btnSelectAll.Name, chlstProperty, Panel1)

    End Sub

    Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.BeginPrint

        Dim SQLstring As String

        Dim dbAdapter1 As System.Data.OleDb.OleDbDataAdapter

        Dim clsSelect As New clsTableBuilderSelect
        Dim clsWhere As New clsTableBuilderWhere
        '*prepare the sql statement

        clsSelect.AddField("*")

        ' Restricts rows to the checked properties.
        clsWhere.DoIn("Property", ChklstInOp(chlstProperty), " In")

        ' Only tenants with a PastDue value above zero are reported.
        clsWhere.NumberLiteral("PastDue", "0", ">")

        '*actually reading the records
        SQLstring = clsSelect.ToString("qryTenantInfo") & clsWhere.ToString() & PropertyUnitOrderBy()

        DbCmd.CommandText = SQLstring

        ' Without Clear, Fill would add to rows left from an earlier run.
        ds.Clear()
        dbAdapter1 = New OleDb.OleDbDataAdapter
        dbAdapter1.SelectCommand = DbCmd
        dbAdapter1.Fill(ds)

        dt = ds.Tables(0)

        'Initialize Subtotals and Totals
        dtIdx = 0
        ' Totals and LastProperty must restart here, because this handler runs once per job while
        ' PrintPage runs once per page.
        sglSubTotal = 0
        sglTotal = 0
        LastProperty = ""


    End Sub

    Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PreviewDoc.PrintPage

        Dim blnMore As Boolean = False

        PageSoFar += 1
        Prt.e = e

        Prt.PrintTitle(PrintCompanyName, Me.Text, 230)

        Prt.PrintRunOn()

        '*print the column headings
        Dim PropertyHeading() As String = {"Property"}
        Dim PropertyHeadingX() As Short = {0}
        Dim DetailHeading() As String = {"Unit", "Tenant", "Home Phone", "Work Phone", "Amount Due"}
        Dim DetailHeadingX() As Short = {20, 100, 300, 450, 600}

        Prt.PrintHeading(PropertyHeading, PropertyHeadingX)
        Prt.PrintHeading(DetailHeading, DetailHeadingX)
        Prt.PrintActualLine()

        '*print each line of the page
        While dtIdx < dt.Rows.Count

            ' Columns are read by position in qryTenantInfo, so adding or reordering columns in
            ' that query shifts every field below; note that phones 14 and 15 are the first
            ' tenant's and 16 and 17 the second's.
            Dim [Property] As String = dt.Rows(dtIdx).Item(0).ToString
            Dim Unit As String = dt.Rows(dtIdx).Item(1).ToString
            Dim LastName As String = dt.Rows(dtIdx).Item(6).ToString
            Dim FirstName As String = dt.Rows(dtIdx).Item(7).ToString
            Dim LastName2 As String = dt.Rows(dtIdx).Item(8).ToString
            Dim FirstName2 As String = dt.Rows(dtIdx).Item(9).ToString
            Dim LastName3 As String = dt.Rows(dtIdx).Item(10).ToString
            Dim FirstName3 As String = dt.Rows(dtIdx).Item(11).ToString
            Dim LastName4 As String = dt.Rows(dtIdx).Item(12).ToString
            Dim FirstName4 As String = dt.Rows(dtIdx).Item(13).ToString
            Dim HomePhone As String = dt.Rows(dtIdx).Item(14).ToString
            Dim HomePhone2 As String = dt.Rows(dtIdx).Item(16).ToString
            Dim WorkPhone As String = dt.Rows(dtIdx).Item(15).ToString
            Dim WorkPhone2 As String = dt.Rows(dtIdx).Item(17).ToString
            Dim AmountDue As String = FmtDollar(dt.Rows(dtIdx).Item(25).ToString)
            ' The formatted dollar string is converted back to a number for summing.
            Dim Amount As Single = AmountDue

            ' Group break: the first row of each property adds a TOC entry pointing at the current
            ' page and a bold property header.
            If LastProperty <> [Property] Then
                '* print total
                PreviewDoc.AddTOCEntry([Property], 1, PageSoFar)
                ' LastProperty is empty only before the first row, so no subtotal prints ahead of
                ' the first property.
                If LastProperty.Length > 0 Then
                    PrintSubtotal("", sglSubTotal)
                    sglTotal = sglTotal + sglSubTotal
                    sglSubTotal = 0
                End If


                '*print group header
                Prt.NextYpos()

                ' A property that continues onto a new page gets no new header, since LastProperty
                ' carries across PrintPage calls.
                Prt.PrintRow(Prt.GetBoldFont, [Property], 0)
            End If
            LastProperty = [Property]


            '*print detail
            dtIdx = dtIdx + 1

            '*accumulate total
            sglSubTotal = sglSubTotal + Amount

            '*print detail (continued)
            Dim DetailLineBuf(3) As String

            DetailLineBuf(0) = Unit
            DetailLineBuf(1) = FirstName & " " & LastName
            DetailLineBuf(2) = HomePhone
            DetailLineBuf(3) = WorkPhone

            Prt.PrintString(TotalsAmountFont, GetAmount(Amount), conAmountDueX)

            Prt.PrintRowBuf(DetailLineBuf, DetailHeadingX)
            ' Second to fourth occupants print on extra lines only when their last name is
            ' present; the fourth reuses the blank phone cells set for the third.
            If LastName2.Length > 0 Then
                DetailLineBuf(0) = ""
                DetailLineBuf(1) = FirstName2 & " " & LastName2
                DetailLineBuf(2) = HomePhone2
                DetailLineBuf(3) = WorkPhone2
                Prt.PrintRowBuf(DetailLineBuf, DetailHeadingX)
            End If
            If LastName3.Length > 0 Then
                DetailLineBuf(1) = FirstName3 & " " & LastName3
                DetailLineBuf(2) = ""
                DetailLineBuf(3) = ""
                Prt.PrintRowBuf(DetailLineBuf, DetailHeadingX)
            End If
            If LastName4.Length > 0 Then
                DetailLineBuf(1) = FirstName4 & " " & LastName4
                Prt.PrintRowBuf(DetailLineBuf, DetailHeadingX)
            End If

            ' Tested after a whole tenant record, so records are never split. Example: font height
            ' 15 and fudge 4 reserve 60 units, so the page ends once Ypos + 60 reaches the bottom
            ' margin.
            If Prt.Ypos + (EndOfPageFudge * Prt.GetFontHeight) >= e.MarginBounds.Height + e.MarginBounds.Top Then

                blnMore = True
                Exit While
            End If
        End While

        '*CHECK IF NOT MOR LINES
        If Not blnMore Then

            '* print Final total
            PrintSubtotal("", sglSubTotal)
            ' Reached only after the last row, so the last property's subtotal is printed here.
            Prt.NextYpos()
            ' The last subtotal was never added to sglTotal, so it is added here. Example:
            ' subtotals of 100 and 50 leave sglTotal at 100 and sglSubTotal at 50, giving 150.
            PrintSubtotal("Grand Total", sglSubTotal + sglTotal)

        End If

        ' True makes the print engine call PrintPage again, continuing from dtIdx.
        e.HasMorePages = blnMore

    End Sub

    Private Function GetAmount(ByVal Amount As Double) As String

        ' Padding to 15 characters in the fixed-width Courier font right-aligns amounts of
        ' different lengths.
        Return FmtDollar(CStr(Amount)).PadLeft(15)

    End Function

    Private Sub PrintSubtotal(ByRef TotalLabel As String, ByVal Amount As Double)

        ' The amount and its label share one line; the label starts at 400, left of the amount at
        ' 550.
        Prt.PrintString(TotalsAmountFont, GetAmount(Amount), conAmountDueX)
        Prt.PrintRow(TotalsDetailFont, TotalLabel, 400)

    End Sub

    Private Sub frmReportLateRentPayments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.F1 Then DoF1("3", 1)

    End Sub

    Private Sub frmReportLateRentPayments_evF8() Handles MyBase.evF8

        ' F8 gives the same preview as the Preview button.
        PrintPreview()

    End Sub


End Class
