Module modReplaceApostrophe

    Public Function xReplaceApostrophe(ByRef sss As String) As String

        Dim Temp As String = sss.Trim

        Return Temp.Replace("'", "''")

    End Function


End Module
