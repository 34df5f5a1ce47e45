Module modMakeDb
    Public Function MakeDbDateLiteral(ByVal sss As String) As String
        ' The # delimiters make an Access date literal; the text itself is not checked.
        MakeDbDateLiteral = "#" & sss.Trim & "#"
    End Function

    Public Function MakeDbNoLiteral(ByVal sss As String) As String
        ' Strips thousands separators, so "1,234.50" becomes 1234.50.
        MakeDbNoLiteral = sss.Trim.Replace(",", "")
    End Function

    Public Function MakeDbStringLiteral(ByVal sss As String) As String
        ' Doubling embedded quotes keeps a name like O'Neil inside one literal.
        MakeDbStringLiteral = "'" & sss.Trim.Replace("'", "''") & "'"
    End Function
End Module
