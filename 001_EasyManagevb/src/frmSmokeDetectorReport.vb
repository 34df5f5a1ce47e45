' Prints or previews a list of rows from qryTenantInfo whose SmokeDate falls before a cutoff
' derived from the days box, limited to the checked properties and grouped by property and unit.
' BeginPrint runs the query and reads the first row, each PrintPage call prints rows until the
' page is full or the rows run out, and EndPrint closes the reader. The reader, end-of-data flag,
' page counter and last printed property are fields shared by these print events. Choosing OK in
' the preview dialog starts a second run with a new document, so the query runs again.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Windows
Partial Public Class frmSmokeDetectorReport
    Inherits ifReports

    ''' <summary>
    ''' flgEOF turns True once the reader has no row left; PageSoFar is the page number used for
    ''' table-of-contents entries.
    ''' </summary>
    Dim dr As OleDb.OleDbDataReader, flgEOF As Boolean, IdxChkLst As Short, PageSoFar As Integer
    Private WithEvents PreviewDoc As DocumentWithTOC
    Private Prt As New clsPrint
    ''' <summary>
    ''' Holds the property of the last printed row so a property heading prints only when the
    ''' property changes.
    ''' </summary>
    Private strLastProperty As String
#Region "Form Handlers"

    Private Sub frmSmokeDetectorReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = ClickedFunctionText
        OleDbOpen()
        LoadProperties(chlstProperty, False)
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
    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        OleDbClose()
    End Sub

#End Region

    Private Sub chlstProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chlstProperty.SelectedIndexChanged
        Panel1.Visible = chlstProperty.CheckedItems.Count > 0
    End Sub
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, btnDeSelectAll.Click


        ' Checks every item for the Select All button and clears them all for the other button.
        SetClearChecks(sender.name = btnSelectAll.Name, chlstProperty, Panel1)
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        PrintPreview()
    End Sub
    Private Sub PrintPreview()
        If NumberOfDaysBad(txtDays.Text) Then Return

        ' PageSoFar is reset here and PrintPage raises it before using it, so the first page is
        ' numbered 1.
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC

        Dim pvw As New ControlMethod
        pvw.Document = PreviewDoc
        Dim result As Windows.Forms.DialogResult = pvw.ShowDialog
        pvw = Nothing
        PreviewDoc = Nothing
        If result = DialogResult.OK Then
            PrintToPaper()
        End If
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If NumberOfDaysBad(txtDays.Text) Then Return

        PrintToPaper()
    End Sub
    Private Sub PrintToPaper()
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC

        PreviewDoc.Print()
        PreviewDoc = Nothing
    End Sub
    Private Sub PreviewDoc_BeginPrint( _
        ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintEventArgs _
    ) Handles PreviewDoc.BeginPrint
        Dim Select1 As New clsTableBuilderSelect()
        Dim OrderBy As New clsTableBuilderOrderBy()
        Dim Where1 As New clsTableBuilderWhere()
        Select1.AddField("*")
        Where1.DateLiteral("SmokeDate", GetDateFromDays(txtDays.Text - 365), "<")
        Where1.DoIn("Property", ChklstInOp(chlstProperty), " In")
        OrderBy.AddField("Property")
        OrderBy.AddField("Unit")
        ' Ordering by Property and then Unit keeps each property's rows together, which the
        ' heading logic in PrintPage depends on.
        DbCmd.CommandText = Select1.ToString("qryTenantInfo") + Where1.ToString + OrderBy.ToString
        dr = DbCmd.ExecuteReader
        ' Clearing the last property makes sure the first row always gets a heading.
        strLastProperty = ""
        ' Reads the first row before any page prints; if the query returns nothing, flgEOF is
        ' already True and a single page with only the headings is printed.
        GetRecord()
    End Sub

    Private Sub GetRecord()
        flgEOF = Not dr.Read
    End Sub

    Private Sub PreviewDoc_EndPrint( _
        ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintEventArgs _
    ) Handles PreviewDoc.EndPrint
        ' Closes the reader opened in BeginPrint, because each print run opens a new one.
        dr.Close()
    End Sub

    Private Sub PreviewDoc_PrintPage( _
        ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintPageEventArgs _
    ) Handles PreviewDoc.PrintPage
        ' colpos holds the x positions that match the PrintString positions below.
        Dim colhead(3) As String, colpos(3) As Short
        Dim PropertyNow As String
        colhead(0) = "Unit"
        colhead(1) = "Last Check"
        colhead(2) = "Tenant"
        colhead(3) = "Phone"
        colpos(0) = 0
        colpos(1) = 200
        colpos(2) = 300
        colpos(3) = 500
        PageSoFar += 1
        With Prt
            .e = e
            .PrintTitle(PrintCompanyName, Text, 220)
            .PrintString(lblHead_1.Text & txtDays.Text & lblHead_2.Text, 270)

            .PrintRunOn()
            .PrintHeading(colhead, colpos)
            .PrintActualLine()
            Do While Not flgEOF
                PropertyNow = dr(0).ToString
                ' For rows with properties A, A, B, headings print before the first A and before
                ' B. A property that runs onto a later page gets no repeated heading, and its
                ' contents entry keeps the page where it started.
                If strLastProperty <> PropertyNow Then
                    Prt.NextYpos()
                    Prt.PrintRow(Prt.GetBoldFont, PropertyNow & ": " & dr(2).ToString, 0)

                    PreviewDoc.AddTOCEntry(PropertyNow, 1, PageSoFar)
                End If
                strLastProperty = PropertyNow

                .PrintString(dr(1).ToString, 0)
                .PrintString(FmtDate(dr(30).ToString), 200)
                .PrintString(GetFullNameSpace(dr(6).ToString, dr(7).ToString), 300)
                .PrintString(dr(14).ToString, 500)
                .NextYpos()
                GetRecord()
                If flgEOF Then Exit Do
                ' Ends the page when one more line would pass the bottom margin; the row just read
                ' stays pending and prints first on the next page.
                If (.Ypos + .GetFontHeight) >= (e.MarginBounds.Height + e.MarginBounds.Top) Then Exit Do
            Loop
        End With
        ' Another page is requested only while an unprinted row remains.
        e.HasMorePages = Not flgEOF
    End Sub

    Private Sub frmSmokeDetectorReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            Call DoF1(4, 2)
        End If
    End Sub
    Private Sub frmSmokeDetectorReport_evF8() Handles MyBase.evF8
        PrintPreview()
    End Sub

End Class
