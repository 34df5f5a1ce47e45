' Opens an ADODB recordset for a query on an already open connection, with a static cursor and
' optimistic locking, and replaces whatever RS held.
Imports ADODB

Module modOpenAccRs

    Public Sub OpenAccRS(ByRef sss As String, ByRef RS As Recordset, ByRef conn As Connection)

        On Error GoTo OpenAccRS_error


        RS = New Recordset

        RS.Open(sss, conn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        Exit Sub

' Any failure shows the error and the query text, then ends the whole application, so a caller
' never gets a failed recordset back.
OpenAccRS_error:

        MsgBox("Error: " & Err.Description & vbCrLf & vbCrLf & "Recordset= """ & sss & """", MsgBoxStyle.Critical)

        End ' ENDer of application!

    End Sub

End Module
