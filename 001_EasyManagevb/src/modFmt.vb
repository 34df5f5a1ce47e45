''' <summary>
''' Turns text into display strings using the shared format patterns. Empty or unparsable input
''' gives "", except in FmtNumber, which hands non-numeric text back unchanged.
''' </summary>
Module modFmt
    Public strFmtDate As String = "MM/dd/yyyy"
    Public strFmtSingle As String = "#,##0.00"
    Public strFmtNumber As String = "0.00"

    Public Function FmtDate(ByVal sss As String) As String
        If sss.Length = 0 Then Return ""
        If Not IsDate(sss) Then Return ""
        Return Format(CDate(sss), strFmtDate)
    End Function

    Public Function FmtDollar(ByVal sss As String) As String
        If Not sss.Length > 0 Then Return ""
        If Not IsNumeric(sss) Then Return ""
        ' For example "1234.5" becomes "1,234.50" here, while FmtNumber gives "1234.50".
        Return Format(CDbl(sss), strFmtSingle)
    End Function

    Public Function FmtNumber(ByVal sss As String) As String
        If sss.Length = 0 Then Return ""
        If Not IsNumeric(sss) Then Return sss
        Return Format(CDbl(sss), strFmtNumber)
    End Function

End Module
