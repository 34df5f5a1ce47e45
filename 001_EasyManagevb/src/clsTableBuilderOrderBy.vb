''' <summary>
''' Builds an " Order by a,b" clause from the added fields, with a leading space so it can be
''' appended to a query.
''' </summary>
Public Class clsTableBuilderOrderBy
    Private CommaDelimited As New clsCommaDelimited
    Public Sub AddField(ByRef DbField As String)
        CommaDelimited.AddField(DbField)
    End Sub
    Public Overrides Function ToString() As String
        Return " Order by " & CommaDelimited.ToString
    End Function
End Class
