''' <summary>
''' Builds a Delete statement: the added fields are joined by commas, giving "Delete a,b From T" for
''' table T.
''' </summary>
Public Class clsTableBuilderDelete
    Private CommaDelimited As New clsCommaDelimited
    Public Sub AddField(ByRef DbField As String)
        CommaDelimited.AddField(DbField)
    End Sub
    Public Function ToString(ByRef Table As String) As String
        Return "Delete " & CommaDelimited.ToString & " From " & Table
    End Function
End Class
