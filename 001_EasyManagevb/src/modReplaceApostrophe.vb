''' <summary>
''' Trims a value and doubles each single quote so it can sit inside a quoted SQL string, e.g. it's
''' becomes it''s.
''' </summary>
Module modReplaceApostrophe

    Public Function xReplaceApostrophe(ByRef sss As String) As String

        Return sss.Trim.Replace("'", "''")

    End Function


End Module
