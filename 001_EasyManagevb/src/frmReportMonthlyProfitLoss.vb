' Prints a monthly profit-and-loss report for each checked property, to a preview dialog or
' straight to the printer. Each property gets either income and expense detail or income and
' expense summaries. The print document's BeginPrint, PrintPage and EndPrint events drive the
' output. BeginPrint resets the shared state, and each PrintPage calls GetNextState to open a data
' reader for the current section, then prints rows until the page fills or the section ends. The
' reader, section number, property index and running totals live in fields, so a full page returns
' with HasMorePages set and the next page resumes the same reader. Each property ends with a
' rents, expenses and profit/loss block, and the next property starts on a new page with its own
' table-of-contents entry.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Data.OleDb
''' <summary>
''' The evF8 event raised by ifReports is handled at the bottom of the class to open the preview.
''' </summary>
Public Class frmReportMonthlyProfitLoss
    Inherits ifReports
    'please note that these definitions need to be in the order in which they appear in the database
    'the enumeration will be used as an index
    Public Enum qryMonthlyProfit
        ''' <summary>
        ''' Section 0 reads rows through this layout for both the ProfitMonthly and ProfitByDate
        ''' queries, so both must return columns in this order.
        ''' </summary>
        Prop
        Unit
        PaidDate
        Tenant
        Amount
    End Enum
    ''' <summary>
    ''' Section 2 uses this layout for both SummaryIncome and SummaryIncomeByDate.
    ''' </summary>
    Public Enum qryMonthlySummaryIncome
        Prop
        Unit
        Amount
    End Enum
    Public Enum qryMonthlyExpense
        Prop
        Description
        Amount
        ExpenseDate
        PaidTo
        ForWhat
    End Enum
    Public Enum qryMonthlySummaryExpenses
        Prop
        Description
        Amount
    End Enum
    ''' <summary>
    ''' Position within chlstProperty.CheckedIndices of the property being printed; -1 before the
    ''' first property is loaded.
    ''' </summary>
    Private chlstIdx As Short
    ''' <summary>
    ''' Current report section: 0 income detail, 1 expense detail, 2 income summary, 3 expense
    ''' summary; BeginPrint sets 10 so the first increment is past 3.
    ''' </summary>
    Private chlstState As Byte
    Private dr As OleDbDataReader
    ''' <summary>
    ''' True once a section's totals are printed, telling GetNextState to advance; while False a new
    ''' page keeps reading the open reader.
    ''' </summary>
    Private flgGetNextState As Boolean
    ''' <summary>
    ''' Page number of the page being printed, recorded with each property's table-of-contents
    ''' entry.
    ''' </summary>
    Private PageSoFar As Integer
    Private WithEvents PreviewDoc As DocumentWithTOC
    Private Prt As New clsPrint
    ''' <summary>
    ''' Printed once after the property name on the first section heading, then cleared.
    ''' </summary>
    Private strAddress As String
    ''' <summary>
    ''' Category of the previous expense row, used to detect where one category ends and its
    ''' subtotal must print.
    ''' </summary>
    Private strLastCategory As String
    Private strKey As String 'to be used for totals
    Private strProperty As String
    Private strSection As String
    Private SubTotal As Double
    ''' <summary>
    ''' Total runs per section and is reset after each section's total line; TotalRent and
    ''' TotalExpenses keep the latest income and expense totals for the profit/loss block.
    ''' </summary>
    Private Total As Double, TotalExpenses As Double, TotalRent As Double

    Private Sub frmReportMonthlyProfitLoss_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ClickedFunctionText
        ' The connection opened here serves every query on this form and stays open until the
        ' Closing handler closes it.
        OleDbOpen()
        FixMonthYear(txtMonth, txtYear)
        LoadProperties(chlstProperty, False)
        chlstProperty.CheckOnClick = True

        'tooltips
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnPrint, "Click to send to the printer")
        ToolTip1.SetToolTip(btnPreview, "Click to show on the screen")
        ToolTip1.SetToolTip(btnSelectAll, "Click to Select All items")
        ToolTip1.SetToolTip(btnDeSelectAll, "Click to Deselect All items")
        ToolTip1.SetToolTip(txtYear, "Enter a Year")
        ToolTip1.SetToolTip(txtMonth, "Enter a Month")
        ToolTip1.SetToolTip(chlstProperty, "Click the checkbox to select an item for printing")
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub frm_Closing(ByVal sender As Object, _
                            ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        OleDbClose()
    End Sub
    Private Sub chlstProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chlstProperty.SelectedIndexChanged

        ' The panel is shown only while at least one property is checked.
        Panel1.Visible = chlstProperty.CheckedItems.Count > 0
    End Sub
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnSelectAll.Click, btnDeSelectAll.Click

        ' One handler serves both buttons; the sender's name decides whether every item is checked
        ' or cleared.
        SetClearChecks(CBool(sender.name = btnSelectAll.Name), chlstProperty, Panel1)
    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnPreview.Click

        PrintPreview()
    End Sub
    Private Sub PrintPreview()
        PageSoFar = 0
        ' A fresh document per run; its events are handled here because PreviewDoc is declared
        ' WithEvents.
        PreviewDoc = New DocumentWithTOC
        Dim fPrev As New ControlMethod()
        fPrev.Document = PreviewDoc
        Dim rVal As DialogResult = fPrev.ShowDialog()
        fPrev = Nothing
        PreviewDoc = Nothing
        ' OK prints a second, separate document, so BeginPrint reruns every query from the first
        ' property.
        If rVal = Windows.Forms.DialogResult.OK Then PrintToPaper()
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnPrint.Click

        PrintToPaper()
    End Sub
    Private Sub PrintToPaper()
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC
        PreviewDoc.Print()
        PreviewDoc = Nothing
    End Sub
    ''' <summary>
    ''' Moves to the next section or property and opens a reader for it, but only when the previous
    ''' section has finished.
    ''' </summary>
    Private Sub GetNextState()
        Dim sqlT As String
        Dim tblbldrOrderBy As New clsTableBuilderOrderBy
        Dim tblbldrSelect As New clsTableBuilderSelect
        Dim tblbldrWhere As New clsTableBuilderWhere
        ' On a continuation page the flag is still False, so the open reader is kept and printing
        ' resumes where the last page stopped.
        If Not flgGetNextState Then Exit Sub
        flgGetNextState = False
        ' No reader exists before the first property, so only later calls close the previous one.
        If chlstIdx <> -1 Then dr.Close()
        chlstState = CByte(chlstState + 1S)
        ' Passing section 3 moves to the next property: detail starts again at 0, summary at 2.
        ' From BeginPrint's 10, the increment gives 11, which loads checked item 0.
        If chlstState > 3 Then
            chlstState = CType(IIf(rbDetail.Checked, 0, 2), Byte)
            chlstIdx += 1S
            strProperty = CStr(chlstProperty.Items(chlstProperty.CheckedIndices(chlstIdx)))
            ' Properties only change at the start of a page, so PageSoFar is the page on which
            ' this property begins.
            PreviewDoc.AddTOCEntry(strProperty, 1, PageSoFar)
            'find the first address, to be printed after the property, seperated by a -
            With tblbldrSelect
                .AddField("FirstOfAddress")
                With tblbldrWhere
                    .StringLiteral("Property", strProperty, "=")
                End With
                sqlT = .ToString("qryFirstAddress") & tblbldrWhere.ToString()
                DbCmd.CommandText = sqlT
                strAddress = " - " & DbCmd.ExecuteScalar.ToString()
            End With
        End If
        'if summary only then we don't need to do the first part, which is the detail
        If rbSummary.Checked And chlstState < 2 Then chlstState = 2
        Select Case chlstState
            Case 0 'income detail
                If rbByDate.Checked Then
                    tblbldrOrderBy.AddField("Unit")
                    tblbldrOrderBy.AddField("PaidDate")
                    sqlT = BuildMonthly("ProfitByDate", "PaidDate") & tblbldrOrderBy.ToString()
                Else
                    tblbldrOrderBy.AddField("Property")
                    tblbldrOrderBy.AddField("Unit")
                    tblbldrOrderBy.AddField("Amount desc")
                    sqlT = BuildMonthly("ProfitMonthly") & tblbldrOrderBy.ToString()
                End If
            Case 1 'expenses
                strLastCategory = String.Empty
                SubTotal = 0.0
                ' Section 1 filters on the month and year of ExpenseDate. Its subtotals rely on
                ' rows of one category arriving together.
                sqlT = BuildMonthly("Expenses", "ExpenseDate")
            Case 2  'income summary
                If rbByDate.Checked Then
                    sqlT = BuildMonthly("SummaryIncomeByDate")
                Else
                    sqlT = BuildMonthly("SummaryIncome")
                End If
            Case 3  'expenses summary
                sqlT = BuildMonthly("SummaryExpenses")
        End Select

        DbCmd.CommandText = sqlT
        dr = DbCmd.ExecuteReader()
    End Sub
    ''' <summary>
    ''' The first argument names the query as "qryMonthly" plus that text. A second argument names a
    ''' date column whose Month and Year must equal the entered month and year, for example
    ''' ("Expenses", "ExpenseDate"). With one argument only the property filter is added here.
    ''' </summary>
    Private Function BuildMonthly(ByVal ParamArray InBuf() As String) As String
        Dim tblbldrSelect As New clsTableBuilderSelect
        Dim tblbldrWhere As New clsTableBuilderWhere
        With tblbldrSelect
            .AddField("*")
            With tblbldrWhere
                .StringLiteral("Property", strProperty, "=")
                If InBuf.Length = 2 Then
                    '"For Month.."
                    .NumberLiteral("Month(" & InBuf(1) & ")", txtMonth.Text, "=")
                    '"Year ... "
                    .NumberLiteral("Year(" & InBuf(1) & ")", txtYear.Text, "=")
                End If
            End With
            BuildMonthly = .ToString("qryMonthly" & InBuf(0)) & tblbldrWhere.ToString()
        End With
    End Function
    Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) _
            Handles PreviewDoc.PrintPage

        Dim strOutBuf As String
        Dim headingBuf(), expHeadingBuf() As String
        Dim headingSize(), expHeadingSize() As Short
        Dim dblAmount As Double
        Dim strCategory, strDescription, strAmountPaid, strPaidDate, strTenant As String
        Dim strUnit, strExpenseDate, strPaidTo, strForWhat As String
        Dim rowSize5(), rowSize3() As Short
        Dim rowBuf2() As String
        Dim rowSize2() As Short
        Dim arrBuf(), rowBuf4(), rowBuf3(), rowBuf5() As String

        ' Every page, including continuation pages, reprints the title and the month/year line.
        PageSoFar += 1
        Prt.e = e
        Prt.PrintTitle(PrintCompanyName, Me.Text, 220)
        ' The month is padded to two digits, so month "3" prints as "03/" followed by the year and
        ' the chosen order.
        strOutBuf = txtMonth.Text.PadLeft(2, "0"c) & "/" & txtYear.Text & ", " & IIf(rbMonthly.Checked, rbMonthly.Text, rbByDate.Text)
        Prt.PrintString(strOutBuf, 290S)
        Prt.PrintString(CStr(IIf(rbSummary.Checked, rbSummary.Text, rbDetail.Text) & " Report"), 600S)

        Prt.PrintRunOn() 'no newline, continue on next line (for next print)

' The code jumps back here after each finished section that is not the property's last, so several
' sections can share one page.
MyLoop:
        GetNextState()
        'heading for income
        headingBuf = New String() {"Property/Unit", "Date", "Tenant", "Amount".PadLeft(10)}
        headingSize = New Short() {0, 150, 300, 550}
        'heading for expense
        expHeadingBuf = New String() {"Category", "Amount", "Date", "Paid To", "For What"}
        expHeadingSize = New Short() {0S, 220S, 300S, 450S, 600S}
        rowSize5 = New Short() {0, 250S}
        rowSize3 = New Short() {0, 250S}

        ' Headings are chosen by section and are printed again on a continuation page of the same
        ' section.
        Select Case chlstState
            Case 0 'income detail
                Prt.PrintHeading(headingBuf, headingSize)
                Prt.PrintActualLine()
                strSection = String.Empty
                strKey = "[income] "
            Case 1 'expense detail
                Prt.NextYpos()
                Prt.NextYpos()
                Prt.PrintHeading(expHeadingBuf, expHeadingSize)
                Prt.PrintActualLine()
                ' The heading was printed with the amount column at 220; rows, subtotals and the
                ' section total then use 200.
                expHeadingSize(1) = 200S
                strKey = "[expenses] "
                '------------------------------------------------
                'Summary Data
                '------------------------------------------------
            Case 2 'income summary
                Prt.NextYpos()
                Prt.PrintActualLine()
                strSection = CStr(IIf(rbSummary.Checked, String.Empty, "SUMMARY "))
                strKey = "[income] "
            Case 3 'expense summary
                Prt.NextYpos()
                strKey = "[expenses] "
        End Select
        Prt.NextYpos()
        ' The address is cleared after use, so only the property's first section heading shows it.
        Prt.PrintRow(lblBold.Font, strSection & strKey & strProperty & strAddress, 0)
        strAddress = String.Empty
        Prt.NextYpos()

        ' These two-cell buffers are reused for category subtotals, section totals and the final
        ' profit/loss lines.
        ReDim rowBuf2(1), rowSize2(1)
        Do While dr.Read
            Select Case chlstState
                Case 0 'income detail print
                    strUnit = dr(qryMonthlyProfit.Unit).ToString
                    strPaidDate = dr(qryMonthlyProfit.PaidDate).ToString
                    strTenant = dr(qryMonthlyProfit.Tenant).ToString
                    strAmountPaid = dr(qryMonthlyProfit.Amount).ToString
                    dblAmount = Val(strAmountPaid)
                    arrBuf = New String() {strUnit.PadLeft(10), FmtDate(strPaidDate), strTenant, FmtDollar(strAmountPaid).PadLeft(10)}
                    Prt.PrintRowBuf(lblReg.Font, arrBuf, headingSize)
                    ' Income detail adds only positive amounts to the total, while income summary
                    ' adds every amount.
                    If dblAmount > 0.0 Then Total += dblAmount
                Case 1 'expense print
                    strCategory = dr(qryMonthlyExpense.Description).ToString()
                    strAmountPaid = dr(qryMonthlyExpense.Amount).ToString
                    dblAmount = Val(strAmountPaid)
                    strExpenseDate = dr(qryMonthlyExpense.ExpenseDate).ToString()
                    strPaidTo = StringLimit(dr(qryMonthlyExpense.PaidTo).ToString(), 17)
                    strForWhat = dr(qryMonthlyExpense.ForWhat).ToString()
                    ' Categories A, A, B print as A, blank, then a subtotal line for both A
                    ' amounts before B. The first row prints no subtotal because the previous
                    ' category is empty.
                    If strCategory = strLastCategory Then
                        strCategory = String.Empty
                    Else
                        If strLastCategory.Length() <> 0 Then
                            rowSize2(0) = 0 : rowSize2(1) = expHeadingSize(1)
                            rowBuf2(0) = "subTotal:" : rowBuf2(1) = FmtDollar(SubTotal).PadLeft(10)
                            Prt.PrintRowBuf(lblBold.Font, rowBuf2, rowSize2)
                            Prt.NextYpos()
                            SubTotal = 0.0
                        End If
                        strLastCategory = strCategory
                    End If

                    rowBuf4 = New String() {strCategory, FmtDollar(strAmountPaid).PadLeft(10), FmtDate(strExpenseDate), strPaidTo, strForWhat}
                    Prt.PrintRowBuf(lblReg.Font, rowBuf4, expHeadingSize)
                    SubTotal += dblAmount
                    Total += dblAmount
                Case 2  'income summary
                    strUnit = dr(qryMonthlySummaryIncome.Unit).ToString()
                    strAmountPaid = dr(qryMonthlySummaryIncome.Amount).ToString()
                    rowBuf3 = New String() {strUnit.PadLeft(10), FmtDollar(strAmountPaid).PadLeft(10)}
                    Prt.PrintRowBuf(lblReg.Font, rowBuf3, rowSize3)
                    Total += Val(strAmountPaid)
                Case 3 'expense summary print
                    strDescription = dr(qryMonthlySummaryExpenses.Description).ToString()
                    strAmountPaid = dr(qryMonthlySummaryExpenses.Amount).ToString()
                    rowBuf5 = New String() {strDescription.PadLeft(25), FmtDollar(strAmountPaid).PadLeft(10)}
                    Prt.PrintRowBuf(lblReg.Font, rowBuf5, rowSize5)
                    Total += Val(strAmountPaid)
            End Select
            ' The row just read is already printed, so ending the page here loses nothing. The
            ' page ends once another regular line would reach the bottom margin.
            If Prt.Ypos + lblReg.Font.GetHeight(e.Graphics) >= e.MarginBounds.Height + e.MarginBounds.Top Then
                e.HasMorePages = True
                Exit Sub
            End If
        Loop

        'Print the totals
        rowSize2(0) = 0
        ' The total's amount column lines up with the amount column of the section just printed.
        rowBuf2(0) = "Total:" : rowBuf2(1) = FmtDollar(Total).PadLeft(10)
        Select Case chlstState
            Case 0
                rowSize2(1) = headingSize(3)
                ' Sections 0 and 2 both store into TotalRent, and sections 1 and 3 both store into
                ' TotalExpenses.
                TotalRent = Total
            Case 1
                rowSize2(1) = expHeadingSize(1)
                TotalExpenses = Total
                ' The last category has no next one to print its subtotal, so it comes here.
                If strLastCategory.Length() <> 0 Then
                    Prt.PrintRowBuf(lblBold.Font, New String() {"subTotal:", FmtDollar(SubTotal).PadLeft(10)}, rowSize2)
                    Prt.NextYpos()
                End If
            Case 2
                rowSize2(1) = rowSize3(1)
                TotalRent = Total
            Case 3
                rowSize2(1) = rowSize5(1)
                TotalExpenses = Total
        End Select

        Prt.PrintRowBuf(lblBold.Font, rowBuf2, rowSize2)
        Total = 0.0
        ' Marks the section finished, so the next GetNextState call opens the following section or
        ' property.
        flgGetNextState = True
        ' Summary loops from section 2 into 3, and detail loops from 0 into 1. After the
        ' property's last section it falls through to the profit/loss block.
        If (rbSummary.Checked And chlstState < 3) Or (rbDetail.Checked And chlstState < 1) Then GoTo MyLoop
        'at end print difference between rents and expenses
        chlstState = 3
        ' The final block is printed in its own pair of columns, and the short line separates the
        ' two totals from the difference.
        rowSize2(0) = 350S : rowSize2(1) = 500S
        rowBuf2(0) = "Rents:" : rowBuf2(1) = FmtDollar(TotalRent).PadLeft(15)
        Prt.NextYpos()
        Prt.PrintRowBuf(lblBold.Font, rowBuf2, rowSize2)
        rowBuf2(0) = "Expenses:" : rowBuf2(1) = FmtDollar(TotalExpenses).PadLeft(15)
        Prt.PrintRowBuf(lblBold.Font, rowBuf2, rowSize2)
        Prt.PrintShortLine(350S, 675S)
        'profit/loss
        rowBuf2(0) = "Profit/Loss Total:" : rowBuf2(1) = FmtDollar(TotalRent - TotalExpenses).PadLeft(15)
        Prt.PrintRowBuf(lblBold.Font, rowBuf2, rowSize2)
        ' Another page is requested only while checked properties remain, so every property after
        ' the first starts on a fresh page.
        e.HasMorePages = (chlstIdx < chlstProperty.CheckedIndices.Count - 1)
    End Sub
    Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) _
            Handles PreviewDoc.BeginPrint

        ' chlstIdx -1 and chlstState 10 make the first GetNextState load checked item 0 without
        ' closing any reader.
        chlstIdx = -1 : chlstState = 10 : flgGetNextState = True
        Total = 0
        ' The month and year text are joined unpadded into a single command parameter.
        AddParameter("pPaidFor", Me.txtMonth.Text & Me.txtYear.Text)
    End Sub

    Private Sub PreviewDoc_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs) _
            Handles PreviewDoc.EndPrint
        ' The last section's reader is still open when printing ends. Clearing the parameters lets
        ' the next run add pPaidFor again.
        dr.Close()
        DbCmd.Parameters.Clear()
    End Sub

    Private Sub frmReportMonthlyProfitLoss_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help for this report's menu entry.
        If e.KeyCode = Keys.F1 Then DoF1(frmMenuInd.MenuItemIndexes.Forms, frmMenuInd.FormNames.ReportMonthlyProfitAndLoss)
    End Sub
    '-------------------------------------------------------------------------------------
    'F8 override from ifReports
    '-------------------------------------------------------------------------------------
    Private Sub frmReportMonthlyProfitLoss_evF8() Handles MyClass.evF8
        ' F8 gives the same preview as the Preview button.
        PrintPreview()
    End Sub
End Class
