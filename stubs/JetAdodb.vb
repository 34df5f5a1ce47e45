' Stands in for ADODB (Microsoft ActiveX Data Objects, a COM library not to be had here) over the
' Jet stand-in (JetSql.vb): a Connection that opens an .mdb by its Jet connection string and
' executes Access SQL, and a static Recordset that reads rows and adds new ones.
Imports Mono.Data.Sqlite
Imports JetStandIn

Namespace Global.ADODB

    Public Enum CursorTypeEnum
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Class Connection
        Friend Db As JetDatabase

        Public Sub Open(ByVal ConnectionString As String)
            If Db IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            Db = New JetDatabase(ConnectionString)
        End Sub

        ''' <summary>Runs Access SQL or a saved query's name; a select gives an open Recordset.</summary>
        Public Function Execute(ByVal CommandText As String) As Recordset
            If Db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Using Cmd As SqliteCommand = Db.Prepare(CommandText, New List(Of KeyValuePair(Of String, Object)))
                Using R As SqliteDataReader = Cmd.ExecuteReader()
                    ' A command that returns no columns gives Nothing here, whereas ADO's Execute
                    ' gives a closed Recordset.
                    If R.FieldCount = 0 Then Return Nothing
                    Dim Rs As New Recordset
                    Rs.Load(R, Me, Nothing)
                    Return Rs
                End Using
            End Using
        End Function

        Public Sub Close()
            If Db Is Nothing Then Exit Sub
            Db.Close()
            Db = Nothing
        End Sub
    End Class

    Public Class Field
        Private ReadOnly Rs As Recordset
        Private ReadOnly Index As Integer

        Friend Sub New(ByVal Rs As Recordset, ByVal Index As Integer)
            Me.Rs = Rs
            Me.Index = Index
        End Sub

        ''' <summary>
        ''' Only a row begun with AddNew can be set here; ADO with an optimistic lock also lets the
        ''' current row's fields be changed and saved by Update.
        ''' </summary>
        Public Property Value() As Object
            Get
                Return Rs.GetValue(Index)
            End Get
            Set(ByVal NewValue As Object)
                Rs.SetValue(Index, NewValue)
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly Rs As Recordset

        Friend Sub New(ByVal Rs As Recordset)
            Me.Rs = Rs
        End Sub

        ''' <summary>A field by position.</summary>
        Default Public ReadOnly Property Item(ByVal Ordinal As Integer) As Field
            Get
                ' Only an ordinal is taken here; ADO's Fields also finds a field by its name.
                If Ordinal < 0 OrElse Ordinal >= Rs.Names.Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Field(Rs, Ordinal)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A static recordset: Open reads every row of a table, saved query or SELECT; AddNew and
    ''' Update add a row to the table opened, with the values converted to its columns' types.
    ''' </summary>
    Public Class Recordset
        Friend ReadOnly Names As New List(Of String)
        Private ReadOnly Types As New List(Of String)
        Private ReadOnly Rows As New List(Of Object())
        Private Position As Integer
        Private TableName As String
        Private Conn As Connection
        Private NewRow As Object()
        Private NewSet As Boolean()
        Private IsOpen As Boolean

        ''' <summary>
        ''' CursorType and LockType are ignored: every recordset here is static and reads all its
        ''' rows at once, while ADO uses the cursor and lock asked for.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum)
            If IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            Dim Cn As Connection = CType(ActiveConnection, Connection)
            If Cn Is Nothing OrElse Cn.Db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Dim Sql As String = CStr(Source).Trim
            Dim Table As String = Nothing
            If Cn.Db.Tables.Contains(Sql) Then
                Table = Sql
                Sql = "SELECT * FROM [" & Sql & "]"
            End If
            Using Cmd As SqliteCommand = Cn.Db.Prepare(Sql, New List(Of KeyValuePair(Of String, Object)))
                Using R As SqliteDataReader = Cmd.ExecuteReader()
                    Load(R, Cn, Table)
                End Using
            End Using
        End Sub

        Friend Sub Load(ByVal R As SqliteDataReader, ByVal Cn As Connection, ByVal Table As String)
            Conn = Cn
            TableName = Table
            Names.Clear() : Types.Clear() : Rows.Clear()
            For I As Integer = 0 To R.FieldCount - 1
                Names.Add(R.GetName(I))
                Types.Add(R.GetDataTypeName(I))
            Next
            Do While R.Read()
                Dim Values(R.FieldCount - 1) As Object
                For I As Integer = 0 To R.FieldCount - 1
                    Values(I) = JetDatabase.JetValue(R, I)
                Next
                Rows.Add(Values)
            Loop
            Position = 0
            IsOpen = True
        End Sub

        Public ReadOnly Property Fields() As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Friend Function GetValue(ByVal Index As Integer) As Object
            If NewRow IsNot Nothing Then Return NewRow(Index)
            If Position >= Rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            Return Rows(Position)(Index)
        End Function

        Friend Sub SetValue(ByVal Index As Integer, ByVal Value As Object)
            If NewRow Is Nothing Then Throw New NotSupportedException("Only a row begun with AddNew can be changed.")
            NewRow(Index) = If(Value, DBNull.Value)
            NewSet(Index) = True
        End Sub

        Public Sub AddNew()
            If TableName Is Nothing Then Throw New InvalidOperationException("Current Recordset does not support updating.")
            ReDim NewRow(Names.Count - 1)
            ReDim NewSet(Names.Count - 1)
            For I As Integer = 0 To NewRow.Length - 1
                NewRow(I) = DBNull.Value
            Next
        End Sub

        ''' <summary>
        ''' Inserts the row begun with AddNew, with only the fields that were set. A value that does
        ''' not convert to its column's type, or text longer than a Text(n) column, fails and the
        ''' row stays pending, as with ADO.
        ''' </summary>
        Public Sub Update()
            If NewRow Is Nothing Then Exit Sub
            Dim Cols As New List(Of String)
            Dim Cmd As SqliteCommand = Conn.Db.Sqlite.CreateCommand()
            Try
                For I As Integer = 0 To Names.Count - 1
                    If Not NewSet(I) Then Continue For
                    Dim Stored As Object
                    Try
                        Stored = JetDatabase.ToStorage(NewRow(I), Types(I))
                    Catch ex As Exception
                        Throw New InvalidOperationException("Multiple-step operation generated errors. Field '" & Names(I) & "': " & ex.Message, ex)
                    End Try
                    Dim Size As Integer = TextSize(Types(I))
                    If Size > 0 AndAlso TypeOf Stored Is String AndAlso CStr(Stored).Length > Size Then
                        Throw New InvalidOperationException("The field is too small to accept the amount of data you attempted to add. Field '" & Names(I) & "'.")
                    End If
                    Cols.Add("""" & Names(I).Replace("""", """""") & """")
                    Cmd.Parameters.Add(New SqliteParameter("@v" & Cmd.Parameters.Count, Stored))
                Next
                If Cols.Count = 0 Then
                    Cmd.CommandText = "INSERT INTO """ & TableName.Replace("""", """""") & """ DEFAULT VALUES"
                Else
                    Dim Marks As New List(Of String)
                    For I As Integer = 0 To Cols.Count - 1
                        Marks.Add("@v" & I)
                    Next
                    Cmd.CommandText = "INSERT INTO """ & TableName.Replace("""", """""") & """ (" & String.Join(",", Cols) & ") VALUES (" & String.Join(",", Marks) & ")"
                End If
                Cmd.ExecuteNonQuery()
            Finally
                Cmd.Dispose()
            End Try
            Rows.Add(NewRow)
            Position = Rows.Count - 1
            NewRow = Nothing
            NewSet = Nothing
        End Sub

        Private Shared Function TextSize(ByVal Decl As String) As Integer
            If String.IsNullOrEmpty(Decl) Then Return 0
            Dim T As String = Decl.Trim.ToUpperInvariant
            If Not T.StartsWith("TEXT(") AndAlso Not T.StartsWith("VARCHAR(") AndAlso Not T.StartsWith("CHAR(") Then Return 0
            Dim Size As Integer
            Dim Inner As String = T.Substring(T.IndexOf("("c) + 1).TrimEnd(")"c, " "c)
            If Integer.TryParse(Inner, Size) Then Return Size
            Return 0
        End Function

        Public Sub CancelUpdate()
            NewRow = Nothing
            NewSet = Nothing
        End Sub

        Public Sub Close()
            If Not IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            IsOpen = False
            Rows.Clear()
            NewRow = Nothing
        End Sub
    End Class

End Namespace
