''' <summary>
''' A small tool window holding one single-date MonthCalendar. SetLeftTop places it just below a
''' given control's bottom-left corner. Choosing a date stores it as short-date text in SelectedDate
''' and closes the window, so a caller that shows it modally reads SelectedDate afterwards and gets
''' an empty string when the window was closed without a pick.
''' </summary>
Public Class frmCalendar
    Inherits System.Windows.Forms.Form

    Friend WithEvents MonthCalendar1 As New MonthCalendar
    Private strSelectedDate As String = ""

    ReadOnly Property SelectedDate() As String
        Get
            Return strSelectedDate
        End Get
    End Property

    Public Sub New()
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        Text = "Double-click a date"
        MonthCalendar1.MaxSelectionCount = 1
        Controls.Add(MonthCalendar1)
        ClientSize = MonthCalendar1.Size
    End Sub

    Sub SetLeftTop(ByVal frm As Form, ByVal ctl As Control)
        ' Opens just below the date control that asked for it.
        Dim pt As Point = ctl.PointToScreen(New Point(0, ctl.Height))
        Left = pt.X
        Top = pt.Y
    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) _
    Handles MonthCalendar1.DateSelected
        strSelectedDate = e.Start.ToShortDateString
        Close()
    End Sub

End Class
