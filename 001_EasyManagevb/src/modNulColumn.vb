''' <summary>
''' Three DataGridTextBoxColumn subclasses that change only the value shown in a cell. Each reads
''' the bound value through the base class and shows DBNull as empty text.
''' </summary>
Module modNulColumn

    Public Class NulTextBoxColumn
        Inherits DataGridTextBoxColumn

        Protected Overrides Function GetColumnValueAtRow(ByVal cm As CurrencyManager, ByVal RowNum As Integer) As Object
            Dim obj As Object = MyBase.GetColumnValueAtRow(cm, RowNum)
            If obj.GetType Is GetType(DBNull) Then Return ""
            Return obj.ToString
        End Function
    End Class

    Public Class BoolCashCheckColumn
        Inherits DataGridTextBoxColumn

        Protected Overrides Function GetColumnValueAtRow(ByVal cm As CurrencyManager, ByVal RowNum As Integer) As Object
            Dim obj As Object = MyBase.GetColumnValueAtRow(cm, RowNum)
            If obj.GetType Is GetType(DBNull) Then Return ""
            ' The comparison is late-bound, and VB's True converts to -1, so True shows Check and
            ' False shows Cash.
            Return IIf(obj = -1, "Check", "Cash")
        End Function
    End Class

    Public Class PaidForTextBoxColumn
        Inherits DataGridTextBoxColumn

        Protected Overrides Function GetColumnValueAtRow(ByVal cm As CurrencyManager, ByVal RowNum As Integer) As Object
            Dim TextLength As Short
            Dim obj As Object = MyBase.GetColumnValueAtRow(cm, RowNum)
            If obj.GetType Is GetType(DBNull) Then Return ""
            TextLength = obj.ToString.Length
            If TextLength < 4 Then Return obj.ToString
            ' A slash goes before the last four characters, so "123456" shows as "12/3456", and
            ' exactly four characters gives "/1234".
            Return obj.ToString.Substring(0, TextLength - 4) & "/" & obj.ToString.Substring(TextLength - 4)
        End Function
    End Class

End Module
