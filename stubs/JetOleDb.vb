' Stands in for System.Data.OleDb with the Microsoft.Jet.OLEDB.4.0 provider (Mono throws "OleDb is
' not implemented"). Declared in the project's own sources, these classes are used instead of the
' framework's. The work is done by the Jet stand-in over SQLite (JetSql.vb): Access SQL is
' translated, saved queries run, values come back typed as Jet gives them.
Imports Mono.Data.Sqlite
Imports JetStandIn

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' This class implements neither IDisposable nor a State property, unlike the framework's
    ''' OleDbConnection. A Using block over it does not compile, and its state cannot be read.
    ''' </summary>
    Public Class OleDbConnection
        Private mConnectionString As String = ""
        Friend Db As JetDatabase

        Public Property ConnectionString() As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal Value As String)
                If Db IsNot Nothing Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property while the connection (state=Open) is open.")
                mConnectionString = Value
            End Set
        End Property

        Public Sub Open()
            If Db IsNot Nothing Then Throw New InvalidOperationException("The connection is already Open (state=Open).")
            Db = New JetDatabase(mConnectionString)
        End Sub

        Public Sub Close()
            If Db Is Nothing Then Exit Sub
            Db.Close()
            Db = Nothing
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName() As String
        Public Property Value() As Object
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Items As New List(Of OleDbParameter)

        Public Function Add(ByVal Value As OleDbParameter) As OleDbParameter
            Items.Add(Value)
            Return Value
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub

        ''' <summary>
        ''' Names are kept here and used when binding (see JetDatabase.Prepare), unlike the
        ''' framework's OleDb provider, which ignores parameter names and binds each value by its
        ''' order alone.
        ''' </summary>
        Friend Function Values() As List(Of KeyValuePair(Of String, Object))
            Return Items.ConvertAll(Function(P) New KeyValuePair(Of String, Object)(P.ParameterName, P.Value))
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection() As OleDbConnection
        Public Property CommandText() As String = ""
        Public ReadOnly Property Parameters() As New OleDbParameterCollection

        Friend Function Prepare() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Db Is Nothing Then
                Throw New InvalidOperationException("The command requires an open and available Connection. The connection's current state is closed.")
            End If
            Return Connection.Db.Prepare(CommandText, Parameters.Values)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim Cmd As SqliteCommand = Prepare()
            Try
                Return New OleDbDataReader(Cmd, Cmd.ExecuteReader())
            Catch
                Cmd.Dispose()
                Throw
            End Try
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using Cmd As SqliteCommand = Prepare()
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>The first column of the first row, or Nothing when there is no row.</summary>
        Public Function ExecuteScalar() As Object
            Using Cmd As SqliteCommand = Prepare()
                Using R As SqliteDataReader = Cmd.ExecuteReader()
                    If R.FieldCount = 0 OrElse Not R.Read() Then Return Nothing
                    Return JetDatabase.JetValue(R, 0)
                End Using
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Cmd As SqliteCommand
        Private ReadOnly R As SqliteDataReader

        Friend Sub New(ByVal Cmd As SqliteCommand, ByVal R As SqliteDataReader)
            Me.Cmd = Cmd
            Me.R = R
        End Sub

        Public Function Read() As Boolean
            Return R.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal Ordinal As Integer) As Object
            Get
                Return JetDatabase.JetValue(R, Ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return JetDatabase.JetValue(R, R.GetOrdinal(Name))
            End Get
        End Property

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return R.FieldCount
            End Get
        End Property

        Public Function GetName(ByVal Ordinal As Integer) As String
            Return R.GetName(Ordinal)
        End Function

        Public Sub Close()
            If R.IsClosed Then Exit Sub
            R.Close()
            Cmd.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand() As OleDbCommand

        Public Function Fill(ByVal DataSet As DataSet) As Integer
            Return Fill(DataSet, "Table")
        End Function

        ''' <summary>
        ''' Adds the rows to the table of that name, made when missing; columns are matched by
        ''' name and added when missing, as the framework's adapter does.
        ''' </summary>
        Public Function Fill(ByVal DataSet As DataSet, ByVal SrcTable As String) As Integer
            Dim Table As DataTable
            If DataSet.Tables.Contains(SrcTable) Then
                Table = DataSet.Tables(SrcTable)
            Else
                Table = DataSet.Tables.Add(SrcTable)
            End If
            Dim Rows As New List(Of Object())
            Dim Names As New List(Of String)
            ' A closed connection fails here, unlike the framework's adapter, which opens a closed
            ' connection for the fill and closes it afterwards. With no SelectCommand set, this
            ' raises a NullReferenceException where the framework throws an
            ' InvalidOperationException.
            Using Cmd As SqliteCommand = SelectCommand.Prepare()
                Using R As SqliteDataReader = Cmd.ExecuteReader()
                    For I As Integer = 0 To R.FieldCount - 1
                        Names.Add(R.GetName(I))
                    Next
                    Do While R.Read()
                        Dim Values(R.FieldCount - 1) As Object
                        For I As Integer = 0 To R.FieldCount - 1
                            Values(I) = JetDatabase.JetValue(R, I)
                        Next
                        Rows.Add(Values)
                    Loop
                End Using
            End Using
            For I As Integer = 0 To Names.Count - 1
                If Not Table.Columns.Contains(Names(I)) Then
                    ' A computed column takes the type its values share; whole and fractional
                    ' numbers together make Double.
                    Dim ColumnType As Type = Nothing
                    For Each Row As Object() In Rows
                        If TypeOf Row(I) Is DBNull Then Continue For
                        Dim T As Type = Row(I).GetType
                        If ColumnType Is Nothing OrElse ColumnType Is T Then
                            ColumnType = T
                        ElseIf IsNumeric(Row(I)) AndAlso Not TypeOf Row(I) Is String AndAlso ColumnType IsNot GetType(String) AndAlso ColumnType IsNot GetType(Date) Then
                            ColumnType = GetType(Double)
                        Else
                            ColumnType = GetType(Object)
                        End If
                    Next
                    If ColumnType Is Nothing Then ColumnType = GetType(String)
                    Table.Columns.Add(Names(I), ColumnType)
                End If
            Next
            Table.BeginLoadData()
            For Each Row As Object() In Rows
                Dim Values(Table.Columns.Count - 1) As Object
                For C As Integer = 0 To Values.Length - 1
                    Values(C) = DBNull.Value
                Next
                For I As Integer = 0 To Names.Count - 1
                    Values(Table.Columns(Names(I)).Ordinal) = Row(I)
                Next
                Table.LoadDataRow(Values, True)
            Next
            Table.EndLoadData()
            Return Rows.Count
        End Function
    End Class

End Namespace
