' Stands in for the Microsoft Jet 4.0 database engine (the engine behind System.Data.OleDb's
' Microsoft.Jet.OLEDB.4.0 provider, ADODB and JRO), which does not run here. An .mdb file is a
' SQLite 3 file, used through Mono.Data.Sqlite. This file holds what the three stand-ins share:
' opening a database named by a Jet connection string, translating Access SQL to SQLite (saved
' queries of MSysQueries with their PARAMETERS clause, crosstabs, Access functions), binding
' values and giving values back typed as Jet gives them.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.JetStandIn

    ''' <summary>One open database: the SQLite connection and the saved queries it holds.</summary>
    Friend Class JetDatabase
        Private Shared ReadOnly OpenCounts As New Dictionary(Of String, Integer)
        Private Shared FunctionsRegistered As Boolean

        Public ReadOnly Sqlite As SqliteConnection
        Public ReadOnly FilePath As String
        Public ReadOnly Queries As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Tables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly DateColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Opens the file named by Data Source; a missing file fails, as with Jet.</summary>
        Public Sub New(ByVal ConnectionString As String)
            FilePath = DataSourcePath(ConnectionString)
            If Not File.Exists(FilePath) Then
                Throw New FileNotFoundException("Could not find file '" & FilePath & "'.", FilePath)
            End If
            RegisterFunctions()
            Sqlite = New SqliteConnection("Data Source=" & FilePath & ";Version=3;")
            Sqlite.Open()
            Try
                ReadNames()
            Catch
                Sqlite.Close()
                Throw
            End Try
            SyncLock OpenCounts
                Dim n As Integer = 0
                OpenCounts.TryGetValue(FileKey(FilePath), n)
                OpenCounts(FileKey(FilePath)) = n + 1
            End SyncLock
        End Sub

        ''' <summary>The tables, the names of their date columns, and the saved queries of MSysQueries.</summary>
        Private Sub ReadNames()
            Using cmd As SqliteCommand = Sqlite.CreateCommand()
                cmd.CommandText = "SELECT name FROM sqlite_master WHERE type IN ('table','view')"
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    Do While r.Read()
                        Tables.Add(r.GetString(0))
                    Loop
                End Using
                For Each Table As String In Tables
                    cmd.CommandText = "PRAGMA table_info(""" & Table.Replace("""", """""") & """)"
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        Do While r.Read()
                            If JetKind(Convert.ToString(r("type"))) = "DATE" Then DateColumns.Add(r.GetString(1))
                        Loop
                    End Using
                Next
                If Tables.Contains("MSysQueries") Then
                    cmd.CommandText = "SELECT Name, SQL FROM MSysQueries"
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        Do While r.Read()
                            Queries(r.GetString(0)) = r.GetString(1)
                        Loop
                    End Using
                End If
            End Using
        End Sub

        Public Sub Close()
            Sqlite.Close()
            SyncLock OpenCounts
                Dim n As Integer = 0
                OpenCounts.TryGetValue(FileKey(FilePath), n)
                If n <= 1 Then OpenCounts.Remove(FileKey(FilePath)) Else OpenCounts(FileKey(FilePath)) = n - 1
            End SyncLock
        End Sub

        ''' <summary>True while this process holds the file open.</summary>
        Public Shared Function IsOpen(ByVal Path As String) As Boolean
            SyncLock OpenCounts
                Return OpenCounts.ContainsKey(FileKey(Path))
            End SyncLock
        End Function

        Private Shared Function FileKey(ByVal Path As String) As String
            Return System.IO.Path.GetFullPath(Path)
        End Function

        ''' <summary>The Data Source of a Jet connection string, as a path of this machine.</summary>
        Public Shared Function DataSourcePath(ByVal ConnectionString As String) As String
            Dim Source As String = Nothing
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Eq As Integer = Part.IndexOf("="c)
                If Eq > 0 AndAlso Part.Substring(0, Eq).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Source = Part.Substring(Eq + 1).Trim.Trim(""""c)
                End If
            Next
            If String.IsNullOrEmpty(Source) Then Throw New ArgumentException("The connection string names no Data Source.")
            If System.IO.Path.DirectorySeparatorChar = "/"c Then Source = Source.Replace("\"c, "/"c)
            Return Source
        End Function

        Private Shared Sub RegisterFunctions()
            If FunctionsRegistered Then Exit Sub
            FunctionsRegistered = True
            SqliteFunction.RegisterFunction(GetType(JetCDateFunction))
            SqliteFunction.RegisterFunction(GetType(JetFormatFunction))
            SqliteFunction.RegisterFunction(GetType(JetFirstFunction))
            SqliteFunction.RegisterFunction(GetType(JetLastFunction))
        End Sub

        ''' <summary>
        ''' Translates the Access SQL and binds its values: a PARAMETERS name or an @name takes the
        ''' OleDb parameter of that name, else (and a ?) the one at its own place in order.
        ''' </summary>
        Public Function Prepare(ByVal AccessSql As String, ByVal Values As IList(Of KeyValuePair(Of String, Object))) As SqliteCommand
            Dim Tr As New JetSql(Me)
            Dim SqlText As String = Tr.Translate(AccessSql)
            Dim Cmd As SqliteCommand = Sqlite.CreateCommand()
            Cmd.CommandText = SqlText
            For Each Ref As JetSql.ParamRef In Tr.Params
                Dim Value As Object = Nothing
                Dim Found As Boolean = False
                If Ref.Name IsNot Nothing Then
                    For Each V As KeyValuePair(Of String, Object) In Values
                        If V.Key IsNot Nothing AndAlso V.Key.TrimStart("@"c).Equals(Ref.Name, StringComparison.OrdinalIgnoreCase) Then
                            Value = V.Value : Found = True : Exit For
                        End If
                    Next
                End If
                If Not Found AndAlso Ref.Position < Values.Count Then Value = Values(Ref.Position).Value : Found = True
                If Not Found Then
                    Cmd.Dispose()
                    Throw New InvalidOperationException("No value given for one or more required parameters.")
                End If
                Cmd.Parameters.Add(New SqliteParameter(Ref.SqliteName, ToStorage(Value, Ref.JetType)))
            Next
            Return Cmd
        End Function

        ''' <summary>
        ''' A value as stored: dates as 'yyyy-MM-dd HH:mm:ss', Yes/No as -1/0, currency as a number.
        ''' JetType, when given (a PARAMETERS type or a column's declared type), converts text the
        ''' way Jet does; a value that does not convert fails.
        ''' </summary>
        Public Shared Function ToStorage(ByVal Value As Object, ByVal JetType As String) As Object
            If Value Is Nothing OrElse TypeOf Value Is DBNull Then Return DBNull.Value
            Dim Kind As String = JetKind(JetType)
            If TypeOf Value Is String AndAlso Kind <> "TEXT" AndAlso Kind <> "" AndAlso CStr(Value).Trim.Length = 0 Then Return DBNull.Value
            Select Case Kind
                Case "INT"
                    If TypeOf Value Is Boolean Then Return If(CBool(Value), -1L, 0L)
                    If TypeOf Value Is String Then Return CLng(Double.Parse(CStr(Value), NumberStyles.Any, CultureInfo.InvariantCulture))
                    Return CLng(Value)
                Case "REAL"
                    If TypeOf Value Is Boolean Then Return If(CBool(Value), -1.0R, 0.0R)
                    If TypeOf Value Is String Then Return Double.Parse(CStr(Value), NumberStyles.Any, CultureInfo.InvariantCulture)
                    Return CDbl(Value)
                Case "DATE"
                    If TypeOf Value Is Date Then Return DateText(CDate(Value))
                    If TypeOf Value Is String Then Return DateText(ParseDate(CStr(Value)))
                    Return DateText(Date.FromOADate(CDbl(Value)))
                Case "BOOL"
                    If TypeOf Value Is String Then
                        Dim S As String = CStr(Value).Trim
                        If S.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse S.Equals("Yes", StringComparison.OrdinalIgnoreCase) Then Return -1L
                        If S.Equals("False", StringComparison.OrdinalIgnoreCase) OrElse S.Equals("No", StringComparison.OrdinalIgnoreCase) Then Return 0L
                        Return If(Double.Parse(S, NumberStyles.Any, CultureInfo.InvariantCulture) <> 0, -1L, 0L)
                    End If
                    Return If(CBool(Value), -1L, 0L)
                Case "TEXT"
                    If TypeOf Value Is Date Then Return CDate(Value).ToString(If(CDate(Value).TimeOfDay.Ticks = 0, "M/d/yyyy", "M/d/yyyy h:mm:ss tt"), CultureInfo.GetCultureInfo("en-US"))
                    Return Convert.ToString(Value, CultureInfo.InvariantCulture)
            End Select
            ' No declared type: keep the value, storing dates, booleans and decimals Jet's way.
            If TypeOf Value Is Date Then Return DateText(CDate(Value))
            If TypeOf Value Is Boolean Then Return If(CBool(Value), -1L, 0L)
            If TypeOf Value Is Decimal Then Return CDbl(Value)
            Return Value
        End Function

        ''' <summary>INT, REAL, DATE, BOOL, TEXT or "" for a Jet or SQLite type name.</summary>
        Public Shared Function JetKind(ByVal JetType As String) As String
            If String.IsNullOrEmpty(JetType) Then Return ""
            Dim T As String = JetType.Trim.ToUpperInvariant
            Dim P As Integer = T.IndexOfAny(New Char() {"("c, " "c})
            If P > 0 Then T = T.Substring(0, P)
            Select Case T
                Case "COUNTER", "AUTOINCREMENT", "INTEGER", "INT", "LONG", "SHORT", "SMALLINT", "BYTE", "TINYINT", "INTEGER1", "INTEGER2", "INTEGER4"
                    Return "INT"
                Case "SINGLE", "REAL", "DOUBLE", "FLOAT", "FLOAT4", "FLOAT8", "NUMBER", "CURRENCY", "MONEY", "DECIMAL", "NUMERIC", "VALUE"
                    Return "REAL"
                Case "DATETIME", "DATE", "TIME", "TIMESTAMP"
                    Return "DATE"
                Case "YESNO", "BIT", "BOOLEAN", "LOGICAL", "LOGICAL1"
                    Return "BOOL"
                Case "TEXT", "VARCHAR", "CHAR", "MEMO", "LONGTEXT", "STRING", "NVARCHAR", "NCHAR", "CHARACTER", "NOTE", "ALPHANUMERIC"
                    Return "TEXT"
            End Select
            Return ""
        End Function

        Public Shared Function DateText(ByVal D As Date) As String
            Return D.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Reads a date as Jet does: stored form first, then US month/day order.</summary>
        Public Shared Function ParseDate(ByVal S As String) As Date
            Dim D As Date
            If Date.TryParseExact(S.Trim, New String() {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss.FFFFFFF"}, CultureInfo.InvariantCulture, DateTimeStyles.None, D) Then Return D
            ' Text is always read in US month/day order here. Jet reads #...# literals that way
            ' too, but it converts text values, as in CDate, by the machine's regional settings.
            Return Date.Parse(S.Trim, CultureInfo.GetCultureInfo("en-US"))
        End Function

        ''' <summary>
        ''' The value of column I as Jet gives it, from the column's declared Jet type: Int32 for
        ''' Long and counters, Int16, Byte, Single, Double, Decimal for Currency, Date, Boolean,
        ''' String, DBNull. A computed column keeps its value, with whole numbers as Int32 and
        ''' stored-form date text as Date.
        ''' </summary>
        Public Shared Function JetValue(ByVal R As SqliteDataReader, ByVal I As Integer) As Object
            Dim V As Object
            Try
                V = R.GetValue(I)
            Catch ex As Exception
                ' Text that does not read as the declared type comes back as it is stored.
                V = R.GetString(I)
            End Try
            If V Is Nothing OrElse TypeOf V Is DBNull Then Return DBNull.Value
            Dim Decl As String = R.GetDataTypeName(I)
            Dim T As String = If(Decl, "").Trim.ToUpperInvariant
            Dim P As Integer = T.IndexOfAny(New Char() {"("c, " "c})
            If P > 0 Then T = T.Substring(0, P)
            Try
                Select Case T
                    Case "COUNTER", "AUTOINCREMENT", "INTEGER", "INT", "LONG", "INTEGER4"
                        Return CInt(V)
                    Case "SHORT", "SMALLINT", "INTEGER2"
                        Return CShort(V)
                    Case "BYTE", "TINYINT", "INTEGER1"
                        Return CByte(V)
                    Case "SINGLE", "REAL", "FLOAT4"
                        Return CSng(V)
                    Case "DOUBLE", "FLOAT", "FLOAT8", "NUMBER"
                        Return CDbl(V)
                    Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC"
                        Return CDec(V)
                    Case "DATETIME", "DATE", "TIME", "TIMESTAMP"
                        If TypeOf V Is Date Then Return V
                        Return ParseDate(CStr(V))
                    Case "YESNO", "BIT", "BOOLEAN", "LOGICAL", "LOGICAL1"
                        If TypeOf V Is Boolean Then Return V
                        Return CDbl(V) <> 0
                    Case "TEXT", "VARCHAR", "CHAR", "MEMO", "LONGTEXT", "NVARCHAR", "NCHAR", "CHARACTER", "NOTE"
                        If TypeOf V Is String Then Return V
                        Return Convert.ToString(V, CultureInfo.InvariantCulture)
                End Select
            Catch ex As Exception
                Return V
            End Try
            If TypeOf V Is Long AndAlso CLng(V) >= Integer.MinValue AndAlso CLng(V) <= Integer.MaxValue Then Return CInt(V)
            If TypeOf V Is String AndAlso CStr(V).Length = 19 Then
                Dim D As Date
                If Date.TryParseExact(CStr(V), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, D) Then Return D
            End If
            Return V
        End Function
    End Class

    ''' <summary>Access SQL to SQLite SQL, for one statement.</summary>
    Friend Class JetSql

        ''' <summary>A value the translated text takes: a PARAMETERS name, a ? or an @name.</summary>
        Friend Class ParamRef
            Public Name As String
            Public JetType As String
            Public Position As Integer
            Public SqliteName As String
        End Class

        Private Enum K
            Space
            Word
            Ident
            Str
            Num
            DateLit
            Op
            Question
            Group
            Raw
        End Enum

        Private Class Tok
            Public Kind As K
            Public Text As String          ' word, operator, value of a string/ident/date, or SQLite text for Raw
            Public Src As String           ' the Access text, for Group rebuilt from the children
            Public Children As List(Of Tok)
            Public IsString As Boolean     ' a Raw that came from a string literal
            Public Sub New(ByVal Kind As K, ByVal Text As String, ByVal Src As String)
                Me.Kind = Kind : Me.Text = Text : Me.Src = Src
            End Sub
        End Class

        Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "LIKE", "IS", "IN", "BETWEEN", "AS", "ON", "JOIN",
            "INNER", "LEFT", "RIGHT", "OUTER", "FULL", "CROSS", "GROUP", "ORDER", "BY", "HAVING", "UNION", "ALL",
            "DISTINCT", "DISTINCTROW", "CASE", "WHEN", "THEN", "ELSE", "END", "SET", "VALUES", "INTO", "INSERT",
            "UPDATE", "DELETE", "ASC", "DESC", "TOP", "LIMIT", "PERCENT", "ESCAPE", "PIVOT", "TRANSFORM",
            "PARAMETERS", "ALTER", "TABLE", "ADD", "COLUMN", "DROP", "CREATE", "COLLATE"}

        Private ReadOnly Db As JetDatabase
        Private ReadOnly Declared As New Dictionary(Of String, ParamRef)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly Expanding As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Params As New List(Of ParamRef)
        Private Placeholders As Integer

        Public Sub New(ByVal Db As JetDatabase)
            Me.Db = Db
        End Sub

        Public Function Translate(ByVal AccessSql As String) As String
            Dim S As String = AccessSql.Trim
            ' A bare query name runs that query.
            If Db.Queries.ContainsKey(S) AndAlso Not Db.Tables.Contains(S) Then S = Db.Queries(S).Trim
            Return TranslateStatement(S)
        End Function

        Private Function TranslateStatement(ByVal AccessSql As String) As String
            Dim Toks As List(Of Tok) = Tokenize(AccessSql)
            TakeParameters(Toks)
            Toks = Crosstab(Toks)
            DropDeleteFields(Toks)
            Process(Toks)
            NameExpressions(Toks)
            Return Emit(Toks).Trim.TrimEnd(";"c)
        End Function

        ''' <summary>
        ''' An unnamed computed column of the SELECT is named as Jet names it, Expr1000 plus its
        ''' position (count(*) first is Expr1000).
        ''' </summary>
        Private Shared Sub NameExpressions(ByVal Toks As List(Of Tok))
            Dim SelAt As Integer = Toks.FindIndex(Function(T) IsWord(T, "SELECT"))
            If SelAt < 0 Then Exit Sub
            Dim FromAt As Integer = Toks.FindIndex(SelAt, Function(T) IsWord(T, "FROM"))
            If FromAt < 0 Then FromAt = Toks.Count
            Dim Items As List(Of List(Of Tok)) = SplitCommas(Toks.GetRange(SelAt + 1, FromAt - SelAt - 1))
            Dim Rebuilt As New List(Of Tok)
            For Index As Integer = 0 To Items.Count - 1
                Dim Item As List(Of Tok) = Items(Index)
                If Index > 0 Then Rebuilt.Add(New Tok(K.Op, ",", ","))
                Rebuilt.AddRange(Item)
                Dim Sig As List(Of Tok) = Item.FindAll(Function(T) T.Kind <> K.Space AndAlso Not IsWord(T, "DISTINCT") AndAlso Not IsWord(T, "ALL"))
                If Sig.Count = 0 OrElse Sig.Exists(Function(T) IsWord(T, "AS")) Then Continue For
                Dim Simple As Boolean = True
                For J As Integer = 0 To Sig.Count - 1
                    If J Mod 2 = 0 Then
                        Simple = Simple AndAlso (Sig(J).Kind = K.Word OrElse Sig(J).Kind = K.Ident OrElse (Sig(J).Kind = K.Op AndAlso Sig(J).Text = "*"))
                    Else
                        Simple = Simple AndAlso Sig(J).Kind = K.Op AndAlso Sig(J).Text = "."
                    End If
                Next
                If Not Simple Then Rebuilt.Add(New Tok(K.Raw, " AS ""Expr" & (1000 + Index) & """ ", ""))
            Next
            Toks.RemoveRange(SelAt + 1, FromAt - SelAt - 1)
            Toks.InsertRange(SelAt + 1, Rebuilt)
        End Sub

#Region "Tokens"
        Private Shared Function Tokenize(ByVal S As String) As List(Of Tok)
            Dim Stack As New Stack(Of List(Of Tok))
            Dim Cur As New List(Of Tok)
            Dim I As Integer = 0
            Do While I < S.Length
                Dim C As Char = S(I)
                Dim J As Integer
                If Char.IsWhiteSpace(C) Then
                    J = I
                    Do While J < S.Length AndAlso Char.IsWhiteSpace(S(J)) : J += 1 : Loop
                    Cur.Add(New Tok(K.Space, " ", S.Substring(I, J - I)))
                    I = J
                ElseIf C = "'"c OrElse C = """"c Then
                    Dim Sb As New StringBuilder
                    J = I + 1
                    Do While J < S.Length
                        If S(J) = C Then
                            If J + 1 < S.Length AndAlso S(J + 1) = C Then
                                Sb.Append(C) : J += 2 : Continue Do
                            End If
                            Exit Do
                        End If
                        Sb.Append(S(J)) : J += 1
                    Loop
                    If J >= S.Length Then Throw New InvalidOperationException("Syntax error in string in query expression '" & S & "'.")
                    Cur.Add(New Tok(K.Str, Sb.ToString, S.Substring(I, J + 1 - I)))
                    I = J + 1
                ElseIf C = "["c Then
                    J = S.IndexOf("]"c, I)
                    If J < 0 Then Throw New InvalidOperationException("Syntax error in query expression '" & S & "'.")
                    Cur.Add(New Tok(K.Ident, S.Substring(I + 1, J - I - 1), S.Substring(I, J + 1 - I)))
                    I = J + 1
                ElseIf C = "#"c AndAlso S.IndexOf("#"c, I + 1) > I Then
                    J = S.IndexOf("#"c, I + 1)
                    Cur.Add(New Tok(K.DateLit, S.Substring(I + 1, J - I - 1), S.Substring(I, J + 1 - I)))
                    I = J + 1
                ElseIf Char.IsDigit(C) OrElse (C = "."c AndAlso I + 1 < S.Length AndAlso Char.IsDigit(S(I + 1))) Then
                    J = I
                    Do While J < S.Length AndAlso (Char.IsDigit(S(J)) OrElse S(J) = "."c) : J += 1 : Loop
                    If J < S.Length AndAlso (S(J) = "E"c OrElse S(J) = "e"c) AndAlso J + 1 < S.Length AndAlso (Char.IsDigit(S(J + 1)) OrElse S(J + 1) = "-"c OrElse S(J + 1) = "+"c) Then
                        J += 2
                        Do While J < S.Length AndAlso Char.IsDigit(S(J)) : J += 1 : Loop
                    End If
                    If J < S.Length AndAlso (Char.IsLetter(S(J)) OrElse S(J) = "_"c) Then
                        ' A name that starts with a digit, such as 2ndAddress.
                        Do While J < S.Length AndAlso (Char.IsLetterOrDigit(S(J)) OrElse S(J) = "_"c) : J += 1 : Loop
                        Cur.Add(New Tok(K.Word, S.Substring(I, J - I), S.Substring(I, J - I)))
                    Else
                        Cur.Add(New Tok(K.Num, S.Substring(I, J - I), S.Substring(I, J - I)))
                    End If
                    I = J
                ElseIf Char.IsLetter(C) OrElse C = "_"c Then
                    J = I
                    Do While J < S.Length AndAlso (Char.IsLetterOrDigit(S(J)) OrElse S(J) = "_"c OrElse S(J) = "$"c) : J += 1 : Loop
                    Cur.Add(New Tok(K.Word, S.Substring(I, J - I), S.Substring(I, J - I)))
                    I = J
                ElseIf C = "("c Then
                    Stack.Push(Cur)
                    Cur = New List(Of Tok)
                    I += 1
                ElseIf C = ")"c Then
                    If Stack.Count = 0 Then Throw New InvalidOperationException("Extra ) in query expression '" & S & "'.")
                    Dim G As New Tok(K.Group, "", "") With {.Children = Cur}
                    Cur = Stack.Pop()
                    Cur.Add(G)
                    I += 1
                ElseIf C = "?"c Then
                    Cur.Add(New Tok(K.Question, Nothing, "?"))
                    I += 1
                ElseIf C = "@"c AndAlso I + 1 < S.Length AndAlso (Char.IsLetter(S(I + 1)) OrElse S(I + 1) = "_"c) Then
                    ' A named placeholder: bound by name, else by its place among the placeholders.
                    J = I + 1
                    Do While J < S.Length AndAlso (Char.IsLetterOrDigit(S(J)) OrElse S(J) = "_"c) : J += 1 : Loop
                    Cur.Add(New Tok(K.Question, S.Substring(I + 1, J - I - 1), S.Substring(I, J - I)))
                    I = J
                Else
                    Dim Two As String = If(I + 1 < S.Length, S.Substring(I, 2), "")
                    If Two = "<>" OrElse Two = "<=" OrElse Two = ">=" OrElse Two = "!=" Then
                        Cur.Add(New Tok(K.Op, Two, Two))
                        I += 2
                    Else
                        Cur.Add(New Tok(K.Op, C.ToString, C.ToString))
                        I += 1
                    End If
                End If
            Loop
            If Stack.Count > 0 Then Throw New InvalidOperationException("Missing ) in query expression '" & S & "'.")
            Return Cur
        End Function

        Private Shared Function Source(ByVal Toks As IEnumerable(Of Tok)) As String
            Dim Sb As New StringBuilder
            For Each T As Tok In Toks
                If T.Kind = K.Group Then Sb.Append("(").Append(Source(T.Children)).Append(")") Else Sb.Append(T.Src)
            Next
            Return Sb.ToString
        End Function

        Private Shared Function Emit(ByVal Toks As IEnumerable(Of Tok)) As String
            Dim Sb As New StringBuilder
            For Each T As Tok In Toks
                Select Case T.Kind
                    Case K.Group : Sb.Append("(").Append(Emit(T.Children)).Append(")")
                    Case K.Space : Sb.Append(" ")
                    Case K.Ident : Sb.Append(QuoteName(T.Text))
                    Case K.Str : Sb.Append(QuoteText(T.Text))
                    Case Else : Sb.Append(T.Text)
                End Select
            Next
            Return Sb.ToString
        End Function

        Private Shared Function QuoteName(ByVal Name As String) As String
            Return """" & Name.Replace("""", """""") & """"
        End Function

        Private Shared Function QuoteText(ByVal Value As String) As String
            Return "'" & Value.Replace("'", "''") & "'"
        End Function

        Private Shared Function IsWord(ByVal T As Tok, ByVal W As String) As Boolean
            Return T IsNot Nothing AndAlso T.Kind = K.Word AndAlso T.Text.Equals(W, StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Index of the next token that is not a space, or -1.</summary>
        Private Shared Function NextSig(ByVal Toks As List(Of Tok), ByVal From As Integer) As Integer
            For I As Integer = From To Toks.Count - 1
                If Toks(I).Kind <> K.Space Then Return I
            Next
            Return -1
        End Function

        Private Shared Function PrevSig(ByVal Toks As List(Of Tok), ByVal From As Integer) As Integer
            For I As Integer = From To 0 Step -1
                If Toks(I).Kind <> K.Space Then Return I
            Next
            Return -1
        End Function

        ''' <summary>Splits a list at the commas of its own level.</summary>
        Private Shared Function SplitCommas(ByVal Toks As List(Of Tok)) As List(Of List(Of Tok))
            Dim Parts As New List(Of List(Of Tok))
            Dim Cur As New List(Of Tok)
            For Each T As Tok In Toks
                If T.Kind = K.Op AndAlso T.Text = "," Then
                    Parts.Add(Cur) : Cur = New List(Of Tok)
                Else
                    Cur.Add(T)
                End If
            Next
            Parts.Add(Cur)
            Return Parts
        End Function
#End Region

#Region "Statement forms"
        ''' <summary>PARAMETERS a Type, [b c] Type; is taken off the front and remembered.</summary>
        Private Sub TakeParameters(ByVal Toks As List(Of Tok))
            Dim First As Integer = NextSig(Toks, 0)
            If First < 0 OrElse Not IsWord(Toks(First), "PARAMETERS") Then Exit Sub
            Dim Semi As Integer = Toks.FindIndex(Function(T) T.Kind = K.Op AndAlso T.Text = ";")
            If Semi < 0 Then Throw New InvalidOperationException("PARAMETERS clause without ;")
            Dim Decl As List(Of Tok) = Toks.GetRange(First + 1, Semi - First - 1)
            Toks.RemoveRange(0, Semi + 1)
            For Each Part As List(Of Tok) In SplitCommas(Decl)
                Dim Sig As List(Of Tok) = Part.FindAll(Function(T) T.Kind <> K.Space)
                If Sig.Count = 0 Then Continue For
                Dim Name As String = Sig(0).Text
                Dim JetType As String = If(Sig.Count > 1, Sig(1).Text, "TEXT")
                If Not Declared.ContainsKey(Name) Then
                    Dim Ref As New ParamRef With {.Name = Name, .JetType = JetType, .Position = Declared.Count, .SqliteName = "@jp" & Params.Count}
                    Declared(Name) = Ref
                    Params.Add(Ref)
                End If
            Next
        End Sub

        ''' <summary>"Delete * From T" and "Delete T.* From T" become "Delete From T".</summary>
        Private Shared Sub DropDeleteFields(ByVal Toks As List(Of Tok))
            Dim First As Integer = NextSig(Toks, 0)
            If First < 0 OrElse Not IsWord(Toks(First), "DELETE") Then Exit Sub
            Dim FromAt As Integer = Toks.FindIndex(Function(T) IsWord(T, "FROM"))
            If FromAt > First + 1 Then
                Toks.RemoveRange(First + 1, FromAt - First - 1)
                Toks.Insert(First + 1, New Tok(K.Space, " ", " "))
            End If
        End Sub

        ''' <summary>
        ''' TRANSFORM agg(x) SELECT rows... FROM ... GROUP BY rows PIVOT p [IN (v1, v2 ...)]
        ''' becomes SELECT rows..., agg(IIf(p=v1,x,Null)) AS [v1], ... FROM ... GROUP BY rows,
        ''' ordered by the row headings. The IN list is needed.
        ''' </summary>
        Private Shared Function Crosstab(ByVal Toks As List(Of Tok)) As List(Of Tok)
            Dim First As Integer = NextSig(Toks, 0)
            If First < 0 OrElse Not IsWord(Toks(First), "TRANSFORM") Then Return Toks
            Dim SelAt As Integer = Toks.FindIndex(Function(T) IsWord(T, "SELECT"))
            Dim PivAt As Integer = Toks.FindIndex(Function(T) IsWord(T, "PIVOT"))
            Dim FromAt As Integer = Toks.FindIndex(Function(T) IsWord(T, "FROM"))
            If SelAt < 0 OrElse PivAt < SelAt OrElse FromAt < SelAt OrElse FromAt > PivAt Then Throw New InvalidOperationException("Syntax error in TRANSFORM statement.")
            ' The aggregate's own alias (AS SumOfAmount) names no column of the result.
            Dim Agg As List(Of Tok) = Toks.GetRange(First + 1, SelAt - First - 1).FindAll(Function(T) T.Kind <> K.Space)
            If Agg.Count < 2 OrElse Agg(0).Kind <> K.Word OrElse Agg(1).Kind <> K.Group Then Throw New InvalidOperationException("TRANSFORM needs an aggregate such as Sum(x).")
            Dim AggArg As String = Source(Agg(1).Children).Trim
            If AggArg = "*" Then AggArg = "1"
            Dim SelectPart As String = Source(Toks.GetRange(SelAt, FromAt - SelAt)).TrimEnd
            Dim Rest As List(Of Tok) = Toks.GetRange(FromAt, PivAt - FromAt)
            Dim PivotToks As List(Of Tok) = Toks.GetRange(PivAt + 1, Toks.Count - PivAt - 1)
            Dim InAt As Integer = PivotToks.FindIndex(Function(T) IsWord(T, "IN"))
            ' Jet runs a PIVOT that has no IN list, taking the column headings from the data; here
            ' the IN list is required.
            If InAt < 0 Then Throw New InvalidOperationException("This crosstab needs its column headings: PIVOT ... IN (...).")
            Dim PivotExpr As String = Source(PivotToks.GetRange(0, InAt)).Trim
            Dim Values As New List(Of String)
            For Each Part As List(Of Tok) In SplitCommas(PivotToks(NextSig(PivotToks, InAt + 1)).Children)
                Values.Add(Source(Part).Trim)
            Next
            Dim Sb As New StringBuilder(SelectPart)
            For Each V As String In Values
                Dim Label As String = V
                If Label.Length >= 2 AndAlso (Label(0) = """"c OrElse Label(0) = "'"c OrElse Label(0) = "#"c) Then Label = Label.Substring(1, Label.Length - 2)
                Sb.Append(", ").Append(Agg(0).Text).Append("(IIf((").Append(PivotExpr).Append(")=").Append(V).Append(", ").Append(AggArg).Append(", Null)) AS [").Append(Label).Append("]")
            Next
            Sb.Append(" ").Append(Source(Rest))
            Dim GroupBy As Integer = Rest.FindIndex(Function(T) IsWord(T, "GROUP"))
            If GroupBy >= 0 AndAlso Not Rest.Exists(Function(T) IsWord(T, "ORDER")) Then
                Dim ByAt As Integer = Rest.FindIndex(GroupBy, Function(T) IsWord(T, "BY"))
                Dim HavingAt As Integer = Rest.FindIndex(GroupBy, Function(T) IsWord(T, "HAVING"))
                Dim EndAt As Integer = If(HavingAt >= 0, HavingAt, Rest.Count)
                Sb.Append(" ORDER BY ").Append(Source(Rest.GetRange(ByAt + 1, EndAt - ByAt - 1)).Trim)
            End If
            Return Tokenize(Sb.ToString)
        End Function
#End Region

#Region "Expressions"
        ''' <summary>
        ''' Rewrites one level (a statement or the inside of parentheses) in place, in textual order,
        ''' so that each ? takes its place among the placeholders as written.
        ''' </summary>
        Private Sub Process(ByVal Toks As List(Of Tok))
            TopToLimit(Toks)
            Dim I As Integer = 0
            Do While I < Toks.Count
                Dim T As Tok = Toks(I)
                Select Case T.Kind
                    Case K.Group
                        Process(T.Children)
                    Case K.Str
                        Dim P As Integer = PrevSig(Toks, I - 1)
                        Dim Value As String = T.Text
                        ' Only a string literal right after LIKE has its * and ? rewritten. Jet's
                        ' # (any digit) and its [...] character lists are not translated. A
                        ' pattern given as a parameter keeps Jet's wildcards, which SQLite reads
                        ' literally, unlike Jet.
                        If P >= 0 AndAlso IsWord(Toks(P), "LIKE") Then Value = Value.Replace("*"c, "%"c).Replace("?"c, "_"c)
                        ' Jet compares text without regard to case.
                        Toks(I) = New Tok(K.Raw, QuoteText(Value) & " COLLATE NOCASE", T.Src) With {.IsString = True}
                    Case K.DateLit
                        Toks(I) = New Tok(K.Raw, QuoteText(JetDatabase.DateText(JetDatabase.ParseDate(T.Text))), T.Src)
                    Case K.Question
                        Dim Ref As New ParamRef With {.Name = T.Text, .Position = Placeholders, .SqliteName = "@jq" & Params.Count}
                        ' Compared with a date column, text is taken as a date, as Jet converts it.
                        If ComparedWithDate(Toks, I) Then Ref.JetType = "DATETIME"
                        Placeholders += 1
                        Params.Add(Ref)
                        ' Only literals and placeholders get NOCASE, and SQLite's NOCASE folds
                        ' ASCII letters only. Jet compares all text without regard to case,
                        ' including column against column, GROUP BY, DISTINCT and ORDER BY, all of
                        ' which stay case-sensitive here, so 'B' sorts before 'a'.
                        Toks(I) = New Tok(K.Raw, Ref.SqliteName & " COLLATE NOCASE", T.Src)
                    Case K.Op
                        If T.Text = "!" Then Toks(I) = New Tok(K.Op, ".", T.Src)
                        ' Jet's \ rounds both operands to whole numbers and then divides without a
                        ' remainder, so 7.6 \ 2 is 4. SQLite's / gives 3.8 there and divides whole
                        ' only when both operands are integers. Jet's ^ (power) is left as it is,
                        ' and SQLite has no such operator.
                        If T.Text = "\" Then Toks(I) = New Tok(K.Op, "/", T.Src)
                    Case K.Word, K.Ident
                        If Not RewriteName(Toks, I) Then
                            Dim N As Integer = NextSig(Toks, I + 1)
                            If T.Kind = K.Word AndAlso N >= 0 AndAlso Toks(N).Kind = K.Group AndAlso (N = I + 1 OrElse IsFunction(T.Text)) Then
                                Process(Toks(N).Children)
                                Dim Call1 As String = CallText(T.Text, Toks(N).Children)
                                Toks.RemoveRange(I, N - I + 1)
                                Toks.Insert(I, New Tok(K.Raw, Call1, T.Src))
                            End If
                        End If
                End Select
                I += 1
            Loop
            Concatenate(Toks)
        End Sub

        ''' <summary>True when the placeholder at I and a date column stand on the two sides of a comparison.</summary>
        Private Function ComparedWithDate(ByVal Toks As List(Of Tok), ByVal I As Integer) As Boolean
            Dim Op As Integer = PrevSig(Toks, I - 1)
            Dim Col As Integer = If(Op >= 0, PrevSig(Toks, Op - 1), -1)
            If Op < 0 OrElse Toks(Op).Kind <> K.Op Then
                Op = NextSig(Toks, I + 1)
                Col = If(Op >= 0, NextSig(Toks, Op + 1), -1)
            End If
            If Op < 0 OrElse Col < 0 OrElse Toks(Op).Kind <> K.Op OrElse Array.IndexOf(New String() {"=", "<>", "<", ">", "<=", ">="}, Toks(Op).Text) < 0 Then Return False
            Return (Toks(Col).Kind = K.Word OrElse Toks(Col).Kind = K.Ident) AndAlso Db.DateColumns.Contains(Toks(Col).Text)
        End Function

        ''' <summary>
        ''' Words with a meaning of their own: True/False, DISTINCTROW, Mod, a declared
        ''' parameter, a saved query standing where a table would. True when rewritten.
        ''' </summary>
        Private Function RewriteName(ByVal Toks As List(Of Tok), ByVal I As Integer) As Boolean
            Dim T As Tok = Toks(I)
            Dim P As Integer = PrevSig(Toks, I - 1)
            Dim N As Integer = NextSig(Toks, I + 1)
            Dim Qualified As Boolean = (P >= 0 AndAlso Toks(P).Kind = K.Op AndAlso Toks(P).Text = ".") OrElse
                                       (N >= 0 AndAlso Toks(N).Kind = K.Op AndAlso (Toks(N).Text = "." OrElse Toks(N).Text = "!"))
            If T.Kind = K.Word Then
                Select Case T.Text.ToUpperInvariant
                    Case "TRUE" : Toks(I) = New Tok(K.Raw, "-1", T.Src) : Return True
                    Case "FALSE" : Toks(I) = New Tok(K.Raw, "0", T.Src) : Return True
                    Case "YES" : Toks(I) = New Tok(K.Raw, "-1", T.Src) : Return True
                    Case "NO" : Toks(I) = New Tok(K.Raw, "0", T.Src) : Return True
                    ' Dropping DISTINCTROW changes results on joins. Jet returns each distinct
                    ' underlying record once, so a SELECT DISTINCTROW of one table's fields over a
                    ' one-to-many join gives one row per record of that table; here every joined
                    ' row comes back.
                    Case "DISTINCTROW" : Toks(I) = New Tok(K.Space, " ", " ") : Return True
                    ' Jet's Mod rounds its operands to whole numbers first, so 7.6 Mod 2 is 0 (8
                    ' Mod 2). SQLite's % drops the fraction instead and gives 1 (7 % 2).
                    Case "MOD" : Toks(I) = New Tok(K.Op, "%", T.Src) : Return True
                End Select
            End If
            If Qualified Then Return False
            Dim Ref As ParamRef = Nothing
            If Declared.TryGetValue(T.Text, Ref) Then
                Toks(I) = New Tok(K.Raw, Ref.SqliteName & If(JetDatabase.JetKind(Ref.JetType) = "TEXT", " COLLATE NOCASE", ""), T.Src)
                Return True
            End If
            If Db.Queries.ContainsKey(T.Text) AndAlso Not Db.Tables.Contains(T.Text) AndAlso Not (N >= 0 AndAlso Toks(N).Kind = K.Group AndAlso N = I + 1) Then
                If Expanding.Contains(T.Text) Then Throw New InvalidOperationException("Circular reference caused by '" & T.Text & "'.")
                Expanding.Add(T.Text)
                Dim Inner As String = TranslateStatement(Db.Queries(T.Text))
                Expanding.Remove(T.Text)
                Dim Aliased As Boolean = N >= 0 AndAlso (IsWord(Toks(N), "AS") OrElse ((Toks(N).Kind = K.Word AndAlso Not Keywords.Contains(Toks(N).Text)) OrElse Toks(N).Kind = K.Ident))
                Toks(I) = New Tok(K.Raw, "(" & Inner & ")" & If(Aliased, "", " AS " & QuoteName(T.Text)), T.Src)
                Return True
            End If
            Return False
        End Function

        ''' <summary>SELECT [DISTINCT] TOP n ... becomes SELECT [DISTINCT] ... LIMIT n.</summary>
        Private Shared Sub TopToLimit(ByVal Toks As List(Of Tok))
            Dim TopAt As Integer = Toks.FindIndex(Function(T) IsWord(T, "TOP"))
            If TopAt < 0 Then Exit Sub
            Dim N As Integer = NextSig(Toks, TopAt + 1)
            If N < 0 OrElse Toks(N).Kind <> K.Num Then Exit Sub
            Dim Count As String = Toks(N).Text
            Dim EndAt As Integer = N
            Dim Pc As Integer = NextSig(Toks, N + 1)
            ' TOP n PERCENT becomes LIMIT n, so n rows come back rather than n percent of them.
            ' Jet's TOP also returns rows tied with the last one under the ORDER BY, and LIMIT
            ' cuts those off.
            If Pc >= 0 AndAlso IsWord(Toks(Pc), "PERCENT") Then EndAt = Pc
            Toks.RemoveRange(TopAt, EndAt - TopAt + 1)
            Dim Last As Integer = PrevSig(Toks, Toks.Count - 1)
            Dim Semi As Boolean = Last >= 0 AndAlso Toks(Last).Kind = K.Op AndAlso Toks(Last).Text = ";"
            Toks.Insert(If(Semi, Last, Toks.Count), New Tok(K.Raw, " LIMIT " & Count, ""))
        End Sub

        Private Shared ReadOnly Functions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "IIF", "NZ", "LEFT", "RIGHT", "MID", "LEN", "TRIM", "LTRIM", "RTRIM", "UCASE", "LCASE", "INSTR", "CSTR",
            "CINT", "CLNG", "CDBL", "CCUR", "VAL", "CDATE", "YEAR", "MONTH", "DAY", "DATESERIAL", "FORMAT", "NOW",
            "DATE", "ISNULL", "FIRST", "LAST", "SUM", "COUNT", "AVG", "MIN", "MAX"}

        Private Shared Function IsFunction(ByVal Name As String) As Boolean
            Return Functions.Contains(Name)
        End Function

        ''' <summary>An Access function call in SQLite's terms; the arguments are translated already.</summary>
        Private Function CallText(ByVal Name As String, ByVal Args As List(Of Tok)) As String
            Dim ArgToks As List(Of List(Of Tok)) = SplitCommas(Args)
            Dim A As New List(Of String)
            For Each Part As List(Of Tok) In ArgToks
                A.Add(Emit(Part).Trim)
            Next
            If A.Count = 1 AndAlso A(0).Length = 0 Then A.Clear()
            Dim D As String = If(A.Count > 0, "jet_cdate(" & A(A.Count - 1) & ")", "")
            Select Case Name.ToUpperInvariant
                Case "IIF" : Need(Name, A, 3) : Return "(CASE WHEN " & A(0) & " THEN " & A(1) & " ELSE " & A(2) & " END)"
                Case "NZ" : Return "ifnull(" & A(0) & "," & If(A.Count > 1, A(1), "''") & ")"
                Case "LEFT" : Need(Name, A, 2) : Return "substr(" & A(0) & ",1," & A(1) & ")"
                Case "RIGHT" : Need(Name, A, 2) : Return "substr(" & A(0) & ",max(length(" & A(0) & ")-(" & A(1) & ")+1,1))"
                Case "MID" : Return "substr(" & String.Join(",", A) & ")"
                Case "LEN" : Return "length(" & A(0) & ")"
                Case "TRIM", "LTRIM", "RTRIM" : Return Name.ToLowerInvariant & "(" & A(0) & ")"
                Case "UCASE" : Return "upper(" & A(0) & ")"
                Case "LCASE" : Return "lower(" & A(0) & ")"
                Case "INSTR"
                    If A.Count = 2 Then Return "instr(upper(" & A(0) & "),upper(" & A(1) & "))"
                    Dim Found As String = "instr(upper(substr(" & A(1) & "," & A(0) & ")),upper(" & A(2) & "))"
                    Return "(CASE WHEN " & Found & ">0 THEN " & Found & "+(" & A(0) & ")-1 ELSE 0 END)"
                ' CAST of a real gives text such as '1.0', where Jet's CStr of the same value
                ' gives '1'.
                Case "CSTR" : Return "CAST(" & A(0) & " AS TEXT)"
                ' Jet's CInt and CLng round halves to even, so CInt(2.5) is 2, and they fail
                ' outside the type's range. SQLite's round goes half away from zero, so 2.5 gives
                ' 3, and nothing here checks the range.
                Case "CINT", "CLNG" : Return "CAST(round(" & A(0) & ") AS INTEGER)"
                Case "CDBL" : Return "CAST(" & A(0) & " AS REAL)"
                Case "CCUR" : Return "round(CAST(" & A(0) & " AS REAL),4)"
                ' Jet's Val skips blanks inside the number, so Val('1 2') is 12; this CAST stops
                ' at the blank and gives 1.
                Case "VAL" : Return "CAST(trim(" & A(0) & ") AS REAL)"
                Case "CDATE" : Return "jet_cdate(" & A(0) & ")"
                Case "YEAR" : Return "CAST(strftime('%Y'," & D & ") AS INTEGER)"
                Case "MONTH" : Return "CAST(strftime('%m'," & D & ") AS INTEGER)"
                Case "DAY" : Return "CAST(strftime('%d'," & D & ") AS INTEGER)"
                Case "DATESERIAL"
                    Need(Name, A, 3)
                    ' Jet's DateSerial takes a year from 0 to 99 as a two-digit year, so
                    ' DateSerial(99,1,1) falls in 1999. Here such a year is taken as written and
                    ' padded to four digits, giving year 0099.
                    Return "datetime(printf('%04d-01-01'," & A(0) & "),printf('%+d months',(" & A(1) & ")-1),printf('%+d days',(" & A(2) & ")-1))"
                Case "FORMAT" : Return "jet_format(" & A(0) & "," & If(A.Count > 1, A(1), "''") & ")"
                Case "NOW" : Return "strftime('%Y-%m-%d %H:%M:%S','now','localtime')"
                Case "DATE" : Return "strftime('%Y-%m-%d 00:00:00','now','localtime')"
                Case "ISNULL" : Return "(CASE WHEN (" & A(0) & ") IS NULL THEN -1 ELSE 0 END)"
                Case "FIRST" : Return "jet_first(" & A(0) & ")"
                Case "LAST" : Return "jet_last(" & A(0) & ")"
            End Select
            ' Any other function goes to SQLite under its Access name. Access functions that
            ' SQLite lacks, such as DateAdd or DateDiff, therefore fail here, where Jet runs them.
            Return Name & "(" & String.Join(",", A) & ")"
        End Function

        Private Shared Sub Need(ByVal Name As String, ByVal A As List(Of String), ByVal Count As Integer)
            If A.Count <> Count Then Throw New InvalidOperationException("Wrong number of arguments used with function in query expression '" & Name & "'.")
        End Sub

        ''' <summary>
        ''' a &amp; b joins text with Null as empty; + next to a string literal joins text with
        ''' Null giving Null. Operands end at commas, comparisons and keywords.
        ''' </summary>
        Private Shared Sub Concatenate(ByVal Toks As List(Of Tok))
            If Not Toks.Exists(Function(T) T.Kind = K.Op AndAlso (T.Text = "&" OrElse T.Text = "+")) Then Exit Sub
            Dim Result As New List(Of Tok)
            Dim Segment As New List(Of Tok)
            For Each T As Tok In Toks
                Dim Boundary As Boolean = (T.Kind = K.Op AndAlso "+-*/%&^".IndexOf(T.Text) < 0 AndAlso T.Text <> ".") OrElse
                                          (T.Kind = K.Word AndAlso Keywords.Contains(T.Text))
                If Boundary Then
                    Result.AddRange(JoinSegment(Segment))
                    Segment.Clear()
                    Result.Add(T)
                Else
                    Segment.Add(T)
                End If
            Next
            Result.AddRange(JoinSegment(Segment))
            Toks.Clear()
            Toks.AddRange(Result)
        End Sub

        Private Shared Function JoinSegment(ByVal Segment As List(Of Tok)) As List(Of Tok)
            If Segment.Exists(Function(T) T.Kind = K.Op AndAlso T.Text = "&") Then
                Dim Parts As New List(Of String)
                Dim Cur As New List(Of Tok)
                For Each T As Tok In Segment
                    If T.Kind = K.Op AndAlso T.Text = "&" Then
                        Parts.Add("ifnull(" & Emit(JoinSegment(Cur)).Trim & ",'')") : Cur = New List(Of Tok)
                    Else
                        Cur.Add(T)
                    End If
                Next
                Parts.Add("ifnull(" & Emit(JoinSegment(Cur)).Trim & ",'')")
                Return New List(Of Tok) From {New Tok(K.Space, " ", " "), New Tok(K.Raw, "(" & String.Join("||", Parts) & ")", ""), New Tok(K.Space, " ", " ")}
            End If
            ' + joins text only when a string literal stands in the same operand run. Jet's +
            ' between two text columns also joins them, while here SQLite adds them as numbers, so
            ' 'ab' + 'cd' from two columns gives 0.
            If Segment.Exists(Function(T) T.IsString) AndAlso Segment.Exists(Function(T) T.Kind = K.Op AndAlso T.Text = "+") Then
                Dim Out As New List(Of Tok)
                For Each T As Tok In Segment
                    If T.Kind = K.Op AndAlso T.Text = "+" Then Out.Add(New Tok(K.Op, "||", "+")) Else Out.Add(T)
                Next
                Return Out
            End If
            Return New List(Of Tok)(Segment)
        End Function
#End Region

    End Class

#Region "Access functions that SQLite lacks"
    ''' <summary>CDate: the stored date text of a value, reading text in US month/day order.</summary>
    <SqliteFunction(Name:="jet_cdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDateFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim V As Object = args(0)
            If V Is Nothing OrElse TypeOf V Is DBNull Then Return DBNull.Value
            Try
                If TypeOf V Is String Then
                    Dim S As String = CStr(V)
                    If S.Length = 19 AndAlso S(4) = "-"c AndAlso S(10) = " "c Then Return S
                    Return JetDatabase.DateText(JetDatabase.ParseDate(S))
                End If
                Return JetDatabase.DateText(Date.FromOADate(CDbl(V)))
            Catch ex As Exception
                ' Text that does not read as a date gives Null here, where Jet's CDate raises a
                ' type mismatch error.
                Return DBNull.Value
            End Try
        End Function
    End Class

    ''' <summary>Format(value, pattern) with Access's date letters (m month, n minute) and number patterns.</summary>
    <SqliteFunction(Name:="jet_format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormatFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim V As Object = args(0)
            If V Is Nothing OrElse TypeOf V Is DBNull Then Return DBNull.Value
            Dim Pattern As String = If(TypeOf args(1) Is DBNull, "", CStr(args(1)))
            Dim Us As CultureInfo = CultureInfo.GetCultureInfo("en-US")
            Dim D As Date
            If TypeOf V Is String AndAlso CStr(V).Length = 19 AndAlso Date.TryParseExact(CStr(V), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, D) Then
                Return FormatDate(D, Pattern, Us)
            End If
            If TypeOf V Is String Then
                Dim N As Double
                If Not Double.TryParse(CStr(V), NumberStyles.Any, CultureInfo.InvariantCulture, N) Then Return V
                V = N
            End If
            If Pattern.Length = 0 Then Return Convert.ToString(V, Us)
            Return Microsoft.VisualBasic.Strings.Format(V, Pattern)
        End Function

        Private Shared Function FormatDate(ByVal D As Date, ByVal Pattern As String, ByVal Us As CultureInfo) As String
            Select Case Pattern.ToLowerInvariant
                Case "" , "general date" : Return If(D.TimeOfDay.Ticks = 0, D.ToString("M/d/yyyy", Us), D.ToString("M/d/yyyy h:mm:ss tt", Us))
                Case "short date" : Return D.ToString("M/d/yyyy", Us)
                Case "long date" : Return D.ToString("dddd, MMMM d, yyyy", Us)
                Case "medium date" : Return D.ToString("d-MMM-yy", Us)
                Case "short time" : Return D.ToString("HH:mm", Us)
                Case "long time" : Return D.ToString("h:mm:ss tt", Us)
            End Select
            ' Access letters to .NET: m/mm/mmm/mmmm month (minute after h), n minute, q quarter.
            Dim Sb As New StringBuilder
            Dim I As Integer = 0
            Dim AfterHour As Boolean = False
            Do While I < Pattern.Length
                Dim C As Char = Pattern(I)
                Dim J As Integer = I
                Do While J < Pattern.Length AndAlso Char.ToLowerInvariant(Pattern(J)) = Char.ToLowerInvariant(C) : J += 1 : Loop
                Dim Run As Integer = J - I
                Select Case Char.ToLowerInvariant(C)
                    Case "m"c
                        If AfterHour AndAlso Run <= 2 Then Sb.Append(New String("m"c, Run)) Else Sb.Append(New String("M"c, Math.Min(Run, 4)))
                        AfterHour = False
                    Case "n"c : Sb.Append(New String("m"c, Math.Min(Run, 2)))
                    Case "d"c : Sb.Append(New String("d"c, Math.Min(Run, 4)))
                    Case "y"c : Sb.Append(If(Run <= 2, "yy", "yyyy"))
                    Case "h"c : Sb.Append(New String("H"c, Math.Min(Run, 2))) : AfterHour = True
                    Case "s"c : Sb.Append(New String("s"c, Math.Min(Run, 2)))
                    Case "q"c : Sb.Append("'").Append(CStr((D.Month - 1) \ 3 + 1)).Append("'")
                    Case "\"c
                        If I + 1 < Pattern.Length Then Sb.Append("'").Append(Pattern(I + 1)).Append("'")
                        J = I + 2
                    Case """"c
                        Dim E As Integer = Pattern.IndexOf(""""c, I + 1)
                        If E < 0 Then E = Pattern.Length
                        Sb.Append("'").Append(Pattern.Substring(I + 1, E - I - 1)).Append("'")
                        J = E + 1
                    Case Else
                        If Char.IsLetter(C) Then Sb.Append("'").Append(Pattern.Substring(I, Run)).Append("'") Else Sb.Append("\").Append(C) : J = I + 1
                End Select
                I = J
            Loop
            Return D.ToString(Sb.ToString, Us)
        End Function
    End Class

    ''' <summary>First(x): the value from the first row of the group.</summary>
    <SqliteFunction(Name:="jet_first", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetFirstFunction
        Inherits SqliteFunction
        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If contextData Is Nothing Then contextData = New Object() {args(0)}
        End Sub
        Public Overrides Function Final(ByVal contextData As Object) As Object
            If contextData Is Nothing Then Return DBNull.Value
            Return CType(contextData, Object())(0)
        End Function
    End Class

    ''' <summary>Last(x): the value from the last row of the group.</summary>
    <SqliteFunction(Name:="jet_last", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetLastFunction
        Inherits SqliteFunction
        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            contextData = New Object() {args(0)}
        End Sub
        Public Overrides Function Final(ByVal contextData As Object) As Object
            If contextData Is Nothing Then Return DBNull.Value
            Return CType(contextData, Object())(0)
        End Function
    End Class
#End Region

End Namespace
