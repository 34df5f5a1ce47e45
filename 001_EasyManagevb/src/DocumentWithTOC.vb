Imports System.Drawing.Printing

''' <summary>
''' The PrintDocument of every report. The report's own BeginPrint, PrintPage and EndPrint handlers
''' draw it; its PrintPage handler calls AddTOCEntry for the table of contents that ControlMethod lists.
''' </summary>
Public Class DocumentWithTOC
    Inherits PrintDocument

    Private Const conPrintScale As Integer = 3      'pixels per 1/100 inch of a page sent to the printer

    Public TableOfContents As New List(Of TableOfContentsEntry)
    Public Pages As New List(Of Image)              'the pages drawn for a preview

    Public Sub New()
        ' Prints on the printer chosen in System Settings; none chosen or conDefaultPrinter is the
        ' system's default printer, and so is a chosen printer no longer installed, as System
        ' Settings shows it.
        Dim PrinterName As String = SettingGet(conKeyPrinter)
        If PrinterName.Length > 0 And PrinterName <> conDefaultPrinter Then
            For Each Installed As String In PrinterSettings.InstalledPrinters
                If Installed = PrinterName Then PrinterSettings.PrinterName = PrinterName
            Next
        End If
    End Sub

    Public Sub AddTOCEntry(ByVal EntryText As String, ByVal Indent As Byte, ByVal PageNumber As Integer)
        Dim Entry As New TableOfContentsEntry

        Entry.EntryText = EntryText
        Entry.Indent = Indent
        Entry.PageNumber = PageNumber
        TableOfContents.Add(Entry)
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        ' Under Mono a preview page is always portrait, and on the printer text lands at 100/72 of
        ' its place and size while lines keep theirs. So each page is drawn on a bitmap of its own,
        ' in 1/100 inch as on paper: a preview keeps it, a print lays it on the printer's page.
        Dim PageSize As Size
        Dim Scale As Integer = IIf(PrintController.IsPreview, 1, conPrintScale)
        Dim Page As Bitmap
        Dim g As Graphics
        Dim PageArgs As PrintPageEventArgs

        If e.PageSettings.Landscape Then
            PageSize = New Size(e.PageSettings.PaperSize.Height, e.PageSettings.PaperSize.Width)
        Else
            PageSize = New Size(e.PageSettings.PaperSize.Width, e.PageSettings.PaperSize.Height)
        End If

        Page = New Bitmap(PageSize.Width * Scale, PageSize.Height * Scale)
        g = Graphics.FromImage(Page)
        g.Clear(Color.White)
        g.ScaleTransform(Scale, Scale)

        PageArgs = New PrintPageEventArgs(g, e.MarginBounds, New Rectangle(New Point(0, 0), PageSize), e.PageSettings)
        MyBase.OnPrintPage(PageArgs)
        g.Dispose()

        e.HasMorePages = PageArgs.HasMorePages
        e.Cancel = PageArgs.Cancel

        If PrintController.IsPreview Then
            Pages.Add(Page)
        Else
            e.Graphics.DrawImage(Page, New Rectangle(New Point(0, 0), PageSize))
            Page.Dispose()
        End If
    End Sub

    Protected Overrides Sub OnEndPrint(ByVal e As PrintEventArgs)
        ' Under Mono the printed pages reach CUPS as drawn, landscape ones as landscape pages; a
        ' document that also says landscape has CUPS turn every page after the first to portrait and
        ' cut it off. The document goes to CUPS after this, so it goes as its pages are drawn.
        MyBase.OnEndPrint(e)
        If Not PrintController.IsPreview Then DefaultPageSettings.Landscape = False
    End Sub

End Class
