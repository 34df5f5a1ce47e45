''' <summary>
''' Builds an Insert statement, adding each column name and its value in parallel with a shared
''' comma delimiter so the two lists stay aligned. A value that trims to empty becomes Null. Any
''' other value is wrapped in the type specifier, which is ' for strings, # for dates and nothing
''' for numbers, and its single quotes are doubled. NumberLiteral strips thousands commas and throws
''' ArgumentException for text that is not an invariant-culture decimal. For example,
''' StringLiteral("Name","O'Neil") followed by NumberLiteral("Rent","1,200") gives "Insert into T
''' (Name,Rent)values('O''Neil',1200)".
''' </summary>
Public Class clsTableBuilderInsert
    Private mDelim As String = ""
    Private sbFields As New System.Text.StringBuilder
    Private sbValues As New System.Text.StringBuilder
    Private Sub Add(ByRef Field As String, ByRef Value As String, ByVal TypeSpecifier As String)
        Dim LValue As String = Value.Trim
        sbFields.Append(mDelim)
        sbValues.Append(mDelim)
        mDelim = ","
        sbFields.Append(Field)

        If LValue.Length > 0 Then
            sbValues.Append(TypeSpecifier)
            sbValues.Append(Value.Replace("'", "''"))
            sbValues.Append(TypeSpecifier)
        Else
            sbValues.Append("Null")
        End If
    End Sub
    Public Sub DateLiteral(ByRef Name As String, ByRef Value As String)
        Add(Name, DateText(Value), "#")
    End Sub
    Public Sub NumberLiteral(ByRef Name As String, ByRef Value As String)
        Add(Name, NumberText(Value), "")
    End Sub
    Private Shared Function NumberText(ByVal Value As String) As String
        Dim LValue As String = Value.Replace(",", "")
        Dim Parsed As Decimal
        If LValue.Trim.Length > 0 AndAlso Not Decimal.TryParse(LValue, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, Parsed) Then
            Throw New ArgumentException("Value is not a number.", "Value")
        End If
        Return LValue
    End Function
    Public Sub StringLiteral(ByRef Name As String, ByRef Value As String)
        Add(Name, Value, "'")
    End Sub
    Public Function ToString(ByRef Table As String) As String
        Return "Insert into " & Table & " (" & sbFields.ToString & ")values(" & sbValues.ToString & ")"
    End Function
End Class
