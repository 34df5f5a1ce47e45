' Stand-in for the "Microsoft dBase Driver (*.dbf)" ODBC driver, which is not to be had here: the
' System.Data.Odbc classes that TransferOldData calls, reading each .dbf file of the connection
' string's DefaultDir as a table ("Select * from NAME" reads NAME.dbf). Decodes dBase III character,
' numeric, date and logical fields.
Imports System.IO
Imports System.Text

Namespace Global.System.Data.Odbc

    Public Class OdbcConnection
        Implements IDisposable

        Public ConnectionString As String
        Friend DefaultDir As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal Connect As String)
            ConnectionString = Connect
        End Sub

        Public Sub Open()
            DefaultDir = Nothing
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Pair() As String = Part.Split(New Char() {"="c}, 2)
                If Pair.Length = 2 AndAlso Pair(0).Trim.ToLower = "defaultdir" Then DefaultDir = Path.GetFullPath(Pair(1).Trim)
            Next
            If DefaultDir Is Nothing OrElse Not Directory.Exists(DefaultDir) Then
                Throw New OdbcException("Invalid DefaultDir: " & DefaultDir)
            End If
        End Sub

        Public Sub Close()
            DefaultDir = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OdbcException
        Inherits Exception
        Public Sub New(ByVal Message As String)
            MyBase.New(Message)
        End Sub
    End Class

    Public Class OdbcCommand
        Public Connection As OdbcConnection
        Public CommandText As String

        Public Function ExecuteReader() As OdbcDataReader
            Dim Words() As String = CommandText.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' Only a four-word Select * from TABLE is accepted here; the real OdbcCommand hands
            ' any SQL text to the driver.
            If Words.Length <> 4 OrElse Words(0).ToLower <> "select" OrElse Words(1) <> "*" OrElse Words(2).ToLower <> "from" Then
                Throw New OdbcException("Only Select * from TABLE is read: " & CommandText)
            End If
            ' Table names are matched as Windows does, whatever their case.
            For Each FileName As String In Directory.GetFiles(Connection.DefaultDir)
                If Path.GetFileName(FileName).ToLower = Words(3).ToLower & ".dbf" Then
                    Return New OdbcDataReader(File.ReadAllBytes(FileName))
                End If
            Next
            Throw New OdbcException("Table not found: " & Words(3))
        End Function
    End Class

    Public Class OdbcDataReader
        Private Data() As Byte
        Private Names As New List(Of String)
        Private Types As New List(Of Char)
        Private Widths As New List(Of Integer)
        Private Decimals As New List(Of Integer)
        Private RowCount, HeaderLength, RecordLength, Row As Integer
        Private Values() As Object
        Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

        Friend Sub New(ByVal Bytes() As Byte)
            Data = Bytes
            RowCount = BitConverter.ToInt32(Data, 4)
            HeaderLength = BitConverter.ToInt16(Data, 8)
            RecordLength = BitConverter.ToInt16(Data, 10)
            Dim Pos As Integer = 32
            Do While Data(Pos) <> &HD
                Names.Add(Ansi.GetString(Data, Pos, 11).Split(ChrW(0))(0))
                Types.Add(ChrW(Data(Pos + 11)))
                Widths.Add(Data(Pos + 16))
                Decimals.Add(Data(Pos + 17))
                Pos += 32
            Loop
            Row = -1
        End Sub

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return Names.Count
            End Get
        End Property

        ''' <summary>
        ''' Only an index by position is taken here; the real OdbcDataReader also finds a column by
        ''' name.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Object
            Get
                Return Values(Index)
            End Get
        End Property

        Public Function Read() As Boolean
            Do
                Row += 1
                If Row >= RowCount Then Return False
                ' A record marked "*" is deleted and skipped.
            Loop While Data(HeaderLength + Row * RecordLength) = AscW("*"c)
            Dim Pos As Integer = HeaderLength + Row * RecordLength + 1
            ReDim Values(Names.Count - 1)
            For Idx As Integer = 0 To Names.Count - 1
                Values(Idx) = Decode(Ansi.GetString(Data, Pos, Widths(Idx)), Types(Idx), Decimals(Idx))
                Pos += Widths(Idx)
            Next
            Return True
        End Function

        Private Shared Function Decode(ByVal Text As String, ByVal Type As Char, ByVal Places As Integer) As Object
            Select Case Type
                Case "C"c
                    Return Text.TrimEnd
                Case "N"c, "F"c
                    If Text.Trim.Length = 0 Then Return DBNull.Value
                    If Places = 0 Then Return Double.Parse(Text.Trim, Globalization.CultureInfo.InvariantCulture)
                    Return Decimal.Parse(Text.Trim, Globalization.CultureInfo.InvariantCulture)
                Case "D"c
                    If Text.Trim.Length = 0 Then Return DBNull.Value
                    Return New Date(CInt(Text.Substring(0, 4)), CInt(Text.Substring(4, 2)), CInt(Text.Substring(6, 2)))
                Case "L"c
                    If "YyTt".IndexOf(Text(0)) >= 0 Then Return True
                    If "NnFf".IndexOf(Text(0)) >= 0 Then Return False
                    Return DBNull.Value
                Case Else
                    Return Text.TrimEnd
            End Select
        End Function

        ''' <summary>
        ''' Gives only the ColumnName and ColumnSize columns, whereas the real OdbcDataReader's
        ''' schema table has many more, such as ColumnOrdinal and DataType.
        ''' </summary>
        Public Function GetSchemaTable() As DataTable
            Dim Schema As New DataTable("SchemaTable")
            Schema.Columns.Add("ColumnName", GetType(String))
            Schema.Columns.Add("ColumnSize", GetType(Integer))
            For Idx As Integer = 0 To Names.Count - 1
                Schema.Rows.Add(Names(Idx), Widths(Idx))
            Next
            Return Schema
        End Function

        Public Sub Close()
            Data = Nothing
        End Sub
    End Class

End Namespace
