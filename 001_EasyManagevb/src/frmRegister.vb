''' <summary>
''' Dialog that accepts a registration key, takes its first six characters as a CPU id and writes
''' the rest through UpdateUnlock, but only if that CPU id's registration date is at most 7 days
''' old. Callers read flgRegister after the form closes to learn whether registration succeeded.
''' </summary>
Public Class frmRegister
    Public flgRegister As Boolean


    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.SetToolTip(btnExit, "Click to Exit this form")

    End Sub
    Private Sub txtRegistrationKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegistrationKey.TextChanged
        ' Register stays disabled while the key box is empty.
        btnRegister.Enabled = (txtRegistrationKey.Text.Length > 0)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        flgRegister = False
        Me.Close()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim RegKey As String = GetRegistrationKey(txtRegistrationKey)
        ' Nothing means GetRegistrationKey rejected the input, so the form stays open for another
        ' try.
        If RegKey Is Nothing Then
            Exit Sub
        End If

        Dim CPUID As String = RegKey.Substring(0, 6)
        ' Check the RegistrationDate for the CpuId
        If DateDiff(DateInterval.Day, GetRegistrationDate(CPUID), Now) > 7 Then
            ' DateDiff counts whole day boundaries, so a key dated 8 days ago gives 8 and is
            ' rejected, while one dated exactly 7 days ago still passes.
            MsgBox("Error: Registration key is older than 7 days and no longer viable. You must obtain a new key.", MsgBoxStyle.Critical)
            Exit Sub
        Else
            DbCmd.CommandText = UpdateUnlock(RegKey.Substring(6), CPUID)
            DbCmd.ExecuteNonQuery()
            ' Set before Close so the caller sees True once the dialog returns.
            Me.flgRegister = True
            Me.Close()
        End If
    End Sub
End Class
