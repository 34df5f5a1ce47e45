''' <summary>
''' Runs a startup check on the shared connection. It first warns when tblVersion does not hold 60,
''' then enforces a 90-day demo period. An empty or missing registration key is replaced by "d" with
''' today's stamp and saved. While the key is "d", the user is told how many days remain, or, once
''' the period has ended, must register or the program ends. A successful registration jumps back to
''' read and check the registration info again.
''' </summary>
Module modGetDbVersion
    Public Sub GetDbVersion()
        Dim TimeDemo As Short
        Dim CriticalDays As Short
        Dim dtRegister As Date
        Dim strDays As String
        Dim slctDbVersion As New clsTableBuilderSelect
        Dim slctVersion As New clsTableBuilderSelect
        Dim SelectStr As String
        Dim frm As New frmRegister
        Dim dbVersion As Short

        OleDbOpen()
        slctDbVersion.AddField("Version")
        SelectStr = slctDbVersion.ToString("tblVersion")
        DbCmd.CommandText = SelectStr
        dbVersion = DbCmd.ExecuteScalar
        If dbVersion <> 60 Then
            MsgBox("Warning: the database version does not match this program. " &
                   "This program may fail at some point because of the mismatch." &
                   vbLf & vbLf & "Program expects version -> " & 60 &
                   vbLf & vbLf & "Database version -> " & CStr(dbVersion))
        End If


' Reached again after a successful registration, so the new key and date are read and rechecked
' before the connection is closed.
StartHere:
        GetRegistrationInfo(RegistrationKey, RegistrationDate)
        If IsNothing(RegistrationKey) Then
            RegistrationKey = "d"
            ' The stamp is written as day, two-digit year, month and is later handed to
            ' GetRegistrationDate.
            RegistrationDate = Format(Now, "ddyyMM")
            DbCmd.CommandText = UpdateUnlock(RegistrationKey, RegistrationDate)
            DbCmd.ExecuteNonQuery()
        ElseIf (RegistrationKey.Length = 0) Then
            RegistrationKey = "d"
            RegistrationDate = Format(Now, "ddyyMM")
            DbCmd.CommandText = UpdateUnlock(RegistrationKey, RegistrationDate)
            DbCmd.ExecuteNonQuery()
        End If

        If RegistrationKey = "d" Then
            dtRegister = GetRegistrationDate(RegistrationDate)
            TimeDemo = DateDiff(DateInterval.Day, dtRegister, Now)
            ' At 90 or more elapsed days the user can only register: answering No, or closing the
            ' form without registering, ends the program.
            If TimeDemo >= 90 Then
                If MsgBox("Critical error: Your " & 90 & _
                          " days demo period has run out. To continue to use this database it must first be registered. To register see our web site at blah blah blah. Then obtain a registration key. Finally register with that key." & _
                          vbCrLf & vbCrLf & "Do you have the key to register now?", _
                           MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.No Then
                    End 'User don't have key
                End If
                frm.ShowDialog()
                If frm.flgRegister Then 'registration successful
                    GoTo StartHere
                End If
                End 'Did not register. End app
            Else
                CriticalDays = 90 - TimeDemo
                ' For example, 88 elapsed days gives 2 and "2 days", while 89 gives 1 and the
                ' singular "1 day".
                strDays = IIf(CriticalDays = 1, "", "s")
                If MsgBox("Warning: " & CType(CriticalDays, String) & " day" & strDays & " remaining in demo period." & _
                          vbCrLf & vbCrLf & "Do you have the key to register now?", _
                          MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    frm.ShowDialog()
                    If frm.flgRegister Then 'registration successful
                        GoTo StartHere
                    End If
                End If
            End If
        End If
        OleDbClose()
    End Sub

End Module
