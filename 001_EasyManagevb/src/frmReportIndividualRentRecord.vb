' Prints or previews a rent ledger for one property, and for one unit or all its units, over a
' date range. The selection handler fills in the property, unit and dates. Preview or Print then
' creates a DocumentWithTOC, whose BeginPrint runs the query and reads the first row ahead into
' pd. PrintPage draws buffered rows page by page, and EndPrint closes the reader and clears the
' command parameters. The reader, pd, the unit tracker and the running totals are all shared
' across the PrintPage calls of one print job.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class frmReportIndividualRentRecord

    ''' <summary>
    ''' Count, TotalCharge and TotalPayment are running totals for the current unit group; both
    ''' PrintTotals and BeginPrint reset them to zero.
    ''' </summary>
    Dim Count As Short
    Dim dr As OleDbDataReader
    Dim PageSoFar As Integer
    ''' <summary>
    ''' Holds the row already read ahead from dr; flgHasData False means the reader is exhausted.
    ''' </summary>
    Dim pd As PrintData 'use the structure
    ''' <summary>
    ''' Declared WithEvents so the BeginPrint, PrintPage and EndPrint handlers below fire; every
    ''' preview or print creates a new instance.
    ''' </summary>
    Dim WithEvents PreviewDoc As DocumentWithTOC
    Dim Prt As New clsPrint
    Dim strAddress As String
    ''' <summary>
    ''' Unit whose group header was last printed; BeginPrint empties it so no totals are printed
    ''' before the first group.
    ''' </summary>
    Dim strLastUnit As String
    Dim strProperty As String
    Dim strUnit As String
    Dim TotalCharge As Double
    Dim TotalPayment As Double

    Private Structure PrintData
        Dim flgHasData As Boolean
        Dim PaidDate As Date
        Dim Amount As Double
        Dim PaidBy As String
        Dim PastDue As Double
    End Structure

    Private Sub frmReportIndividualRentRecord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ClickedFunctionText
        OleDbOpen()
        NPU.Init(DbCmd, True, True, True)
        btnEnter.Top = btnExit.Top
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnPrint, "Click to send to the printer")
        ToolTip1.SetToolTip(btnPreview, "Click to show on the screen")
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        OleDbClose()
    End Sub

    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        SendKeys.Send("{tab}")
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        NPU.SearchKeys(e)
        If e.KeyCode = Keys.F1 Then
            DoF1(3, 6)
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        PrintPreview()
    End Sub

    Private Sub PrintPreview()
        If TryAgainDateBuf(False, ucDateFrom, ucDateTo) Then Exit Sub
        ' Resetting the page counter makes table-of-contents page numbers start at 1 for each job.
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC
        Dim PreviewForm As New ControlMethod
        PreviewForm.Document = PreviewDoc
        Dim Result As DialogResult = PreviewForm.ShowDialog()
        PreviewForm = Nothing
        ' Printing after an OK preview uses a fresh document, so BeginPrint runs the query again
        ' from the first row.
        PreviewDoc = Nothing
        If Result = Windows.Forms.DialogResult.OK Then
            PrintToPaper()
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If TryAgainDateBuf(False, ucDateFrom, ucDateTo) Then Exit Sub
        PrintToPaper()
    End Sub

    Private Sub PrintToPaper()
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC
        PreviewDoc.Print()
        PreviewDoc = Nothing
    End Sub

    Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PreviewDoc.PrintPage
        Dim CellText() As String = {"Date", "Charge", "Payment", "Past Due", "Tenant"}
        Dim CellX(4) As Short : CellX(0) = 10 : CellX(1) = 160 : CellX(2) = 300 : CellX(3) = 400 : CellX(4) = 550
        Dim Fnt10 As New Drawing.Font("Microsoft Sans Serif", 10)
        Dim Fnt7 As New Drawing.Font("Microsoft Sans Serif", 7)
        Dim FntBold As New Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim PaidByFont As Drawing.Font
        Dim flgNeedsNewPage As Boolean
        PageSoFar += 1
        Prt.e = e
        Prt.PrintTitle(PrintCompanyName, Me.Text, 225)
        Prt.PrintString(GetFromTo(ucDateFrom.strDate, ucDateTo.strDate), 250)
        Prt.PrintRunOn()
        ' strUnit already holds the unit of the buffered row, so the entry points to the unit
        ' about to be printed on this page.
        PreviewDoc.AddTOCEntry(strUnit, 1, PageSoFar)
        Prt.PrintHeading(CellText, CellX)
        Prt.PrintActualLine()
        Do While pd.flgHasData
            ' A unit change closes the previous group with its totals, then prints a header with
            ' the first row's past-due amount.
            If strUnit <> strLastUnit Then
                If strLastUnit.Length > 0 Then
                    PrintTotals(FntBold)
                End If
                strLastUnit = strUnit
                Prt.NextYpos(Fnt10)
                Prt.PrintNumber(FntBold, FmtDollar(pd.PastDue), 450, 2)
                Prt.PrintRow(FntBold, strProperty & " / " & strUnit & " - " & strAddress, 0)
                Prt.NextYpos(Fnt10)
            End If
            Prt.PrintString(Fnt10, FmtDate(pd.PaidDate), 0)
            Dim NewAmount As String = FmtDollar(pd.Amount)
            Dim x As Double
            ' An amount whose formatted text starts with a minus sign counts as a charge, drawn at
            ' x 200 with a 7-point PaidBy. Anything else, including zero, counts as a payment at x
            ' 350; for example -500 goes to TotalCharge and 500 goes to TotalPayment.
            If NewAmount.Substring(0, 1) = "-" Then
                x = 200
                TotalCharge += pd.Amount
                PaidByFont = Fnt7
            Else
                x = 350
                TotalPayment += pd.Amount
                PaidByFont = Fnt10
            End If
            Prt.PrintNumber(Fnt10, NewAmount, x, 2)
            Prt.PrintString(PaidByFont, pd.PaidBy, 550)
            Prt.NextYpos(Fnt10)
            Count += 1
            ' Reads the next row ahead, so the unit check at the top of the next pass sees the new
            ' unit.
            FillPrintData()
            If pd.flgHasData = False Then Exit Do
            ' The page breaks once another 10-point line would cross the bottom margin; the row
            ' already buffered prints first on the next page.
            If Prt.Ypos + Fnt10.GetHeight(e.Graphics) >= e.MarginBounds.Height + e.MarginBounds.Top Then
                flgNeedsNewPage = True
                Exit Do
            End If
        Loop
        ' Totals for the last group print only on the final page; after a page break they carry
        ' over and keep accumulating.
        If flgNeedsNewPage = False Then
            PrintTotals(FntBold)
        End If
        e.HasMorePages = flgNeedsNewPage
        Fnt10.Dispose() : Fnt7.Dispose() : FntBold.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the item count and both totals, then zeroes them so each unit group reports only its
    ''' own rows.
    ''' </summary>
    Private Sub PrintTotals(ByVal fnt As Font)
        Prt.NextYpos()
        Prt.PrintString(fnt, Count & " Items", 0)
        Prt.PrintString(fnt, "Totals", 550)
        Prt.PrintNumber(fnt, FmtDollar(TotalCharge), 200, 2)
        Prt.PrintNumber(fnt, FmtDollar(TotalPayment), 350, 2)
        Prt.NextYpos()
        Prt.NextYpos()
        Count = 0 : TotalCharge = 0 : TotalPayment = 0
    End Sub

    Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.BeginPrint
        Dim strSQL As String
        Dim OrderBy As New clsTableBuilderOrderBy
        Dim s1 As New clsTableBuilderSelect
        Dim s2 As New clsTableBuilderSelect
        Dim w1 As New clsTableBuilderWhere
        Dim w2 As New clsTableBuilderWhere

        ' EndPrint clears these parameters, so each job adds them afresh without piling up
        ' duplicates.
        AddParameter("pStartDate", ucDateFrom.strDate)
        AddParameter("pEndDate", ucDateTo.strDate)
        AddParameter("pProperty", strProperty)

        'get the Address of the property
        s1.AddField("Address")
        w1.StringLiteral("Property", strProperty, "=")
        strSQL = s1.ToString("tblPropertyUnits") & w1.ToString
        DbCmd.CommandText = strSQL
        ' ExecuteScalar returns Nothing when no row matches, and calling ToString on it throws, so
        ' the address falls back to "???".
        Try
            strAddress = DbCmd.ExecuteScalar.ToString
        Catch ex As Exception
            strAddress = "???"
        End Try

        'now get the data for the property
        s2.AddField("*")
        ' When IfAnyTenantName is False, every unit is listed, sorted by unit; otherwise only
        ' strUnit is selected. Both cases then sort by PaidDate.
        If NPU.IfAnyTenantName = False Then
            OrderBy.AddField("Unit")
        Else
            w2.StringLiteral("Unit", strUnit, "=")
        End If
        OrderBy.AddField("PaidDate")
        If rbCurrent.Checked Then
            strSQL = "qryIndividualRentIn"
        ElseIf rbMovedOut.Checked Then
            strSQL = "qryIndividualRentOut"
        Else
            strSQL = "qryIndividualRentBoth"
        End If
        DbCmd.CommandText = s2.ToString(strSQL) & w2.ToString & OrderBy.ToString
        dr = DbCmd.ExecuteReader
        ' Primes the read-ahead buffer before the first PrintPage call; the totals and unit
        ' tracker are reset just after.
        FillPrintData()
        Count = 0 : TotalCharge = 0 : TotalPayment = 0
        strLastUnit = ""
    End Sub

    Private Sub PreviewDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.EndPrint
        dr.Close()
        DbCmd.Parameters.Clear()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button losing and the button gaining the check, so only the
    ''' checked one updates the moved status.
    ''' </summary>
    Private Sub rbCurrent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMovedOut.CheckedChanged, rbCurrent.CheckedChanged, rbCurrentAndMovedOut.CheckedChanged
        Dim RB As RadioButton = DirectCast(sender, RadioButton)
        If RB.Checked Then
            NPU.SetMovedStatus = RB.Tag
            NPU.RefreshDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Relies on the query's column order: 0 date, 1 amount, 2 paid by, 3 unit, 4 past due. Val
    ''' turns a non-numeric amount into 0.
    ''' </summary>
    Private Sub FillPrintData()
        pd.flgHasData = dr.Read
        If pd.flgHasData = False Then Exit Sub
        pd.PaidDate = FmtDate(dr.Item(0).ToString)
        pd.Amount = Val(dr.Item(1).ToString)
        pd.PaidBy = dr.Item(2).ToString
        strUnit = dr.Item(3).ToString
        pd.PastDue = Val(dr.Item(4).ToString)
    End Sub

    Private Sub NPU_DisplayChanged(ByVal item As String) Handles NPU.DisplayChanged
        Dim Ch() As String, flgEnable As Boolean
        ' item is a comma-space separated list: field 0 is the property, 1 the unit, and 4 and 5
        ' the start and end dates.
        If item.Length > 0 Then
            Ch = Split(item, ", ")
            ucDateFrom.strDate = Ch(4)
            ucDateTo.strDate = Ch(5)
            strProperty = Ch(0)
            strUnit = Ch(1)
            flgEnable = True
        Else
            ' An empty selection blanks and disables the dates and hides the options panel.
            ucDateFrom.strDate = "" : ucDateTo.strDate = ""
            flgEnable = False
        End If
        ucDateFrom.Enabled = flgEnable
        ucDateTo.Enabled = flgEnable
        Panel1.Visible = flgEnable
        lblDoubleClick.Visible = (item.Length > 0)
    End Sub

    ''' <summary>
    ''' F8 gives the same preview as the Preview button, including the date check.
    ''' </summary>
    Private Sub frmReportIndividualRentRecord_evF8() Handles Me.evF8
        PrintPreview()
    End Sub
End Class
