' Edits three comments and a note, and tells the caller through flgSave whether to keep them. Save
' only shows after a text box changes. Save closes the form with flgSave True and Exit closes it
' with flgSave False. The note is edited in a larger frmMemo dialog that opens whenever the note
' box gets focus.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic

Public Class frmMovedOutCommentsNotes

    ''' <summary>
    ''' Read by the caller after close: True only when Save closed the form.
    ''' </summary>
    Public flgSave As Boolean
    Public ID As String

    Private Sub frmMovedOutCommentsNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The Enter button is put in the same horizontal position as Exit.
        btnEnter.Left = btnExit.Left

        'btnSave is visible only when changes are made
        btnSave.Visible = False

        'Tool tips
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")
        ToolTip1.SetToolTip(btnSave, "Click to Save")

    End Sub

    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' Enter acts like Tab, moving focus to the next control.
        System.Windows.Forms.SendKeys.Send("{tab}")

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        flgSave = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Any edit to the four boxes shows Save, including the text written back from the memo dialog.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment_1.TextChanged, txtComment_2.TextChanged, txtComment_3.TextChanged, txtNote.TextChanged
        btnSave.Visible = True

    End Sub

    Private Sub txtNote_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNote.Enter


        'Provide an enlarged form for ease of entry
        Dim mForm As New frmMemo
        mForm.Memo = txtNote.Text
        ' The dialog is modal, so the text is copied back only after it closes.
        mForm.ShowDialog()

        'Get text
        txtNote.Text = mForm.Memo
        ' The dialog was created here, so it is disposed here once its text has been read.
        mForm.Dispose()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        flgSave = True
        Me.Close()

    End Sub
End Class
