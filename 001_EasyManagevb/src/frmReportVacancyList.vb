' Prints the rows of qryVacancyReport as a vacancy list, either straight to the printer or after
' an on-screen preview. Each run creates a new DocumentWithTOC. Its BeginPrint handler opens a
' data reader and reads the first row, PrintPage draws rows until the page fills or the data ends,
' and EndPrint closes the reader. The reader, the end-of-data flag and the running total are
' fields shared across these events, so each page resumes where the previous one stopped.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Font

Public Class frmReportVacancyList

    Private dr As OleDbDataReader
    ''' <summary>
    ''' Set True once dr.Read returns False; it controls both the row loop and whether another page
    ''' is requested.
    ''' </summary>
    Private flgEOF As Boolean
    Private PageSoFar As Integer
    Private WithEvents PreviewDoc As DocumentWithTOC
    Private Prt As New clsPrint 'provides printing functions
    ''' <summary>
    ''' Running sum of column 5 across all pages, reset in BeginPrint so each print pass starts from
    ''' zero.
    ''' </summary>
    Private Totals As Double

    Private Sub frmReportVacancyList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ClickedFunctionText
        OleDbOpen()
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnPrint, "Click to send to the printer")
        ToolTip1.SetToolTip(btnPreview, "Click to show on the screen")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        OleDbClose()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        PrintPreview()
    End Sub

    Private Sub PrintPreview()
        Dim frm As ControlMethod
        Dim rslt As DialogResult

        PageSoFar = 0
        ' PreviewDoc is declared WithEvents, so assigning a new document connects the BeginPrint,
        ' PrintPage and EndPrint handlers below.
        PreviewDoc = New DocumentWithTOC

        frm = New ControlMethod
        frm.Document = PreviewDoc
        rslt = frm.ShowDialog
        frm = Nothing
        PreviewDoc = Nothing

        ' An OK result prints again on paper, which re-runs the query from BeginPrint.
        If rslt = Windows.Forms.DialogResult.OK Then PrintToPaper()

        Me.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintToPaper()
    End Sub

    Private Sub PrintToPaper()
        PageSoFar = 0
        PreviewDoc = New DocumentWithTOC

        PreviewDoc.Print()

        PreviewDoc = Nothing

        Me.Close()
    End Sub

    Private Sub PreviewDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.BeginPrint
        DbCmd.CommandText = "Select * from qryVacancyReport"
        dr = DbCmd.ExecuteReader

        ' Reads one row ahead so PrintPage can test flgEOF before drawing. With an empty query,
        ' flgEOF is True at once, and the single page shows only headings and a zero total.
        GetRecord()

        Totals = 0
    End Sub

    Private Sub GetRecord()
        flgEOF = Not dr.Read
    End Sub

    Private Sub PreviewDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PreviewDoc.EndPrint
        dr.Close()
    End Sub

    Private Sub PreviewDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PreviewDoc.PrintPage
        Dim Heading() As String = {"Property: Unit", "Address", "Moved Out", "Moving In", "Last Rent"}
        Dim ColPos() As Short = {0, 200, 420, 540, 640} 'the pixel positions for each column
        Dim LayString As String
        Dim Xpos As Short

        PageSoFar += 1

        ' Prt is given this page's event args before it draws anything.
        Prt.e = e
        Prt.PrintTitle(PrintCompanyName, Me.Text, 270)

        Prt.PrintRunOn()
        Prt.PrintHeading(Heading, ColPos)

        Prt.PrintActualLine()
        Prt.NextYpos()

        Do While Not flgEOF
            Prt.PrintString(dr.Item(0).ToString & ": " & dr.Item(1).ToString, 0)
            Prt.PrintString(dr.Item(2).ToString, 200)
            Prt.PrintString(FmtDate(dr.Item(3).ToString), 420)
            Prt.PrintString(FmtDate(dr.Item(4).ToString), 540)

            'figure the positioning
            LayString = FmtDollar(dr.Item(5).ToString)
            Xpos = 690
            Prt.PrintNumber(LayString, Xpos, 2)
            Prt.NextYpos()
            ' Val returns 0 for text that does not start with a number, such as an empty field.
            Totals += Val(dr.Item(5).ToString)
            GetRecord()
            ' After the last row, leaving here skips the page-fit test.
            If flgEOF Then Exit Do

            ' Ends the page when the next line would reach the bottom margin. For example, with
            ' top 100 and height 900, a Ypos of 985 plus a font height of 16 reaches 1000. The row
            ' already read then waits for the next page.
            If Prt.Ypos + Prt.GetFontHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then Exit Do
        Loop

        If flgEOF Then 'last page, print totals
            Prt.NextYpos()
            Prt.PrintString(Prt.GetBoldFont, "Totals", 500)
            Xpos = 690
            Prt.PrintNumber(Prt.GetBoldFont, FmtDollar(Totals), Xpos, 2)
        End If

        ' Requests another page while rows remain, and PrintPage resumes from the row already
        ' read.
        e.HasMorePages = Not flgEOF
    End Sub

    Private Sub frmReportVacancyList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            DoF1(3, 9)
        End If
    End Sub

    ''' <summary>
    ''' The evF8 event opens the same preview as the Preview button.
    ''' </summary>
    Private Sub frmReportVacancyList_evF8() Handles Me.evF8
        PrintPreview()
    End Sub
End Class
