Imports System.Drawing.Printing

''' <summary>
''' The print preview of every report: shows the pages of Document with its table of contents and
''' closes with DialogResult.OK when the user asks to print, Cancel otherwise.
''' </summary>
Public Class ControlMethod

    Public Document As DocumentWithTOC
    Public LandscapeFlag As Boolean

    Private PageNow As Integer

    Private Sub ControlMethod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.SetToolTip(btnPrint, "Click to send to the printer")
        ToolTip1.SetToolTip(btnExit, "Click to Exit the preview")
        ToolTip1.SetToolTip(lstContents, "Click an entry to go to its page")

        ' The report's handlers draw every page once, adding the contents entries as they go.
        Document.DefaultPageSettings.Landscape = LandscapeFlag
        Document.PrintController = New PreviewPrintController
        Document.Print()

        For Each Entry As TableOfContentsEntry In Document.TableOfContents
            lstContents.Items.Add(Entry)
        Next

        ShowPage(0)
    End Sub

    Private Sub ShowPage(ByVal Page As Integer)
        If Page < 0 Or Page >= Document.Pages.Count Then Exit Sub

        PageNow = Page
        picPage.Image = Document.Pages(Page)
        pnlPage.AutoScrollPosition = New Point(0, 0)
        lblPage.Text = "Page " & (Page + 1) & " of " & Document.Pages.Count
        btnPrevious.Enabled = Page > 0
        btnNext.Enabled = Page < Document.Pages.Count - 1
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        ShowPage(PageNow - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ShowPage(PageNow + 1)
    End Sub

    Private Sub lstContents_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstContents.SelectedIndexChanged
        ' PageNumber counts from 1, as the reports' PageSoFar does.
        If lstContents.SelectedIndex >= 0 Then ShowPage(lstContents.SelectedItem.PageNumber - 1)
    End Sub

End Class
