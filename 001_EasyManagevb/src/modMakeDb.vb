Module modMakeDb
    Public Function MakeDbDateLiteral(ByVal sss As String) As String
        ' The # delimiters make an Access date literal; the text itself is not checked.
        MakeDbDateLiteral = "#" & sss.Trim & "#"
    End Function

    ' The text of a date literal for the table builders: a date with no # in it, or empty.
    Public Function DateText(ByVal Value As String) As String
        If Value.Trim.Length > 0 AndAlso (Value.Contains("#") OrElse Not IsDate(Value)) Then
            Throw New ArgumentException("Value is not a date.", "Value")
        End If
        Return Value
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
