' Password dialog that, however it closes, sets a public flag to whether the lowercased entry
' equals the expected password the caller supplies.
Imports System.ComponentModel

Public Class frmAdministratorLogin

    Public flgPasswordAdmin As Boolean = False
    Public strPasswordAdmin As String

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmAdministratorLogin_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only the entry is lowercased, so an expected password containing capitals never matches.
        flgPasswordAdmin = (txtPassword.Text.ToLower = strPasswordAdmin)
    End Sub
End Class
