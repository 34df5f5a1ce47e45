''' <summary>
''' Prints a landscape report of tenants whose lease expires before a date worked out from a number
''' of days, limited to the checked properties. Both preview and paper printing build a new
''' DocumentWithTOC. Its BeginPrint handler runs the query and opens the reader, PrintPage consumes
''' the rows, and EndPrint closes the reader. Rows pass through the shared structure pd, which
''' FillPrintData fills one row ahead of printing. That lets PrintPage know whether another row
''' exists before it asks for a new page.
''' </summary>
Public Class frmReportLeaseExpiration
   Inherits ifReports
   ''' <summary>
   ''' Opened in BeginPrint, read by FillPrintData and closed in EndPrint, so it lives for exactly
   ''' one print run.
   ''' </summary>
   Private dr As OleDb.OleDbDataReader
   Private PageSoFar As Integer
   Private Structure PrintData
      Public flgHasData As Boolean
      Public Unit As String
      Public Address As String
      Public Name As String
      Public Phone As String
      Public MovedIn As String
      Public LastRaise As String
      Public LeaseExpire As String
      Public Rent As String
      Public SecurityDeposit As String
   End Structure
   ''' <summary>
   ''' Holds the next row waiting to be printed; flgHasData False means the reader has no more rows.
   ''' </summary>
   Private pd As PrintData
   Private WithEvents PreviewDoc As DocumentWithTOC
   Private Prt As New clsPrint


   Private Sub frmReportLeaseExpiration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Me.Text = modSettings.ClickedFunctionText
      ' The connection stays open for the life of the form and is closed in frm_Closing.
      OleDbOpen()
      LoadProperties(chlstProperty, False)
      ToolTip1.SetToolTip(btnExit, _
                          "Click to Exit this form")
      ToolTip1.SetToolTip(btnPrint, _
                          "Click to send to the printer")
      ToolTip1.SetToolTip(btnPreview, _
                          "Click to show on the screen")
   End Sub

   Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      SendKeys.Send("{tab}")
   End Sub

   Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
      Me.Close()
   End Sub

   Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
      OleDbClose()
   End Sub

   Private Sub chlstProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chlstProperty.SelectedIndexChanged
      pnlPP.Visible = chlstProperty.CheckedItems.Count > 0
   End Sub

   Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, _
                                                                                                    btnDeSelectAll.Click
      ' Checks every property when the sender is btnSelectAll, and clears them for the deselect
      ' button.
      SetClearChecks(sender.name = btnSelectAll.Name, chlstProperty, pnlPP)
   End Sub

   Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
      PrintPreview()
   End Sub

   Private Sub PrintPreview()
      ' The days text is checked before any document exists, because BeginPrint later converts it
      ' with CDbl.
      If NumberOfDaysBad(txtDays.Text) Then Exit Sub
      PageSoFar = 0
      PreviewDoc = New DocumentWithTOC
      Dim PreviewForm As New ControlMethod
      PreviewForm.LandscapeFlag = True
      PreviewForm.Document = PreviewDoc
      Dim Result As DialogResult = PreviewForm.ShowDialog()
      PreviewForm = Nothing
      PreviewDoc = Nothing
      ' Pressing OK in the preview prints on a second, new document, so BeginPrint runs the query
      ' again instead of reusing the previewed pages.
      If Result = DialogResult.OK Then PrintToPaper()
   End Sub

   Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
      If NumberOfDaysBad(txtDays.Text) Then Exit Sub
      PrintToPaper()
   End Sub

   Private Sub PrintToPaper()
      PageSoFar = 0
      PreviewDoc = New DocumentWithTOC
      PreviewDoc.DefaultPageSettings.Landscape = True
      PreviewDoc.Print()
      PreviewDoc = Nothing
   End Sub

   Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.BeginPrint
      Dim OrderBy As New clsTableBuilderOrderBy
      Dim Select1 As New clsTableBuilderSelect
      Dim Where1 As New clsTableBuilderWhere

      Select1.AddField("*")

      ' Keeps only leases whose LeaseExpire falls before the date GetDateFromDays returns for the
      ' entered days.
      Where1.DateLiteral("LeaseExpire", GetDateFromDays(CDbl(txtDays.Text)), "<")
      Where1.DoIn("Property", ChklstInOp(chlstProperty), " In")
      OrderBy.AddField("Property")
      OrderBy.AddField("Unit")
      OrderBy.AddField("LeaseExpire")

      DbCmd.CommandText = Select1.ToString("qryTenantInfo") & _
                          Where1.ToString & _
                          OrderBy.ToString
      dr = DbCmd.ExecuteReader
      ' Primes pd with the first row so PrintPage starts with data in hand; with no matching rows,
      ' only the headings print.
      FillPrintData()
   End Sub

   Private Sub PreviewDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.EndPrint
      dr.Close()
   End Sub

   '**************************************************************************
   Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PreviewDoc.PrintPage
      'Add new fields to "Page data".  Also update FillPrintData and PrintData
      Dim FirstLine() As String = {"", "", "", "", "", "Last", "Lease", ""}
      Dim SecondLine() As String = {"Prop Unit", "Address", "Name", "Phone", "Moved In", "Raise", "Expire", "Rent"}
      ' Column x positions; each row's PrintString offsets below repeat these numbers, so both
      ' must change together.
      Dim FC() As Short = {0, 150, 350, 570, 690, 770, 850, 950}
      'end of Page data
      PageSoFar += 1
      ' Hands the current page's graphics and margins to the shared printer helper before anything
      ' is drawn.
      Prt.e = e
      Prt.PrintTitle(PrintCompanyName, Me.Text, 400)
      Prt.PrintString(lblHead_1.Text & txtDays.Text & lblHead_2.Text, 450)
      Prt.PrintRunOn()
      Prt.PrintHeading(FirstLine, FC)
      Prt.PrintHeading(SecondLine, FC)
      Prt.PrintActualLine()
      Prt.NextYpos()
      Do While pd.flgHasData
         Prt.PrintString(pd.Unit, 0)
         Prt.PrintString(pd.Address, 150)
         Prt.PrintString(pd.Name, 350)
         Prt.PrintString(pd.Phone, 570)
         Prt.PrintString(pd.MovedIn, 690)
         Prt.PrintString(pd.LastRaise, 770)
         Prt.PrintString(pd.LeaseExpire, 850)
         Prt.PrintNumber(pd.Rent, 980, 2)
         Prt.NextYpos()
         FillPrintData()
         ' The next row is read before this test, so a new page is requested only when a row
         ' remains and Ypos has passed the bottom margin. If the last row ends past the margin,
         ' flgHasData is False and no blank page follows. A row read here stays in pd and prints
         ' first on the next page.
         If pd.flgHasData And Prt.Ypos > (e.MarginBounds.Height + e.MarginBounds.Top) Then
            e.HasMorePages = True
            Exit Do
         End If
      Loop

   End Sub
   Sub FillPrintData()
      pd.flgHasData = dr.Read()
      If pd.flgHasData Then
         ' Fields are read by ordinal from qryTenantInfo, so reordering that query's columns
         ' changes what lands in each report column.
         pd.Unit = dr(0).ToString & " " & dr(1).ToString
         pd.Address = dr(2).ToString
         pd.Name = GetFullNameComma(dr(6).ToString, dr(7).ToString)
         pd.Phone = dr(14).ToString
         pd.MovedIn = FmtDate(dr(21).ToString)
         pd.LastRaise = FmtDate(dr(23).ToString)
         pd.LeaseExpire = FmtDate(dr(22).ToString)
         pd.Rent = FmtDollar(dr(19).ToString)
      End If
   End Sub
   '**********************************************************************************
   Private Sub frmReportLeaseExpiration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      If e.KeyCode = Keys.F1 Then
         ' F1 opens help for this screen.
         DoF1(CStr(Units), Units)
      End If
   End Sub

   ''' <summary>
   ''' F8 does the same as the Preview button.
   ''' </summary>
   Private Sub frmReportLeaseExpiration_evF8() Handles Me.evF8
      PrintPreview()
   End Sub

End Class
