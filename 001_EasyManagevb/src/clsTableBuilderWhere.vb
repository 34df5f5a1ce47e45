''' <summary>
''' Builds a Where clause. The first term is prefixed with " Where " and later ones with " And ", or
''' with " Or " between OrStart and OrEnd. OrStart writes the pending delimiter and makes "(" the
''' next prefix, and OrEnd closes the parenthesis and switches back to And. A value that trims to
''' empty yields "Name IS Null", and the condition is ignored. Otherwise the condition and the
''' specifier-wrapped value are appended with single quotes doubled, except under DoIn, which
''' appends the value unchanged. For example, StringLiteral("City","O'Hare"," = ") on a cleared
''' builder gives " Where City = 'O''Hare'".
''' </summary>
Public Class clsTableBuilderWhere
    Private Const conOr As String = " Or "
    Private Const conWhere As String = " Where "
    Private Const conAnd As String = " And "
    Private sb As New System.Text.StringBuilder
    Private mIn As Boolean
    Private mOr As Boolean
    Private mDelim As String

    Public Sub New()
        Clear()
    End Sub

    Private Sub Add(ByRef Name As String, ByRef Value As String, ByVal TypeSpecifier As String, ByVal Condition As String)
        Dim LValue As String = Value.Trim
        sb.Append(mDelim)
        mDelim = IIf(mOr, conOr, conAnd)
        sb.Append(Name)
        If LValue.Length > 0 Then
            sb.Append(Condition)
            sb.Append(TypeSpecifier)
            If mIn Then
                sb.Append(Value)
            Else
                sb.Append(Value.Replace("'", "''"))
            End If
            sb.Append(TypeSpecifier)
        Else
            sb.Append(" IS ")
            sb.Append("Null")
        End If
    End Sub
    Public Sub Clear()
        sb.Length = 0
        mDelim = conWhere
        mIn = False
        mOr = False
    End Sub
    Public Sub DateLiteral(ByRef Name As String, ByRef Value As String, ByRef Condition As String)
        Add(Name, DateText(Value), "#", Condition)
    End Sub
    Public Sub DoIn(ByRef Name As String, ByRef Value As String, ByRef Condition As String)
        mIn = True
        Add(Name, Value, "", Condition)
        mIn = False
    End Sub
    Public Sub NoLiteral(ByRef Name As String, ByRef Value As String, ByRef Condition As String)
        Add(Name, Value, "", Condition)
    End Sub
    Public Sub NumberLiteral(ByRef Name As String, ByRef Value As String, ByRef Condition As String)
        Add(Name, NumberText(Value), "", Condition)
    End Sub
    Private Shared Function NumberText(ByVal Value As String) As String
        Dim LValue As String = Value.Replace(",", "")
        Dim Parsed As Decimal
        If LValue.Trim.Length > 0 AndAlso Not Decimal.TryParse(LValue, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, Parsed) Then
            Throw New ArgumentException("Value is not a number.", "Value")
        End If
        Return LValue
    End Function
    Public Sub OrEnd()
        sb.Append(")")
        mOr = False
        mDelim = conAnd
    End Sub
    Public Sub OrStart()
        sb.Append(mDelim)
        mDelim = "("
        mOr = True
    End Sub
    Public Sub StringLiteral(ByRef Name As String, ByRef Value As String, ByRef Condition As String)
        Add(Name, Value, "'", Condition)
    End Sub
    Public Overrides Function ToString() As String
        ToString = sb.ToString
    End Function
End Class
