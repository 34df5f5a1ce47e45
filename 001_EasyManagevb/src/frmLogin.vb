Imports System.ComponentModel

Public Class frmLogin

    Public flgPasswordAdmin As Boolean = False
    Public flgPasswordPowerUser As Boolean = False
    Public strPasswordAdmin As String
    Public strPasswordPowerUser As String

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmLogin_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs on every way of closing; the entry and the passwords are compared in lower case.
        flgPasswordAdmin = (txtPassword.Text.ToLower = LCase(strPasswordAdmin))
        flgPasswordPowerUser = (txtPassword.Text.ToLower = LCase(strPasswordPowerUser))
    End Sub
End Class
