''' <summary>
''' Larger window to edit a note: Memo is set before ShowDialog and holds the edited text after
''' the form closes.
''' </summary>
Public Class frmMemo

    Public Memo As String

    Private Sub frmMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMemo.Text = Memo
        txtMemo.SelectionStart = txtMemo.Text.Length
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmMemo_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs on every way of closing, so the text always goes back to the caller.
        Memo = txtMemo.Text
    End Sub
End Class
