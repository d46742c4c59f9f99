' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0): the System.Data.OleDb classes
' and members that the program calls, doing Jet's work on SQLite files through Mono.Data.Sqlite.
' Mono's own System.Data.OleDb throws NotImplementedException; these types, compiled into the
' program, take its place. A database file that is missing is made from the SQL script of the
' same name beside it (Domande.mdb <- Domande.sql).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Private _connectionString As String = ""
        Friend Sqlite As SqliteConnection
        ' Declared type of every column, by table and column name (lower case).
        Friend Schema As New Dictionary(Of String, Dictionary(Of String, String))

        Public WriteOnly Property ConnectionString() As String
            Set(ByVal value As String)
                _connectionString = value
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return ConnectionState.Open
            End Get
        End Property

        ''' <summary>
        ''' Calling Open on a connection that is already open opens a second SQLite connection and
        ''' replaces the first one without closing it. OleDbConnection instead throws
        ''' InvalidOperationException in that case.
        ''' </summary>
        Public Sub Open()
            ' Only Data Source is read from the connection string; Provider and every other
            ' keyword are ignored. The real OleDbConnection uses Provider to choose the OLE DB
            ' provider.
            Dim m As Match = Regex.Match(_connectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Dim path As String = m.Groups(1).Value.Trim().Trim(""""c).Replace("\"c, IO.Path.DirectorySeparatorChar)
            If path = "" Then Throw New InvalidOperationException("Data Source mancante nella stringa di connessione.")
            Dim script As String = IO.Path.ChangeExtension(path, ".sql")
            Dim create As Boolean = Not IO.File.Exists(path)
            If create AndAlso Not IO.File.Exists(script) Then Throw New IO.FileNotFoundException("File di database non trovato: " & path, path)
            SqliteFunction.RegisterFunction(GetType(JetCollation))
            Dim cn As New SqliteConnection("Data Source=" & path)
            cn.Open()
            If create Then
                Try
                    ' Jet compares text without regard to case or trailing spaces.
                    Dim sql As String = Regex.Replace(IO.File.ReadAllText(script), "(?im)^(\s+[\w\u00C0-\u00FF]+\s+TEXT)\b", "$1 COLLATE JET")
                    Using tx As SqliteTransaction = cn.BeginTransaction()
                        Using cmd As New SqliteCommand(sql, cn, tx)
                            cmd.ExecuteNonQuery()
                        End Using
                        tx.Commit()
                    End Using
                Catch
                    cn.Close()
                    IO.File.Delete(path)
                    Throw
                End Try
            End If
            Sqlite = cn
            LoadSchema()
        End Sub

        Private Sub LoadSchema()
            Schema.Clear()
            Dim tables As New List(Of String)
            Using cmd As New SqliteCommand("select name from sqlite_master where type = 'table'", Sqlite)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        tables.Add(r.GetString(0))
                    End While
                End Using
            End Using
            For Each t As String In tables
                Dim cols As New Dictionary(Of String, String)
                Using cmd As New SqliteCommand("pragma table_info([" & t & "])", Sqlite)
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        While r.Read()
                            cols(r.GetString(1).ToLowerInvariant()) = r.GetString(2).ToUpperInvariant()
                        End While
                    End Using
                End Using
                Schema(t.ToLowerInvariant()) = cols
            Next
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub
    End Class

    <SqliteFunction(Name:="JET", FuncType:=FunctionType.Collation)>
    Friend Class JetCollation
        Inherits SqliteFunction

        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Return String.Compare(param1.TrimEnd(), param2.TrimEnd(), CultureInfo.CurrentCulture, CompareOptions.IgnoreCase)
        End Function
    End Class

    Public Class OleDbParameter
        Friend ReadOnly Value As Object

        Friend Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        ''' <summary>
        ''' The parameterName argument is dropped, because the parameter here keeps only its value.
        ''' The real OleDbParameter stores the name in ParameterName. Binding is still by position,
        ''' as with OleDb and its ? placeholders.
        ''' </summary>
        Public Overloads Function Add(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(value)
            MyBase.Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(parameterName, value)
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = JetSql.Prepare(Me)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ' The rows are read at once, so an open reader never holds up another command.
        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As SqliteCommand = JetSql.Prepare(Me)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    Return New OleDbDataReader(r)
                End Using
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Dim r As OleDbDataReader = ExecuteReader()
            If r.Read() Then Return r.GetValue(0)
            Return Nothing
        End Function

        ''' <summary>
        ''' The body is empty, since this command holds no resources. The real OleDbCommand.Dispose
        ''' releases the command.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly names As New List(Of String)
        Friend ReadOnly Types As New List(Of Type)
        Friend ReadOnly Rows As New List(Of Object())
        Private position As Integer = -1
        Private closed As Boolean

        Friend Sub New(ByVal r As SqliteDataReader)
            For i As Integer = 0 To r.FieldCount - 1
                names.Add(r.GetName(i))
                Types.Add(Nothing)
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                For i As Integer = 0 To r.FieldCount - 1
                    row(i) = JetSql.ReadValue(r, i)
                    If Not row(i) Is DBNull.Value Then
                        If Types(i) Is Nothing Then
                            Types(i) = row(i).GetType()
                        ElseIf Types(i) IsNot row(i).GetType() Then
                            Types(i) = GetType(Object)
                        End If
                    End If
                Next
                Rows.Add(row)
            End While
            For i As Integer = 0 To Types.Count - 1
                If Types(i) Is Nothing Then Types(i) = JetSql.ClrType(r.GetDataTypeName(i))
            Next
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return names.Count
            End Get
        End Property

        Public Function Read() As Boolean
            If closed Then Throw New InvalidOperationException("Il lettore dati è chiuso.")
            If position < Rows.Count Then position += 1
            Return position < Rows.Count
        End Function

        Public Function GetName(ByVal i As Integer) As String
            Return names(i)
        End Function

        Public Function GetOrdinal(ByVal name As String) As Integer
            For i As Integer = 0 To names.Count - 1
                If String.Equals(names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Function GetValue(ByVal i As Integer) As Object
            If position < 0 OrElse position >= Rows.Count Then Throw New InvalidOperationException("Nessun dato per la riga o la colonna.")
            Return Rows(position)(i)
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return GetValue(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        ''' <summary>
        ''' CStr turns any non-null value into text here, so an Integer 5 gives "5".
        ''' OleDbDataReader.GetString throws InvalidCastException when the column does not hold a
        ''' string.
        ''' </summary>
        Public Function GetString(ByVal i As Integer) As String
            Return CStr(GetValue(i))
        End Function

        Public Function IsDBNull(ByVal i As Integer) As Boolean
            Return GetValue(i) Is DBNull.Value
        End Function

        Public Sub Close()
            closed = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' The command must find its connection already open, or Prepare throws. The real
        ''' DbDataAdapter.Fill opens a closed connection itself and closes it again when it is done.
        ''' An existing column of dataTable is reused by name, and its type is left as it is.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim r As OleDbDataReader = SelectCommand.ExecuteReader()
            Dim index(r.FieldCount - 1) As Integer
            For i As Integer = 0 To r.FieldCount - 1
                If Not dataTable.Columns.Contains(r.GetName(i)) Then dataTable.Columns.Add(r.GetName(i), r.Types(i))
                index(i) = dataTable.Columns.IndexOf(r.GetName(i))
            Next
            For Each row As Object() In r.Rows
                Dim dr As DataRow = dataTable.NewRow()
                For i As Integer = 0 To row.Length - 1
                    dr(index(i)) = row(i)
                Next
                dataTable.Rows.Add(dr)
            Next
            Return r.Rows.Count
        End Function

        ''' <summary>
        ''' The body is empty here, while the real OleDbDataAdapter.Dispose releases the adapter's
        ''' components.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' The Access SQL that the program sends, turned into SQLite's, with the values converted to
    ' the types of the columns they meet, as Jet converts them.
    Friend NotInheritable Class JetSql

        Private Shared ReadOnly Tokens As New Regex("'(?:[^']|'')*'|""(?:[^""])*""|#[^#]*#|\[[^\]]*\]|@[\w\u00C0-\u00FF]+|\?|[\w\u00C0-\u00FF]+(?:\.[\w\u00C0-\u00FF]+|\.\[[^\]]*\]|\.\*)*|<>|<=|>=|\S", RegexOptions.Compiled)
        Private Shared ReadOnly Iso As String = "yyyy-MM-dd HH:mm:ss"

        Friend Shared Function Prepare(ByVal command As OleDbCommand) As SqliteCommand
            Dim cn As OleDbConnection = command.Connection
            If cn Is Nothing OrElse cn.Sqlite Is Nothing Then Throw New InvalidOperationException("ExecuteReader: la proprietà Connection non è stata inizializzata o la connessione è chiusa.")
            Dim toks As New List(Of String)
            For Each m As Match In Tokens.Matches(command.CommandText)
                toks.Add(m.Value)
            Next
            Rewrite(toks)
            Dim tables As List(Of String) = TablesOf(toks)
            Dim insertColumns As List(Of String) = InsertColumnsOf(toks)
            Dim cmd As New SqliteCommand()
            cmd.Connection = cn.Sqlite
            Dim param As Integer = 0
            For i As Integer = 0 To toks.Count - 1
                Dim t As String = toks(i)
                Dim isParam As Boolean = t = "?" OrElse t.StartsWith("@")
                Dim isText As Boolean = t.StartsWith("'") OrElse t.StartsWith("""")
                If isParam OrElse isText OrElse t.StartsWith("#") Then
                    Dim type As String = ColumnType(cn, tables, ColumnOf(toks, i, insertColumns))
                    If isParam Then
                        ' Jet binds by position and ignores the names.
                        If param >= command.Parameters.Count Then Throw New InvalidOperationException("Nessun valore specificato per alcuni dei parametri richiesti.")
                        cmd.Parameters.Add(New SqliteParameter() With {.Value = Convert(command.Parameters(param).Value, type)})
                        param += 1
                        toks(i) = "?"
                    ElseIf isText Then
                        Dim s As String = t.Substring(1, t.Length - 2)
                        If t.StartsWith("'") Then s = s.Replace("''", "'")
                        Dim v As Object = Convert(s, type)
                        If TypeOf v Is String Then toks(i) = "'" & CStr(v).Replace("'", "''") & "'" Else toks(i) = If(v Is DBNull.Value, "NULL", CStr(v))
                    Else
                        ' Jet reads a #date# month first, and day first only when that is no date.
                        Dim d As Date
                        If Not Date.TryParse(t.Trim("#"c), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then d = CDate(Convert(t.Trim("#"c), "DATETIME"))
                        toks(i) = "'" & d.ToString(Iso, CultureInfo.InvariantCulture) & "'"
                    End If
                End If
            Next
            cmd.CommandText = String.Join(" ", toks)
            Return cmd
        End Function

        ' delete * from, DELETE T.* FROM T INNER JOIN ..., select top N, ucase().
        Private Shared Sub Rewrite(ByVal toks As List(Of String))
            For i As Integer = 0 To toks.Count - 1
                If toks(i).Equals("ucase", StringComparison.OrdinalIgnoreCase) Then toks(i) = "upper"
            Next
            If toks.Count > 2 AndAlso Word(toks, 0, "delete") AndAlso (toks(1) = "*" OrElse toks(1).EndsWith(".*")) Then
                Dim target As String = If(toks(1) = "*", Nothing, toks(1).Substring(0, toks(1).Length - 2))
                toks.RemoveAt(1)
                If target IsNot Nothing AndAlso toks.Exists(Function(x) Word(x, "join")) Then
                    Dim where As Integer = toks.FindIndex(Function(x) Word(x, "from"))
                    toks.InsertRange(where + 1, {target, "where", "rowid", "in", "(", "select", target & ".rowid", "from"})
                    toks.Add(")")
                End If
            End If
            Dim top As Integer = toks.FindIndex(Function(x) Word(x, "top"))
            If top > 0 AndAlso Word(toks, top - 1, "select") OrElse top > 1 AndAlso Word(toks, top - 1, "distinct") Then
                Dim n As String = toks(top + 1)
                toks.RemoveRange(top, 2)
                toks.Add("limit " & n)
            End If
        End Sub

        Private Shared Function Word(ByVal toks As List(Of String), ByVal i As Integer, ByVal w As String) As Boolean
            Return i >= 0 AndAlso i < toks.Count AndAlso Word(toks(i), w)
        End Function

        Private Shared Function Word(ByVal tok As String, ByVal w As String) As Boolean
            Return tok.Equals(w, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function TablesOf(ByVal toks As List(Of String)) As List(Of String)
            Dim tables As New List(Of String)
            For i As Integer = 0 To toks.Count - 2
                If Word(toks(i), "from") OrElse Word(toks(i), "join") OrElse Word(toks(i), "into") OrElse Word(toks(i), "update") Then
                    Dim j As Integer = i + 1
                    tables.Add(toks(j).Trim("["c, "]"c).ToLowerInvariant())
                    While Word(toks(i), "from") AndAlso j + 2 < toks.Count AndAlso toks(j + 1) = ","
                        j += 2
                        tables.Add(toks(j).Trim("["c, "]"c).ToLowerInvariant())
                    End While
                End If
            Next
            Return tables
        End Function

        Private Shared Function InsertColumnsOf(ByVal toks As List(Of String)) As List(Of String)
            If toks.Count < 4 OrElse Not Word(toks, 0, "insert") Then Return Nothing
            Dim open As Integer = toks.IndexOf("(")
            Dim close As Integer = toks.IndexOf(")")
            If open < 0 OrElse close < open Then Return Nothing
            Return toks.GetRange(open + 1, close - open - 1).FindAll(Function(x) x <> ",")
        End Function

        ' The column that the value at toks(i) is compared with or stored into.
        Private Shared Function ColumnOf(ByVal toks As List(Of String), ByVal i As Integer, ByVal insertColumns As List(Of String)) As String
            If insertColumns IsNot Nothing Then
                ' The position of the value in the VALUES list gives its column.
                Dim values As Integer = toks.FindIndex(Function(x) Word(x, "values"))
                If values < 0 OrElse i < values Then Return Nothing
                Dim item As Integer = 0, depth As Integer = 0
                For k As Integer = values + 2 To i - 1
                    If toks(k) = "(" Then depth += 1
                    If toks(k) = ")" Then depth -= 1
                    If toks(k) = "," AndAlso depth = 0 Then item += 1
                Next
                If item < insertColumns.Count Then Return insertColumns(item)
                Return Nothing
            End If
            Dim j As Integer = i - 1
            If Word(toks, j, "and") AndAlso Word(toks, j - 2, "between") Then j -= 2
            If j < 1 Then Return Nothing
            Select Case toks(j).ToLowerInvariant()
                Case "=", "<>", "<", ">", "<=", ">=", "like", "between"
                    Return toks(j - 1)
            End Select
            Return Nothing
        End Function

        Private Shared Function ColumnType(ByVal cn As OleDbConnection, ByVal tables As List(Of String), ByVal column As String) As String
            If column Is Nothing Then Return ""
            Dim dot As Integer = column.LastIndexOf("."c)
            Dim name As String = column.Substring(dot + 1).Trim("["c, "]"c).ToLowerInvariant()
            If dot > 0 Then
                Dim owner As String = column.Substring(0, dot).Trim("["c, "]"c).ToLowerInvariant()
                If cn.Schema.ContainsKey(owner) AndAlso cn.Schema(owner).ContainsKey(name) Then Return cn.Schema(owner)(name)
            End If
            For Each t As String In tables
                If cn.Schema.ContainsKey(t) AndAlso cn.Schema(t).ContainsKey(name) Then Return cn.Schema(t)(name)
            Next
            For Each t As Dictionary(Of String, String) In cn.Schema.Values
                If t.ContainsKey(name) Then Return t(name)
            Next
            Return ""
        End Function

        ' A value given to a column of the type, as Jet stores it.
        Friend Shared Function Convert(ByVal value As Object, ByVal type As String) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then Return DBNull.Value
            If type = "DATETIME" Then
                If TypeOf value Is String AndAlso CStr(value).Trim() = "" Then Return DBNull.Value
                Dim d As Date
                If TypeOf value Is Date Then
                    d = CDate(value)
                ElseIf Not Date.TryParse(CStr(value).Trim(), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then
                    Throw New InvalidCastException("Tipo di dati non corrispondente nell'espressione criterio.")
                End If
                Return d.ToString(Iso, CultureInfo.InvariantCulture)
            End If
            If type = "BOOLEAN" Then
                If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
                Dim s As String = CStr(value).Trim()
                If s.Equals("True", StringComparison.OrdinalIgnoreCase) Then Return 1
                If s.Equals("False", StringComparison.OrdinalIgnoreCase) Then Return 0
                Return If(Val(s) <> 0, 1, 0)
            End If
            If TypeOf value Is Date Then
                If type = "" Then Return CDate(value).ToString(Iso, CultureInfo.InvariantCulture)
                Return CStr(value)
            End If
            If TypeOf value Is Boolean Then Return If(type = "TEXT", CStr(value), If(CBool(value), -1, 0))
            Return value
        End Function

        ' A stored value as Jet hands it back: dates as Date, Yes/No as Boolean, Long as Integer.
        Friend Shared Function ReadValue(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            Dim v As Object
            Try
                v = r.GetValue(i)
            Catch ex As Exception
                ' A date kept as text in the culture's form.
                Dim d As Date
                If Not Date.TryParse(r.GetString(i), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return r.GetString(i)
                Return d
            End Try
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Friend Shared Function ClrType(ByVal declared As String) As Type
            Dim type As String = If(declared, "").ToUpperInvariant()
            If type = "DATETIME" Then Return GetType(Date)
            If type = "BOOLEAN" Then Return GetType(Boolean)
            If type = "INTEGER" Then Return GetType(Integer)
            If type = "" Then Return GetType(Object)
            Return GetType(String)
        End Function

    End Class

End Namespace
