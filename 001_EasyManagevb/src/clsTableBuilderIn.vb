''' <summary>
''' Builds an In list: each value is quoted and its quotes doubled, so "a" and "O'B" give
''' "('a','O''B')".
''' </summary>
Public Class clsTableBuilderIn
    Private CommaDelimited As New clsCommaDelimited
    Public Sub AddField(ByRef DbField As String)
        CommaDelimited.AddField("'" & DbField.Replace("'", "''") & "'")
    End Sub
    Public Overrides Function ToString() As String
        ToString = "(" & CommaDelimited.ToString & ")"
    End Function
End Class
