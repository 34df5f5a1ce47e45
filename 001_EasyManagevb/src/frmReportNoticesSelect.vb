' Lets the user choose how to view notices: No opens frmReportNotices and Yes opens
' frmReportNoticesWord, each as a modal dialog.
Option Strict Off
Option Explicit On
Imports ucDateGetter
Public Class frmReportNoticesSelect
    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNo.Click
        Dim Notices As New frmReportNotices
        ' ShowDialog blocks this form until the report form closes, and this chooser stays open
        ' afterwards.
        Notices.ShowDialog()

    End Sub

    Private Sub btnYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnYes.Click
        Dim Notices As New frmReportNoticesWord
        Notices.ShowDialog()
    End Sub
End Class
