' Builds a landscape annual profit-and-loss report, one page per checked entry in a property list,
' either previewed on screen or sent straight to the printer. Each page reads monthly income from
' a yearly income query and per-category expenses from a yearly expense crosstab. It prints them
' in thirteen columns (twelve months plus a total), then prints total expenses and profit/loss.
' The checked-list position, the page counter and the shared command's parameters are form-level
' state that the print handlers advance page by page. The connection is opened on load and closed
' when the form closes.
Imports System.Data.OleDb
Imports EasyMC
Imports System.ComponentModel

Public Class frmReportAnnualProfitLoss

   Private Const conTotalSelectedProperties As String = "<Total Selected Properties>"
   Private Const conTruncateDescription As Int32 = 12

   ''' <summary>
   ''' Position within the checked items of the entry printed on the current page; reset in
   ''' BeginPrint and advanced once per page.
   ''' </summary>
   Private IdxChkLst As Int16
   ''' <summary>
   ''' Running page number used for table-of-contents entries; reset to 0 before every preview or
   ''' print run.
   ''' </summary>
   Private PageSoFar As Integer
   ''' <summary>
   ''' WithEvents, so a freshly assigned document fires BeginPrint and PrintPage into this form's
   ''' handlers.
   ''' </summary>
   Private WithEvents PreviewDoc As DocumentWithTOC
   Private Prt As clsPrint = New clsPrint
   Private Const conAdd = 71
   Private Const conBase = 125
   Private Const conX0 As Integer = 125
   Private Const conX1 As Integer = 196
   Private Const conX2 As Integer = 267
   Private Const conX3 As Integer = 338
   Private Const conX4 As Integer = 409
   Private Const conX5 As Integer = 480
   Private Const conX6 As Integer = 551
   Private Const conX7 As Integer = 622
   Private Const conX8 As Integer = 693
   Private Const conX9 As Integer = 764
   Private Const conX10 As Integer = 835
   Private Const conX11 As Integer = 906
   Private Const conX12 As Integer = 987
   ''' <summary>
   ''' X positions of the thirteen columns, spaced 71 apart from 125 except the last (987). Index 12
   ''' is the Total column, so index ranges 0 to 12 line up with conTruncateDescription.
   ''' </summary>
   Private Xpos() As Short = {conX0, conX1, conX2, conX3, conX4, conX5, conX6, _
                               conX7, conX8, conX9, conX10, conX11, conX12}

   Private Sub frmReportAnnualProfitLoss_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Text = ClickedFunctionText
      OleDbOpen()
      txtYear.Text = Now.Year
      LoadProperties(chlstProperty, False)
      chlstProperty.CheckOnClick = True
      ' The totals entry is appended after the properties, so it is the last item. CheckedIndices
      ' come back in ascending order, so its page always prints last.
      chlstProperty.Items.Add(conTotalSelectedProperties)
      ToolTip1.SetToolTip(Me.btnExit, "Click to Exit this form")
      ToolTip1.SetToolTip(Me.btnPrint, "Click to send to the printer")
      ToolTip1.SetToolTip(Me.btnPreview, "Click to show on the screen")
      ToolTip1.SetToolTip(Me.btnSelectAll, "Click to Select All items")
      ToolTip1.SetToolTip(Me.btnDeSelectAll, "Click to Deselect All items")
      ToolTip1.SetToolTip(Me.txtYear, "Enter a Year")
      ToolTip1.SetToolTip(Me.chlstProperty, "Click the checkbox to select an item for printing")
   End Sub

   Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
      Me.Close()
   End Sub

   Private Sub frm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
      OleDbClose()
   End Sub

   Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.BeginPrint
      ' Restarts at the first checked entry for every new print job, including a print that
      ' follows a preview.
      IdxChkLst = 0
   End Sub

   Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PreviewDoc.PrintPage
      '
      'Print a line for every property AND a totals line for all properties - with a page break after every property line
      '   (except the last)
      '
      Dim FntTxt10 As Font = New Font("Microsoft Sans Serif", 9)
      Dim MsgUnits As String
      Dim ExpenseTotal(12) As Double
      Dim YearToDate(12) As Double
      Dim QryPad As String
      Dim IncomeCategory(12) As Double
      Dim MsgBuf As Double
      Dim ColIdx As Short
      Dim Category As String
      Dim DataRdr As OleDb.OleDbDataReader
      Dim ColArray As String()
      Dim Tlimit As Short

      ColArray = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", _
                    "Dec", "Total"}

      Dim FntTxt10Bold As Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold Or FontStyle.Underline)
      Dim FntTxt10normal As Font = New Font("Microsoft Sans Serif", 9)
      Dim FntTxt10Total As Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
      Dim Suffix As String = ""
      Dim BuilderSelect As clsTableBuilderSelect = New clsTableBuilderSelect
      Dim BuilderSelectTotal As clsTableBuilderSelect = New clsTableBuilderSelect
      Dim BuilderWhere As clsTableBuilderWhere = New clsTableBuilderWhere
      Dim BuilderWhereTotal As clsTableBuilderWhere = New clsTableBuilderWhere
      Dim FntUnderline As Font = New Font("Microsoft Sans Serif", 9, FontStyle.Underline)

      '
      'Increment the page counter
      '
      PageSoFar += 1
      '
      'Number the page correctly for a table of contents - every TOC "page jump" link needs this PageNumber
      '   to work properly - it works BECAUSE the printing code, and therefore the incrementing of the page counter
      '   is totally synchronous with the TOC jump links
      '
      Prt.e = e
      Prt.SetXoffset = 40
      Prt.PrintTitle(PrintCompanyName, Me.Text, 400)
      Prt.PrintString(txtYear.Text & ", Paid " & PaidForOrOn, 460)
      Prt.PrintRunOn()
      Prt.NextYpos(FntTxt10normal)
      Prt.NextYpos(FntTxt10normal)
      ' Picks the entry for this page. At least one item must be checked, or CheckedIndices(0)
      ' fails on the first page.
      Category = chlstProperty.Items(chlstProperty.CheckedIndices(IdxChkLst))

      AddParameter("pYear", txtYear.Text)
      ' Only real properties get a TOC entry and an address suffix, for example "Elm St - 12 Elm
      ' Street".
      If Category <> conTotalSelectedProperties Then
         PreviewDoc.AddTOCEntry(Category, 1, PageSoFar)

         BuilderSelect.AddField("Address")

         BuilderWhere.StringLiteral("Property", Category, "=")
         DbCmd.CommandText = BuilderSelect.ToString("tblPropertyUnits") & BuilderWhere.ToString
         Suffix = " - " & DbCmd.ExecuteScalar.ToString

      End If

      MsgUnits = Category & Suffix
      If Category = conTotalSelectedProperties Then
         ' The count includes the totals entry itself, so every item must be checked to get the
         ' "ALL" wording.
         If chlstProperty.CheckedItems.Count = chlstProperty.Items.Count Then
            MsgUnits = "Total ALL Properties"
         Else
            MsgUnits = "Total " & ChklstInString(chlstProperty, conTotalSelectedProperties)
         End If
      End If
      Prt.PrintRow(FntTxt10Total, MsgUnits, 0)
      Prt.NextYpos(FntTxt10normal)
      Prt.NextYpos(FntTxt10normal)
      '
      'Print the 13 column header for January through December and a total
      '
      For Tlimit = 0 To conTruncateDescription
         Prt.PrintNumber(FntTxt10Bold, ColArray(Tlimit), Xpos(Tlimit), 1)
      Next
      Prt.NextYpos(FntTxt10Bold)
      Prt.NextYpos(FntTxt10normal)
      BuilderSelectTotal.AddField("*")

      ' The totals page passes the ChklstInString result as pProperty and appends "In" to the
      ' generated query text. A single property passes just its name.
      If Category = conTotalSelectedProperties Then
         QryPad = "In"

         AddParameter("pProperty", ChklstInString(chlstProperty, conTotalSelectedProperties))

      Else
         QryPad = ""
         AddParameter("pProperty", Category)
      End If

      MsgUnits = BuilderSelectTotal.ToString("qryYearlyIncomePaid" & PaidForOrOn() & "Date") & QryPad
      DbCmd.CommandText = MsgUnits
      DataRdr = DbCmd.ExecuteReader

      While DataRdr.Read
         ' Column 0 is the month number 1 to 12, so month 3 lands in index 2 (Mar). Column 1 is
         ' the amount, which is also added into index 12 as the yearly total.
         ColIdx = DataRdr(0) - 1
         MsgBuf = Val(DataRdr(1).ToString)
         YearToDate(ColIdx) = MsgBuf
         YearToDate(conTruncateDescription) += MsgBuf
      End While
      DataRdr.Close()
      FixOutBuf(YearToDate, "Total Income", FntTxt10)
      Prt.NextYpos(FntTxt10normal)
      MsgUnits = BuilderSelectTotal.ToString("xtabYearlyExpenses") & QryPad
      DbCmd.CommandText = MsgUnits
      DataRdr = DbCmd.ExecuteReader

      While DataRdr.Read
         For Tlimit = 0 To conTruncateDescription
            ' Crosstab column 1 holds the row total and goes to index 12. Columns 2 to 13 map to
            ' Jan to Dec (indexes 0 to 11). For example, Tlimit 0 reads DataRdr(1) into the Total
            ' slot, and Tlimit 5 reads DataRdr(6) into May.
            ColIdx = IIf(Tlimit = 0, conTruncateDescription, Tlimit - 1)
            MsgBuf = Val(DataRdr(Tlimit + 1).ToString)
            IncomeCategory(ColIdx) = MsgBuf
            ' The same values also accumulate by column across all expense rows to form the Total
            ' Expenses line.
            ExpenseTotal(ColIdx) += MsgBuf
         Next
         ' Each expense row prints as soon as it is read, labelled with the first 12 characters of
         ' its category.
         FixOutBuf(IncomeCategory, Microsoft.VisualBasic.Left(DataRdr(0).ToString, conTruncateDescription), FntTxt10normal)
      End While
      DataRdr.Close()
      Prt.NextYpos(FntTxt10normal)
      FixOutBuf(ExpenseTotal, "Total Expenses", FntTxt10)
      Prt.NextYpos(FntTxt10normal)
      For Tlimit = 0 To conTruncateDescription
         ' Profit/loss is income minus expenses, column by column. Income of 1000 in Mar against
         ' 400 of expenses gives 600. IncomeCategory is reused as the output buffer after the
         ' expense rows are done.
         IncomeCategory(Tlimit) = YearToDate(Tlimit) - ExpenseTotal(Tlimit)
      Next
      FixOutBuf(IncomeCategory, "Profit/Loss", FntUnderline)
      FntTxt10.Dispose() : FntTxt10Bold.Dispose() : FntTxt10normal.Dispose() : FntTxt10Total.Dispose() : FntUnderline.Dispose()
      ' Parameters accumulate on the shared command during a page. Clearing them here lets the
      ' next page add pYear and pProperty again in the same positional order that OleDb relies on.
      DbCmd.Parameters.Clear()
      IdxChkLst += 1
      ' Keeps requesting pages until each checked entry has had one.
      e.HasMorePages = IdxChkLst <> chlstProperty.CheckedItems.Count
   End Sub

   ''' <summary>
   ''' Chooses between the "For" and "On" variants, which appear both in the page heading and in the
   ''' income query name, for example qryYearlyIncomePaidForDate.
   ''' </summary>
   Private Function PaidForOrOn() As String
      If rbPaidFor.Checked Then
         Return "For"
      Else
         Return "On"
      End If
   End Function

   ''' <summary>
   ''' Prints one report line: the label in the smallest font at x 0, then all 13 values right of
   ''' it. A value of exactly zero shows as "----" instead of a formatted amount.
   ''' </summary>
   Private Sub FixOutBuf(ByRef Input() As Double, ByVal Zeroith As String, ByVal fnt As Font)
      Dim Tlimit As Int16
      Dim MsgBuf As String

      Prt.PrintString(Prt.GetLittlestFont, Zeroith, 0)
      For Tlimit = 0 To conTruncateDescription
         MsgBuf = FmtDollar(CStr(Input(Tlimit)))
         If Input(Tlimit) = 0 Then
            MsgBuf = "----"
         End If
         Prt.PrintNumber(fnt, MsgBuf, Xpos(Tlimit), 3)
      Next
      Prt.NextYpos(fnt)
   End Sub

   Private Sub chlstProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chlstProperty.SelectedIndexChanged
      SetPanelVisibility()
   End Sub

   Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeSelectAll.Click, btnSelectAll.Click
      ' Both buttons share this handler; comparing the sender's name decides whether to check or
      ' clear every item.
      SetClearChecks(sender.name = btnSelectAll.Name, chlstProperty, Panel1)
      SetPanelVisibility()
   End Sub

   Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
      PrintPreview()
   End Sub

   Private Sub PrintPreview()
      Dim ShowScreen As ControlMethod
      Dim EasyMcRet As DialogResult

      ' Page numbering and the document must be fresh for each run so that TOC page links match
      ' the pages printed.
      PageSoFar = 0
      PreviewDoc = New DocumentWithTOC
      ShowScreen = New ControlMethod
      ShowScreen.LandscapeFlag = True
      ShowScreen.Document = PreviewDoc

      Prt.OffsetsRestore()
      EasyMcRet = ShowScreen.ShowDialog()
      ShowScreen = Nothing
      PreviewDoc = Nothing
      ' Accepting the preview dialog prints the same report on paper, starting a new document and
      ' page count.
      If EasyMcRet = DialogResult.OK Then
         PrintToPaper()
      End If
   End Sub

   Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
      PrintToPaper()
   End Sub

   Private Sub PrintToPaper()
      PageSoFar = 0
      PreviewDoc = New DocumentWithTOC
      PreviewDoc.DefaultPageSettings.Landscape = True
      ' Paper output uses zero offsets, while the preview restores them before showing.
      Prt.OffsetsZero()
      PreviewDoc.Print()
      PreviewDoc = Nothing
   End Sub

   Private Sub frmReportAnnualProfitLoss_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      If e.KeyCode = Keys.F1 Then
         DoF1("3", 8)
      End If
   End Sub

   Private Function SetPanelVisibility()
      With chlstProperty
         ' Panel1 is shown when anything is checked, except when the totals entry is the only
         ' checked item.
         Panel1.Visible = .CheckedItems.Count > 0
         If .CheckedItems.Count = 1 Then
            If .Items(.CheckedIndices(0)) = conTotalSelectedProperties Then
               Panel1.Visible = False
            End If
         End If
      End With
   End Function


   ''' <summary>
   ''' F8 opens the same preview as the Preview button.
   ''' </summary>
   Private Sub frmReportAnnualProfitLoss_evF8() Handles Me.evF8
      PrintPreview()
   End Sub
End Class
