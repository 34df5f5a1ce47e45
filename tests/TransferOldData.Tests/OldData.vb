Imports System.IO
Imports System.Text

' Writes small dBase III files as the old DOS EasyManage left them: one header, 32 bytes a field,
' then fixed-width records, each after a blank deletion flag.
Public Module OldData

    ''' <summary>
    ''' Each Rows entry holds one record's values in the order of Fields; a Nothing value is written
    ''' as blanks.
    ''' </summary>
    Public Sub WriteDbf(ByVal FileName As String, ByVal Fields As String, ByVal ParamArray Rows()() As String)
        ' Fields: "NAME:C25,RENT:N10.2,MOVEDIN:D8,BYCHECK:L1"
        Dim Names As New List(Of String), Types As New List(Of Char), Widths As New List(Of Integer), Places As New List(Of Integer)
        For Each Field As String In Fields.Split(","c)
            Dim Parts() As String = Field.Split(":"c)
            ' "N10.2" gives width 10 and 2 decimal places; "D8" gives width 8 and 0 places.
            Dim Size() As String = Parts(1).Substring(1).Split("."c)
            Names.Add(Parts(0)) : Types.Add(Parts(1)(0)) : Widths.Add(CInt(Size(0)))
            Places.Add(If(Size.Length > 1, CInt(Size(1)), 0))
        Next
        Using Out As New BinaryWriter(File.Create(FileName))
            Out.Write(CByte(3)) : Out.Write(New Byte() {107, 1, 1})
            ' The record count, as a four-byte little-endian integer.
            Out.Write(Rows.Length)
            ' Header length is the 32-byte file header, 32 bytes per field descriptor, and one
            ' terminator byte: four fields make 161.
            Out.Write(CShort(32 + 32 * Names.Count + 1))
            ' Record length counts the deletion flag: widths 25+10+8+1 make 45.
            Out.Write(CShort(1 + Widths.Sum))
            Out.Write(New Byte(19) {})
            For I As Integer = 0 To Names.Count - 1
                Out.Write(Encoding.ASCII.GetBytes(Names(I).PadRight(11, ChrW(0))))
                Out.Write(CByte(AscW(Types(I)))) : Out.Write(New Byte(3) {})
                Out.Write(CByte(Widths(I))) : Out.Write(CByte(Places(I))) : Out.Write(New Byte(13) {})
            Next
            Out.Write(CByte(&HD))
            For Each Row As String() In Rows
                Out.Write(CByte(AscW(" "c)))
                For I As Integer = 0 To Names.Count - 1
                    Dim Text As String = If(Row(I), "")
                    ' Numbers are right-aligned and all others left-aligned; Substring cuts
                    ' overlong values to the field width.
                    Text = If(Types(I) = "N"c, Text.PadLeft(Widths(I)), Text.PadRight(Widths(I)))
                    Out.Write(Encoding.ASCII.GetBytes(Text.Substring(0, Widths(I))))
                Next
            Next
            ' End-of-file marker after the last record.
            Out.Write(CByte(&H1A))
        End Using
    End Sub

End Module
