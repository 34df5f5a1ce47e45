Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class frmReportTenantPhoneNumbers
	Inherits ifReports

#Region "Class Level Declarations"

	Private ds As New DataSet
	Private dt As DataTable
	Private dtIdx As Integer
	Private PageSoFar As Integer
	Private WithEvents PreviewDoc As DocumentWithTOC
	Private Prt As New clsPrint

#End Region

	Private Sub frmReportTenantPhoneNumbers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Text = ClickedFunctionText

		'there are only listboxes on this form so no combos need to be loaded.
		OleDbOpen()

		LoadProperties(chlstProperty, False)
		chlstProperty.CheckOnClick = True

		'set all the tooltips on the form
		ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
		ToolTip1.SetToolTip(btnPrint, "Click to send to the printer")
		ToolTip1.SetToolTip(btnPreview, "Click to show on the screen")
		ToolTip1.SetToolTip(btnSelectAll, "Click to Select All items")
		ToolTip1.SetToolTip(btnDeSelectAll, "Click to Deselect All items")
		ToolTip1.SetToolTip(chlstProperty, "Click the checkbox to select an item for printing")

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

		' The page count must restart for each run, or the TOC page numbers would carry on from
		' the last run.
		PageSoFar = 0

		PreviewDoc = New DocumentWithTOC
		Dim ctlPrt As New ControlMethod
		ctlPrt.Document = PreviewDoc
		Dim Result As DialogResult = ctlPrt.ShowDialog
		ctlPrt = Nothing

		' Preview and paper each use a new document, so BeginPrint queries the data again for the
		' paper copy.
		PreviewDoc = Nothing

		If Result = Windows.Forms.DialogResult.OK Then PrintToPaper()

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

	Private Sub chlstProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chlstProperty.SelectedIndexChanged
		' Print and Preview stay hidden until at least one property is checked.
		Panel1.Visible = (chlstProperty.CheckedItems.Count > 0)
	End Sub

	Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, btnDeSelectAll.Click

		' The button's name decides the action: Select All checks every item, and any other sender
		' clears them.
		SetClearChecks((sender.name = btnSelectAll.Name), chlstProperty, Panel1)

	End Sub

	Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PreviewDoc.BeginPrint

		'get data for report here and set pointer

		Dim SQL As String
		Dim da As OleDbDataAdapter

		Dim Sel As New clsTableBuilderSelect
		Dim Whr As New clsTableBuilderWhere
		Sel.AddField("*")

		'               name value  op
		Whr.DoIn("Property", ChklstInOp(chlstProperty), " In")

		SQL = Sel.ToString("qryTenantInfo") & Whr.ToString & PropertyUnitOrderBy()

		DbCmd.CommandText = SQL
		' The DataSet is reused between runs, so it is cleared before it is filled.
		ds.Clear()
		da = New OleDbDataAdapter
		da.SelectCommand = DbCmd
		da.Fill(ds)

		dt = ds.Tables(0)
		' The page handler starts from this row, so every new print run begins at the first row.
		dtIdx = 0

	End Sub

	Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PreviewDoc.PrintPage
		Dim Unit As String
		Dim LastName1 As String
		Dim FirstName1 As String
		Dim LastName2 As String
		Dim FirstName2 As String
		Dim LastName3 As String
		Dim FirstName3 As String
		Dim LastName4 As String
		Dim FirstName4 As String
		Dim hPhone1 As String
		Dim hPhone2 As String
		Dim wPhone1 As String
		Dim wPhone2 As String
		Dim Address1 As String

		Dim PropertyName As String
		Dim FirstProperty As String
		Dim LastProperty As String = ""
		Dim HasMorePages As Boolean = False

		Dim ColHead() As String
		Dim PropertyHeading() As String
		Dim ColHeadSpace() As Short
		Dim PropertySpace() As Short

		PageSoFar = PageSoFar + 1

		'called for each page to be printed

		Prt.e = e
		Prt.PrintTitle(PrintCompanyName, Text, 200)

		Prt.PrintRunOn()

		'print one time headings
		'       column headings
		ReDim PropertyHeading(0)
		ReDim PropertySpace(0)

		PropertyHeading(0) = "Property"
		PropertySpace(0) = 0

		ReDim ColHead(4)
		ReDim ColHeadSpace(4)

		ColHead(0) = "Unit"
		ColHead(1) = "Tenant"
		ColHead(2) = "Home Phone"
		ColHead(3) = "Work Phone"
		ColHead(4) = "Address"

		' These offsets also position the data in PrintRowBuf, which keeps headings and data
		' aligned.
		ColHeadSpace(0) = 20
		ColHeadSpace(1) = 100
		ColHeadSpace(2) = 300
		ColHeadSpace(3) = 400
		ColHeadSpace(4) = 550

		Prt.PrintHeading(PropertyHeading, PropertySpace)
		Prt.PrintHeading(ColHead, ColHeadSpace)
		Prt.PrintActualLine()

		'loop data
		Do Until dtIdx >= dt.Rows.Count

			' Columns are read by position from qryTenantInfo's "Select *", so that query's column
			' order must stay fixed. Home and work phones interleave: 14 and 16 are home, 15 and
			' 17 are work.
			FirstProperty = dt.Rows(dtIdx).Item(0).ToString

			Unit = dt.Rows(dtIdx).Item(1).ToString
			LastName1 = dt.Rows(dtIdx).Item(6).ToString
			FirstName1 = dt.Rows(dtIdx).Item(7).ToString
			LastName2 = dt.Rows(dtIdx).Item(8).ToString
			FirstName2 = dt.Rows(dtIdx).Item(9).ToString
			LastName3 = dt.Rows(dtIdx).Item(10).ToString
			FirstName3 = dt.Rows(dtIdx).Item(11).ToString
			LastName4 = dt.Rows(dtIdx).Item(12).ToString
			FirstName4 = dt.Rows(dtIdx).Item(13).ToString

			Address1 = dt.Rows(dtIdx).Item(2).ToString
			hPhone1 = dt.Rows(dtIdx).Item(14).ToString
			hPhone2 = dt.Rows(dtIdx).Item(16).ToString
			wPhone1 = dt.Rows(dtIdx).Item(15).ToString
			wPhone2 = dt.Rows(dtIdx).Item(17).ToString

			'           if property changed
			If LastProperty <> FirstProperty Then
				'           print new next page?
				If LastProperty.Length > 0 And rbYes.Checked Then
					HasMorePages = True
					Exit Do
				End If

				' PageSoFar is the page being printed, so the entry points to this page. A property
				' carried on from the last page keeps its entry there.
				If dtIdx = 0 OrElse dt.Rows(dtIdx - 1).Item(0).ToString <> FirstProperty Then PreviewDoc.AddTOCEntry(FirstProperty, 1, PageSoFar)

				PropertyName = FirstProperty
				If PropertyName.Length > 35 Then PropertyName = PropertyName.Substring(0, 35)

				Prt.NextYpos()
				Prt.PrintRow(Prt.GetBoldFont, PropertyName, 0)
			End If

			LastProperty = FirstProperty
			dtIdx = dtIdx + 1

			'build data for first person line
			Dim buf(4) As String
			buf(0) = Unit
			buf(1) = FirstName1 & " " & LastName1
			buf(2) = hPhone1
			buf(3) = wPhone1
			buf(4) = Address1
			Prt.PrintRowBuf(buf, ColHeadSpace)

			If LastName2.Length > 0 Then
				'build data for second name line
				buf(0) = ""
				buf(1) = FirstName2 & " " & LastName2
				buf(2) = hPhone2
				buf(3) = wPhone2
				buf(4) = ""
				Prt.PrintRowBuf(buf, ColHeadSpace)
			End If

			' buf is reused: the third name line sets every column, the fourth only the name, so it
			' keeps the other columns of the line before it.
			If LastName3.Length > 0 Then
				'build data for third name line
				buf(0) = ""
				buf(1) = FirstName3 & " " & LastName3
				buf(2) = ""
				buf(3) = ""
				buf(4) = ""
				Prt.PrintRowBuf(buf, ColHeadSpace)
			End If

			If LastName4.Length > 0 Then
				'build data for fourth name line
				buf(1) = FirstName4 & " " & LastName4
				Prt.PrintRowBuf(buf, ColHeadSpace)
			End If

			'if past the end of the page then stop this page
			If Prt.Ypos + Prt.GetFontHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then
				'print any excess data
				HasMorePages = True
				Exit Do
			End If

		Loop

		e.HasMorePages = HasMorePages

	End Sub

	Private Sub frmReportTenantPhoneNumbers_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		If e.KeyCode = Keys.F1 Then
			DoF1(3, 0)
		End If
	End Sub

	Private Sub frmReportTenantPhoneNumbers_evF8() Handles MyBase.evF8
		PrintPreview()
	End Sub
End Class
