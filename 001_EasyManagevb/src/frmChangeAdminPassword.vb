''' <summary>
''' Changes the stored password of the admin or poweruser account. DoSave, run by Save or F5,
''' rejects unmatched entries, sets the column picked by the radio buttons in a
''' clsTableBuilderUpdate, and executes its tblAdmin statement through the shared DbCmd between
''' OleDbOpen and OleDbClose.
''' </summary>
Public Class frmChangeAdminPassword
    Private Sub frmChangeAdminPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnEnter.Top = btnIgnore.Top

        ToolTip1.SetToolTip(Me.btnIgnore, "Click to Exit this form")
        ToolTip1.SetToolTip(Me.btnSave, "Click to Save")
    End Sub
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        SendKeys.Send("{tab}")
    End Sub
    Private Sub frmChangeAdminPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only the first box is checked here; a differing confirmation is still rejected inside
        ' DoSave.
        If e.KeyCode = Keys.F5 And TextBox1.Text.Length > 0 Then
            Me.btnSave.Focus()
            DoSave()
        End If
    End Sub
    Private Sub btnIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnore.Click
        Me.Close()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DoSave()
    End Sub
    Private Sub DoSave()
        Dim tu As New clsTableBuilderUpdate
        If TextBox1.Text <> TextBox2.Text Then
            MsgBox("Error: Password and Confirm Password do not match. Try again.", MsgBoxStyle.Critical)
            TextBox1.Focus()
            Exit Sub
        End If
        OleDbOpen()
        ' Each checked option adds one column; with neither checked, no column is added.
        If Me.rbAdmin.Checked Then
            tu.StringLiteral("admin", Me.TextBox1.Text)
        End If
        If Me.rbPowerUser.Checked Then
            tu.StringLiteral("poweruser", Me.TextBox1.Text)
        End If
        DbCmd.CommandText = tu.ToString("tblAdmin")
        ' Finally closes the connection even when the query throws; the exception then skips the
        ' success message, and the form stays open.
        Try
            DbCmd.ExecuteNonQuery()
        Finally
            OleDbClose()
        End Try
        MsgBox(IIf(rbAdmin.Checked, rbAdmin.Text, rbPowerUser.Text) & " password has been changed")
        Me.Close()
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged
        ' Wired to both boxes, so Save hides again as soon as either is emptied.
        Me.btnSave.Visible = TextBox1.Text.Length > 0 And TextBox2.Text.Length > 0
    End Sub


    Private Sub rbPowerUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAdmin.Click, rbPowerUser.Click
        TextBox1.Focus()
    End Sub
End Class
