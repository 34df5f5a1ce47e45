''' <summary>
''' Builds the Set list of an Update statement. The first assignment is prefixed with " Set " and
''' later ones with a comma, and Clear resets this so the builder can be reused. A non-blank value
''' is wrapped in its type specifier with single quotes doubled. A blank value becomes Null for the
''' date-like columns listed by name or for any unquoted type, null for the Email columns, and
''' otherwise an empty string literal. NumberLiteral strips thousands commas and rejects
''' non-numbers. For example, StringLiteral("City","") then NumberLiteral("Rent","900") gives
''' "Update T Set City='',Rent=900".
''' </summary>
Public Class clsTableBuilderUpdate
    Private mDelim As String = " Set "
    Private sb As New System.Text.StringBuilder
    Private Sub Add(ByRef Name As String, ByRef Value As String, ByVal TypeSpecifier As String)
        Dim LValue As String = Value.Trim
        sb.Append(mDelim)
        mDelim = ","
        sb.Append(Name)
        sb.Append("=")
        If LValue.Length > 0 Then
            sb.Append(TypeSpecifier)
            sb.Append(Value.Replace("'", "''"))
            sb.Append(TypeSpecifier)
        Else
            If Name = "MovedIn" Or Name = "MovedOut" Or Name = "LeaseExpire" Or Name = "LastRaise" Or Name = "SmokeDate" Or Name = "PaidForDate" Or TypeSpecifier.Length = 0 Then
                sb.Append("Null")
            Else
                If Name = "Email_1" Or Name = "Email_2" Or Name = "Email_3" Or Name = "Email_4" Then
                    sb.Append("null")
                Else
                    'will crash if name space is left blank and size is assigned - therefore assign ''
                    sb.Append("''")
                End If
            End If
        End If
    End Sub
    Public Sub Clear()
        sb.Length = 0
        mDelim = " Set "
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
    Public Sub NoLiteral(ByRef Name As String, ByRef Value As String)
        Add(Name, Value, "")
    End Sub
    Public Sub StringLiteral(ByRef Name As String, ByRef Value As String)
        Add(Name, Value, "'")
    End Sub
    Public Function ToString(ByRef Table As String) As String
        ToString = "Update " & Table & sb.ToString
    End Function
End Class
