''' <summary>
''' Dialog that asks for a new company name and returns it in NewName for the caller to read after
''' ShowDialog: the name plus ".mdb" on save, Nothing on exit. Typing is limited to letters, digits
''' and control keys such as Backspace. The default database name is refused, and the dialog stays
''' open after the refusal. F5 saves like the Save button.
''' </summary>
Public Class frmMultipleCompaniesCreate
    Public NewName As String
    Private Sub frmMultipleCompaniesCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click to Ignore")
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click to Save")
    End Sub

    Private Sub txtCompanyName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyName.TextChanged
        Me.btnSave.Visible = (Me.txtCompanyName.Text.Length > 0)
    End Sub
    Private Sub txtCompanyName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyName.KeyPress
        If Not (Char.IsLetterOrDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call DoSave()
    End Sub
    Private Sub DoSave()
        NewName = Me.txtCompanyName.Text & ".mdb"
        ' The comparison ignores case, so any casing of the default name is refused.
        If NewName.ToLower = conFileDefaultMDB.ToLower Then
            Call MsgBox("Error: cannot use the default MDB name", MsgBoxStyle.Critical)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        NewName = Nothing
        Me.Close()
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If GotF5(e, Me.btnSave) Then Call DoSave()
    End Sub
End Class
