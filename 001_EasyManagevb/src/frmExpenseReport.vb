' Builds and prints the expense report, with property, category, payee, check number and
' date-range filters and a choice of detailed or summary output. Printing runs through a
' DocumentWithTOC. BeginPrint calls PrintPrep, which builds the SQL with the table-builder
' classes, fills ds and zeroes the running state. Each PrintPage call then prints rows from dsIdx
' until the page is full. The module variables carry the row cursor, group keys and totals from
' one page to the next, so PrintPrep must run before the first page of every print pass.
#Region "Imports"

Imports System.Data.OleDb
Imports EasyManage.vb.modCommon

#End Region

Public Class frmExpenseReport
    Inherits ifReports

#Region "Module Variables"

    ''' <summary>
    ''' Rows fetched by PrintPrep; dsIdx is the next row to print and persists between PrintPage
    ''' calls, so each page resumes where the previous one stopped.
    ''' </summary>
    Dim ds As DataSet
    Dim dsIdx As Integer
    Dim flgDateFrom As Boolean
    ''' <summary>
    ''' Last group key, which is column 1 of the row plus a trailing space; an empty value still
    ''' gives " ", which differs from the initial "", so the first row always opens a group.
    ''' </summary>
    Dim LastPropertyCategory As String
    Dim PageSoFar As Integer
    ''' <summary>
    ''' Declared WithEvents so the BeginPrint and PrintPage handlers below fire; a new one is
    ''' created for each print or preview and released afterwards.
    ''' </summary>
    Dim WithEvents PreviewDoc As DocumentWithTOC
    Dim Prt As New clsPrint
    Dim AmountPad As Short
    Dim GrandTotal As Double
    Dim LastDescription As String
    Dim LastTOCproperty As String
    Dim PropertyTotal As Double
    Dim SubTotal As Double

#End Region

#Region "Form Variables"

    ''' <summary>
    ''' Column ordinals for indexing rows. The summary select list is Property, Address,
    ''' Description, sum(Amount), Category, so Description (2) and Amount (3) still line up; the
    ''' other members are read only in details mode.
    ''' </summary>
    Enum ExpenseReport
        PropertyName
        Address
        Description
        Amount
        enDate
        PaidTo
        ForWhat
        Category
        CheckNr
    End Enum

#End Region

#Region "Form Load"

    Private Sub frmExpenseReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = modSettings.ClickedFunctionText
        ' Puts the Enter button on the same row as Exit.
        btnEnter.Top = btnExit.Top

        OleDbOpen()

        LoadProperties(cmboProperty, True)
        LoadCategories(cmboCategory, True)

        ' Default range runs from the first day of the current year to today; "/" in the format
        ' becomes the culture's date separator.
        ucDateTo.strDate = Now.ToShortDateString
        ucDateFrom.strDate = Format(Now, "01/01/yyyy")

        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnPrint, "Click to send to the printer")
        ToolTip1.SetToolTip(btnPreview, "Click to show on the screen")
    End Sub

#End Region
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' Enter acts like Tab and moves focus to the next control.
        SendKeys.Send("{tab}")
    End Sub

    ''' <summary>
    ''' Runs from BeginPrint, so every print pass re-runs the query and starts with fresh totals.
    ''' </summary>
    Private Sub PrintPrep()

        Dim ExpSelect As String
        Dim daExpenseReport As OleDbDataAdapter
        Dim GroupBy As New clsTableBuilderGroupBy
        Dim OrderBy As New clsTableBuilderOrderBy
        Dim Select1 As New clsTableBuilderSelect
        Dim TBWhere As New clsTableBuilderWhere

        'build the where clause
        If cmboProperty.SelectedIndex > 0 Then
            ' Index 0 in either combo leaves that field unfiltered.
            TBWhere.StringLiteral("Property", cmboProperty.Text, "=")
        End If

        If cmboCategory.SelectedIndex > 0 Then
            TBWhere.StringLiteral("Category", GetCategoryFrom(cmboCategory.Text), "=")
        End If

        If txtPaidTo.Text.Length > 0 Then
            ' Paid To matches anywhere in the text, while the check number matches as a prefix.
            TBWhere.StringLiteral("PaidTo", LikeWildBoth(txtPaidTo.Text), " Like ")
        End If

        If txtCheckNr.Text.Length > 0 Then
            TBWhere.StringLiteral("CheckNr", LikeWildRight(txtCheckNr.Text), " Like ")
        End If

        ' Both ends of the date range are inclusive.
        TBWhere.DateLiteral("ExpenseDate", ucDateFrom.strDate, ">=")
        TBWhere.DateLiteral("ExpenseDate", ucDateTo.strDate, "<=")

        If rbDetails.Checked Then
            Select1.AddField("*")
            ExpSelect = Select1.ToString("qryExpenseReport") & TBWhere.ToString

        Else    'for summary
            ' Summary sums Amount per property, address, description and category, ordered by
            ' property then category.
            Select1.AddField("Property")
            Select1.AddField("Address")
            Select1.AddField("Description")
            Select1.AddField("sum(Amount)")
            Select1.AddField("Category")
            GroupBy.AddField("Property")
            GroupBy.AddField("Address")
            GroupBy.AddField("Description")
            GroupBy.AddField("Category")

            OrderBy.AddField("Property")
            OrderBy.AddField("Category")

            ExpSelect = Select1.ToString("qryExpenseReport") & TBWhere.ToString & GroupBy.ToString & OrderBy.ToString

        End If

        'set up the dataadapter 
        DbCmd.CommandText = ExpSelect
        daExpenseReport = New OleDbDataAdapter
        ds = New DataSet 'fill the datasource
        daExpenseReport.SelectCommand = DbCmd
        daExpenseReport.Fill(ds)
        ' Without this reset, a second pass (a preview followed by a print) would start with dsIdx
        ' at the end and print no rows.
        dsIdx = 0
        LastPropertyCategory = ""
        LastDescription = ""
        LastTOCproperty = ""
        GrandTotal = 0
        SubTotal = 0
        PropertyTotal = 0

        AmountPad = IIf(rbDetails.Checked, 10, 20)
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' A true result means the dates need correcting, so nothing is printed.
        If TryAgainDateBuf(False, ucDateFrom, ucDateTo) Then
            Return
        End If

        PrintToPaper()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        PrintPreview()
    End Sub
    Private Sub PrintPreview()
        If TryAgainDateBuf(False, ucDateFrom, ucDateTo) Then
            Return
        End If

        ' The page counter feeds the page numbers in the table of contents, so it restarts with
        ' each document.
        PageSoFar = 0

        PreviewDoc = New DocumentWithTOC
        Dim prtPreview As New ControlMethod
        prtPreview.LandscapeFlag = True ' preview printdocument object

        prtPreview.Document = PreviewDoc
        Dim rtnVal As System.Windows.Forms.DialogResult = prtPreview.ShowDialog
        prtPreview = Nothing
        PreviewDoc = Nothing

        ' OK prints to paper as a new pass, which re-runs BeginPrint and therefore the query.
        If rtnVal = Windows.Forms.DialogResult.OK Then PrintToPaper()


    End Sub

    Private Sub PrintToPaper()
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC

        PreviewDoc.DefaultPageSettings.Landscape = True
        PreviewDoc.Print() 'perform the document print through the BeginPrint and PrintPage handlers
        PreviewDoc = Nothing
    End Sub
    Private Sub frmExpenseReport_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        OleDbClose()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub frmExpenseReport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar.Equals(Keys.S) Then
            rbSummary.Focus()
        End If

        If e.KeyChar.Equals(Keys.D) Then
            rbDetails.Focus()
        End If
    End Sub

    Private Sub frmExpenseReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            modDoF1.DoF1("2", 2)
        End If
    End Sub

#Region "PrintDoc methods"

    Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.BeginPrint
        PrintPrep()


    End Sub

    '================================================================
    Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PreviewDoc.PrintPage
        'prints report for one page
        Dim Amount As Single, TempStr As String, DescrStr As String, Category As String
        Dim ForWhat As String
        Dim DatasetRow As DataRow
        Dim CurrentProperty As String
        Dim flgMorePages As Boolean = False
        '===========================================================

        PageSoFar += 1
        ' The print helper draws on this page's graphics, so it must be handed the new event args
        ' on every page.
        Prt.e = e
        Prt.PrintTitle(PrintCompanyName, Me.Text, 423)

        Prt.PrintString(GetFromTo(ucDateFrom.strDate, ucDateTo.strDate), 430)

        'for summary
        Prt.PrintRunOn()

        Dim Heading As String() = {"Property - Address", "Amount", "Date", "Check#", "Paid To", "For What"}

        'the tab list for the spreadsheet
        Dim Tabs() As Short = {0, 190, 280, 360, 445, 700}
        'define tabs
        ' property - address   description
        ' amount   date       check nr      paid to             for what
        ' for summary
        If rbSummary.Checked Then
            ' Summary keeps only the first two headings, and the Amount heading tab moves from 190
            ' to 280 to sit over the summary amount column at 320.
            ReDim Preserve Heading(1)
            Tabs(1) += 90
        End If

        Prt.PrintHeading(Heading, Tabs)
        Prt.PrintActualLine()

        Do While dsIdx < ds.Tables(0).Rows.Count
            DatasetRow = ds.Tables(0).Rows(dsIdx)

            CurrentProperty = DatasetRow(0).ToString
            ' update the Index Page(s)
            If LastTOCproperty <> CurrentProperty Then
                LastTOCproperty = CurrentProperty
                PreviewDoc.AddTOCEntry(CurrentProperty, 1, PageSoFar)
            End If

            'print totals & property when they change
            If LastPropertyCategory <> DatasetRow(1).ToString & " " Then     'see if we have a property only change ...
                ' On the first group there is nothing to total yet.
                If LastPropertyCategory.Length > 0 Then     'print totals for the property
                    PrintTotals("subTotal", SubTotal, True)
                    If rbSummary.Checked And rbYes.Checked Then
                        'need 1 line per property or category change
                        LastPropertyCategory = String.Empty
                        flgMorePages = True
                        Exit Do
                    End If
                End If
                Prt.NextYpos() 'for summary
                Prt.NextYpos() 'paranoia
                Prt.PrintRow(Prt.GetBoldFont, CurrentProperty & " - " & DatasetRow(1).ToString, 0)
                ' Clearing this makes the group's first description print and keeps a description
                ' subtotal from following the group subtotal.
                LastDescription = ""
                If rbSummary.Checked Then Prt.NextYpos() 'for summary
            End If

            LastPropertyCategory = DatasetRow(1).ToString & " " 'hacked up to make it change on Category only
            ' in the case of summary W/O pages then only "new" entires are shown
            DescrStr = DatasetRow(ExpenseReport.Description)

            ' A repeated description is blanked so that only its first row shows it.
            If LastDescription <> DescrStr Then
                'print subtotal and reset if not first time
                If LastDescription.Length > 0 And rbDetails.Checked Then PrintTotals("subTotal", SubTotal, False)
                LastDescription = DescrStr

                If rbDetails.Checked Then Prt.NextYpos()
            Else
                DescrStr = ""
            End If

            ' Padding before cutting means short text never throws; "Repairs" becomes 20
            ' characters, and a 25-character description is cut to 20.
            DescrStr = DescrStr.PadRight(30).Substring(0, 20)
            ' Val gives 0 for an empty or non-numeric value.
            Amount = Val(DatasetRow(ExpenseReport.Amount).ToString)

            TempStr = FmtDollar(Amount)

            'if this is a summary then all on one line
            If rbDetails.Checked Then
                ForWhat = DatasetRow(ExpenseReport.PaidTo).ToString
                Category = DatasetRow(ExpenseReport.ForWhat).ToString
                Prt.PrintString(DescrStr, 0)

                Prt.PrintNumber(Prt.GetBoldFont, FmtDollar(Amount), 230, 2)

                'date
                Prt.PrintString(FmtDate(DatasetRow(ExpenseReport.enDate).ToString), 270)
                'paid to
                Prt.PrintString(DatasetRow(ExpenseReport.PaidTo).ToString, 445, 700)
                'for what
                Prt.PrintString(DatasetRow(ExpenseReport.ForWhat).ToString, 700)
                'check nr
                Prt.PrintString(DatasetRow(ExpenseReport.CheckNr).ToString, 360)
                Prt.NextYpos()
            Else
                'one line for summary
                Prt.PrintString(DescrStr, 0)
                Prt.PrintNumber(Prt.GetBoldFont, FmtDollar(Amount), 320, 2)
                Prt.NextYpos()
            End If
            ' Totals are added only after the row has printed, so a page break never counts a row
            ' twice.
            dsIdx += 1
            SubTotal += Amount
            PropertyTotal += Amount
            GrandTotal += Amount
            'now find out if we need to close the page out
            If Prt.Ypos + Prt.GetFontHeight >= e.MarginBounds.Height + 25 Then
                flgMorePages = True
                Exit Do
            End If

        Loop

        ' If the last row filled the page, the loop on the next page runs zero times and the final
        ' totals print there instead.
        If Not flgMorePages Then  'print totals in the last page footer
            PrintTotals("subTotal", SubTotal, True)
            Prt.NextYpos()
            PrintTotals("Grand Total", GrandTotal, False)

        End If

        e.HasMorePages = flgMorePages
    End Sub
    ''' <summary>
    ''' Total is ByRef As String. When a Double is passed, its value is copied back on return, so
    ''' setting it to 0 resets the caller's SubTotal or GrandTotal.
    ''' </summary>
    Private Sub PrintTotals(ByRef TotalType As String, ByRef Total As String, ByVal flgPropertyTotal As Boolean)
        'set up for accounting printing
        Dim pos As Short = 230
        If rbSummary.Checked Then pos = 320         'if just a summary then there is no description column

        'print property total if needed
        If flgPropertyTotal And cmboProperty.SelectedIndex = 0 And cmboCategory.SelectedIndex = 0 And rbDetails.Checked Then
            Prt.PrintString(Prt.GetBoldFont(), "Property Total", 500)
            Prt.PrintNumber(Prt.GetBoldFont, FmtDollar(PropertyTotal), 700, 2)
            PropertyTotal = 0
        End If

        Prt.PrintString(Prt.GetBoldFont, TotalType, 80)
        Prt.PrintNumber(Prt.GetBoldFont, FmtDollar(Total), pos, 2)
        Prt.NextYpos(Prt.GetBoldFont) ' get the bottom line
        Total = 0
    End Sub

#End Region

#Region "F8 handler"

    Private Sub frmExpenseReport_evF8() Handles Me.evF8
        PrintPreview()
    End Sub
#End Region

End Class
