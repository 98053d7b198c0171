' Stand-in for the Jet / ACE OLE DB provider (System.Data.OleDb): Access files are SQLite databases (Mono.Data.Sqlite), Excel workbooks are read with NPOI.
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports NPOI.SS.UserModel

Public Module OleDb

    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly TokenRx As New Regex("'(?:[^']|'')*'|""(?:[^""]|"""")*""|(?:\[[^\]]*\]|[A-Za-z_]\w*)(?:\.(?:\[[^\]]*\]|\w+|\*))*|@\w+|\d+(?:\.\d+)?|\s+|.", RegexOptions.Singleline)

    ''' <summary>Jet SQL to SQLite: markers ? and @name become @p0.. (keys gets one entry per distinct marker), "text", True/False, TOP n, AS 'alias', &amp; and string +.</summary>
    Private Function Translate(ByVal sql As String, ByVal keys As List(Of String)) As String
        Dim t As List(Of String) = TokenRx.Matches(sql).Cast(Of Match).Select(Function(m) m.Value).ToList()
        Dim nx = Function(i As Integer, d As Integer) As Integer
                     Do : i += d : Loop While i >= 0 AndAlso i < t.Count AndAlso t(i).Trim() = ""
                     Return i
                 End Function
        Dim isStr = Function(i As Integer) i >= 0 AndAlso i < t.Count AndAlso t(i).StartsWith("'")
        Dim limit As String = Nothing, plus As New List(Of Integer)
        For i = 0 To t.Count - 1
            Dim s = t(i), u = s.ToUpperInvariant()
            If s = "?" Then
                keys.Add("?" & i) : t(i) = "@p" & (keys.Count - 1)
            ElseIf s.StartsWith("@") Then
                If Not keys.Contains(u) Then keys.Add(u)
                t(i) = "@p" & keys.IndexOf(u)
            ElseIf s.StartsWith("""") Then
                t(i) = "'" & s.Substring(1, s.Length - 2).Replace("""""", """").Replace("'", "''") & "'"
            ElseIf u = "TRUE" OrElse u = "FALSE" Then
                ' True becomes 1 here, not Jet's -1, so SQL that compares a Yes/No column with -1
                ' finds no rows in this stub.
                t(i) = If(u = "TRUE", "1", "0")
            ElseIf u = "TOP" AndAlso limit Is Nothing AndAlso nx(i, 1) < t.Count AndAlso Char.IsDigit(t(nx(i, 1))(0)) Then
                limit = t(nx(i, 1)) : t(nx(i, 1)) = "" : t(i) = ""
            ElseIf u = "AS" AndAlso isStr(nx(i, 1)) Then
                t(nx(i, 1)) = "[" & t(nx(i, 1)) & "]"
            ElseIf s = "&" Then
                ' In this stub & becomes SQLite's ||, which yields Null when either side is Null,
                ' whereas Jet's & treats a Null operand as empty text.
                t(i) = "||"
            ElseIf s = "+" Then
                plus.Add(i)
            End If
        Next
        ' + joins text when one operand is a string literal, and so does every + chained to it
        Dim conv As New HashSet(Of Integer)(plus.Where(Function(p) isStr(nx(p, -1)) OrElse isStr(nx(p, 1))))
        ' A + joining two text columns, with no literal anywhere in its chain, stays numeric
        ' addition in SQLite, whereas Jet joins two text values.
        Dim grown = True
        While grown
            grown = False
            For Each p In plus.Where(Function(x) Not conv.Contains(x)).ToList()
                If conv.Any(Function(q) nx(q, 1) = nx(p, -1) OrElse nx(q, -1) = nx(p, 1)) Then conv.Add(p) : grown = True
            Next
        End While
        For Each p In conv : t(p) = "||" : Next
        Dim result = String.Concat(t)
        ' LIMIT returns exactly n rows, whereas Jet's TOP n also returns the rows tied with the
        ' last one on the ORDER BY. TOP n PERCENT is not rewritten.
        Return If(limit Is Nothing, result, Regex.Replace(result, "[\s;]*$", "") & " LIMIT " & limit)
    End Function

    ''' <summary>A .NET parameter value as SQLite stores it (dates as ISO text, Yes/No as 1/0, Nothing as Null).</summary>
    Private Function ToDb(ByVal v As Object) As Object
        Select Case If(v Is Nothing, TypeCode.DBNull, Type.GetTypeCode(v.GetType()))
            Case TypeCode.DBNull : Return DBNull.Value
            Case TypeCode.Boolean : Return If(CBool(v), 1L, 0L)
            Case TypeCode.DateTime : Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Inv)
            Case TypeCode.String, TypeCode.Double : Return v
            Case TypeCode.Single, TypeCode.Decimal : Return Convert.ToDouble(v)
            Case TypeCode.Object, TypeCode.Char : Return If(TypeOf v Is Byte(), v, v.ToString())
            Case Else : Return Convert.ToInt64(v)
        End Select
    End Function

    ''' <summary>Reads a date written as ISO text or as culture text (Date.Now.ToString).</summary>
    Private Function ToDate(ByVal s As String) As Object
        Dim d As DateTime
        If DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
        Return DBNull.Value
    End Function

    ''' <summary>Text found in a typed column, converted as Jet converts it ("$1,234.00" into a number, culture dates).</summary>
    Private Function FromText(ByVal s As String, ByVal t As Type) As Object
        Dim d As Double
        If t Is GetType(String) Then Return s
        If t Is GetType(DateTime) Then Return ToDate(s)
        If t Is GetType(Boolean) Then Return {"TRUE", "YES", "ON", "-1", "1"}.Contains(s.Trim().ToUpperInvariant())
        If Double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) OrElse Double.TryParse(s.Replace("$", ""), NumberStyles.Any, Inv, d) Then Return Convert.ChangeType(d, t, Inv)
        Return DBNull.Value
    End Function

    ''' <summary>The .NET type Jet gives for a declared column type; Nothing for expressions and unknown types.</summary>
    Private Function JetType(ByVal decl As String) As Type
        Dim d = decl.ToUpperInvariant()
        Select Case True
            Case d = "" : Return Nothing
            Case Regex.IsMatch(d, "^(BIT|BOOL|YESNO|LOGICAL)") : Return GetType(Boolean)
            Case Regex.IsMatch(d, "CHAR|TEXT|MEMO|CLOB") : Return GetType(String)
            Case Regex.IsMatch(d, "DATE|TIME") : Return GetType(DateTime)
            Case Regex.IsMatch(d, "^(CURRENCY|MONEY|DEC|NUMERIC)") : Return GetType(Decimal)
            Case Regex.IsMatch(d, "DOUB|REAL|FLOA|SINGLE") : Return GetType(Double)
            ' Every integer-like declared type, BYTE and SMALLINT included, reads as Integer
            ' (Int32) here, whereas Jet gives Byte for BYTE and Int16 for its short integer
            ' columns.
            Case Regex.IsMatch(d, "INT|^LONG|^COUNTER|^AUTOINC|^BYTE") : Return GetType(Integer)
            Case Else : Return Nothing
        End Select
    End Function

    Private Function Fetch(ByVal sr As SqliteDataReader, ByVal i As Integer, ByVal t As Type) As Object
        Try
            Select Case t
                Case GetType(Integer) : Return CInt(sr.GetInt64(i))
                Case GetType(Boolean) : Return sr.GetInt64(i) <> 0
                Case GetType(Double) : Return sr.GetDouble(i)
                ' Currency and decimal values are read through Double, so digits beyond Double's
                ' precision are rounded, unlike Jet's exact Currency values.
                Case GetType(Decimal) : Return CDec(sr.GetDouble(i))
                Case GetType(DateTime) : Return ToDate(sr.GetString(i))
                Case GetType(String) : Return Convert.ToString(sr.GetValue(i), Inv)
                Case Else : Return sr.GetValue(i)
            End Select
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException
            ' the stored value is of another storage class than the column's type
            Dim s As String = Nothing
            Try : s = sr.GetString(i) : Catch e2 As InvalidCastException : End Try
            If s IsNot Nothing Then Return FromText(s, If(t, GetType(String)))
            Dim d = sr.GetDouble(i)
            Return If(t Is GetType(DateTime), CObj(DateTime.FromOADate(d)), If(t Is Nothing, d, Convert.ChangeType(d, t, Inv)))
        End Try
    End Function

    ''' <summary>Reads a SQLite result completely into a Jet-like reader.</summary>
    Private Function Buffer(ByVal sr As SqliteDataReader) As OleDbDataReader
        Dim n = sr.FieldCount, rows As New List(Of Object())
        Dim names = Enumerable.Range(0, n).Select(Function(i) Regex.Replace(sr.GetName(i), ":\d+$", "")).ToList()
        Dim types = Enumerable.Range(0, n).Select(Function(i) JetType(sr.GetDataTypeName(i))).ToList()
        Dim dups = names.Where(Function(x) names.Where(Function(y) String.Equals(x, y, StringComparison.OrdinalIgnoreCase)).Count() > 1).ToList()
        If dups.Count > 0 Then
            ' Jet names repeated result columns table.column
            Dim st = sr.GetSchemaTable()
            For i = 0 To n - 1
                Dim tb = Convert.ToString(st.Rows(i)("BaseTableName"))
                If dups.Contains(names(i)) AndAlso tb <> "" Then names(i) = tb & "." & names(i)
            Next
        End If
        ' Every row is read before the reader is returned, so the whole result is held in memory,
        ' whereas the System.Data.OleDb reader fetches rows from the provider as Read is called.
        While sr.Read()
            Dim row(n - 1) As Object
            For i = 0 To n - 1
                row(i) = If(sr.IsDBNull(i), DBNull.Value, Fetch(sr, i, types(i)))
            Next
            rows.Add(row)
        End While
        For i = 0 To n - 1
            If types(i) Is Nothing Then types(i) = Settle(rows, i)
        Next
        Return New OleDbDataReader(names, types, rows, sr.RecordsAffected)
    End Function

    ''' <summary>One type for an expression column: Integer when whole numbers fit, else the common type, else String.</summary>
    Private Function Settle(ByVal rows As List(Of Object()), ByVal i As Integer) As Type
        Dim vals = rows.Select(Function(r) r(i)).Where(Function(v) Not TypeOf v Is DBNull).ToList()
        Dim ts = vals.Select(Function(v) v.GetType()).Distinct().ToList()
        Dim t = If(ts.Count = 1, ts(0), If(ts.Count > 0 AndAlso ts.All(Function(x) x Is GetType(Long) OrElse x Is GetType(Double)), GetType(Double), GetType(String)))
        If t Is GetType(Long) AndAlso vals.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue) Then t = GetType(Integer)
        For Each r In rows
            If Not TypeOf r(i) Is DBNull Then r(i) = Convert.ChangeType(r(i), t, Inv)
        Next
        Return t
    End Function

    Private Function CellValue(ByVal cell As ICell) As Object
        If cell Is Nothing Then Return DBNull.Value
        Select Case If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
            Case CellType.Numeric : Return If(DateUtil.IsCellDateFormatted(cell) AndAlso cell.DateCellValue.HasValue, CObj(cell.DateCellValue.Value), cell.NumericCellValue)
            Case CellType.String : Return If(cell.StringCellValue = "", CObj(DBNull.Value), cell.StringCellValue)
            Case CellType.Boolean : Return cell.BooleanCellValue
            Case Else : Return DBNull.Value
        End Select
    End Function

    <SqliteFunction(Name:="CDate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class CDateFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d = If(TypeOf args(0) Is String, ToDate(CStr(args(0))), If(TypeOf args(0) Is Double OrElse TypeOf args(0) Is Long, CObj(DateTime.FromOADate(CDbl(args(0)))), DBNull.Value))
            Return If(TypeOf d Is DateTime, CObj(CDate(d).ToString("yyyy-MM-dd HH:mm:ss", Inv)), DBNull.Value)
        End Function
    End Class

    <SqliteFunction(Name:="IIf", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class IIfFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As Double
            Return If(Not TypeOf args(0) Is DBNull AndAlso Double.TryParse(Convert.ToString(args(0), Inv), NumberStyles.Any, Inv, c) AndAlso c <> 0, args(1), args(2))
        End Function
    End Class

    <SqliteFunction(Name:="Nz", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class NzFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(Not TypeOf args(0) Is DBNull, args(0), If(args.Length > 1, args(1), ""))
        End Function
    End Class

    Public Class OleDbException
        Inherits DbException
        Public Sub New(ByVal message As String, Optional ByVal inner As Exception = Nothing)
            ' Only a message and an inner exception are kept. There is no Errors collection of
            ' provider errors as System.Data.OleDb's OleDbException has.
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class OleDbConnection
        Inherits DbConnection
        Private m_ConnectionString As String = ""
        Private m_State As ConnectionState = ConnectionState.Closed
        Friend Sqlite As SqliteConnection
        Friend Book As IWorkbook
        Friend Hdr As Boolean

        Shared Sub New()
            ' Only CDate, IIf and Nz are added to SQLite. Other Jet functions in the SQL, such as
            ' DateAdd or Mid, reach SQLite as written, where SQLite has no such function.
            For Each f In {GetType(CDateFunction), GetType(IIfFunction), GetType(NzFunction)}
                SqliteFunction.RegisterFunction(f)
            Next
        End Sub
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The Provider keyword is never read here, so any provider name, or none, opens the file,
        ''' while System.Data.OleDb requires a Provider in the connection string.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            m_ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = If(value, "")
            End Set
        End Property
        Private Function Part(ByVal key As String) As String
            Dim b As New DbConnectionStringBuilder() With {.ConnectionString = m_ConnectionString}
            Dim v As Object = Nothing
            Return If(b.TryGetValue(key, v), CStr(v), "")
        End Function
        ''' <summary>The file; `\` becomes `/` because MONO_IOMAP does not reach SQLite and NPOI.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Part("Data Source").Replace("\"c, "/"c)
            End Get
        End Property
        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return m_State
            End Get
        End Property
        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Overrides Sub Open()
            If m_State = ConnectionState.Open Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            If Not File.Exists(DataSource) Then Throw New OleDbException("Could not find file '" & DataSource & "'.")
            Try
                If Part("Extended Properties").StartsWith("Excel", StringComparison.OrdinalIgnoreCase) Then
                    Hdr = Not Regex.IsMatch(m_ConnectionString, "HDR\s*=\s*No", RegexOptions.IgnoreCase)
                    Using fs As New FileStream(DataSource, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        Book = WorkbookFactory.Create(fs)
                    End Using
                Else
                    Sqlite = New SqliteConnection(New SqliteConnectionStringBuilder() With {.DataSource = DataSource, .FailIfMissing = True}.ConnectionString)
                    Sqlite.Open()
                    Using c As New SqliteCommand("PRAGMA foreign_keys = ON", Sqlite)
                        c.ExecuteNonQuery()
                    End Using
                End If
            Catch ex As Exception
                Close()
                Throw New OleDbException(ex.Message, ex)
            End Try
            m_State = ConnectionState.Open
        End Sub

        Public Overrides Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing : Book = Nothing
            m_State = ConnectionState.Closed
        End Sub
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, Sqlite.BeginTransaction())
        End Function
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction()
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Public Overrides Function GetSchema(ByVal collectionName As String) As DataTable
            Return GetSchema(collectionName, Nothing)
        End Function
        ''' <summary>"Tables": TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE, filtered by restrictions 2 (name) and 3 (type).</summary>
        Public Overrides Function GetSchema(ByVal collectionName As String, ByVal restrictionValues() As String) As DataTable
            ' Only the Tables collection exists here; Columns, Indexes and the others throw
            ' NotSupportedException. The rows lack Jet's TABLE_GUID, DESCRIPTION, TABLE_PROPID,
            ' DATE_CREATED and DATE_MODIFIED columns, and the catalog and schema restrictions are
            ' ignored.
            If Not String.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException(collectionName)
            Dim dt As New DataTable("Tables")
            For Each c In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                dt.Columns.Add(c, GetType(String))
            Next
            Dim found As New List(Of String())
            If Book IsNot Nothing Then
                For s = 0 To Book.NumberOfSheets - 1
                    found.Add({Book.GetSheetName(s) & "$", "TABLE"})
                Next
            Else
                Using c As New SqliteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') ORDER BY name", Sqlite), r = c.ExecuteReader()
                    While r.Read()
                        Dim name = r.GetString(0)
                        found.Add({name, If(r.GetString(1) = "view", "VIEW", If(Regex.IsMatch(name, "^(MSys|sqlite_)", RegexOptions.IgnoreCase), "SYSTEM TABLE", "TABLE"))})
                    End While
                End Using
            End If
            For Each f In found
                If restrictionValues IsNot Nothing AndAlso Enumerable.Range(2, 2).Any(Function(k) restrictionValues.Length > k AndAlso restrictionValues(k) IsNot Nothing AndAlso Not String.Equals(restrictionValues(k), f(k - 2), StringComparison.OrdinalIgnoreCase)) Then Continue For
                dt.Rows.Add(Nothing, Nothing, f(0), f(1))
            Next
            Return dt
        End Function

        ''' <summary>SELECT * FROM [Sheet1$]: the sheet's rows, the first one naming the columns when HDR is Yes.</summary>
        Friend Function ReadSheet(ByVal sql As String) As OleDbDataReader
            ' On a workbook, only SELECT * FROM one sheet is read. A column list, WHERE, INSERT or
            ' UPDATE throws the could-not-find error, whereas Jet runs such statements against a
            ' sheet.
            Dim m = Regex.Match(sql, "^\s*SELECT\s+\*\s+FROM\s+\[?([^\]]+?)\]?\s*;?\s*$", RegexOptions.IgnoreCase)
            Dim sh = If(m.Success, Book.GetSheet(m.Groups(1).Value.TrimEnd("$"c)), Nothing)
            If sh Is Nothing Then Throw New OleDbException("The Microsoft Jet database engine could not find the object '" & If(m.Success, m.Groups(1).Value, sql) & "'.")
            Dim width = 0, rows As New List(Of Object()), names As New List(Of String)
            For r = sh.FirstRowNum To sh.LastRowNum
                If sh.GetRow(r) IsNot Nothing Then width = Math.Max(width, CInt(sh.GetRow(r).LastCellNum))
            Next
            For r = sh.FirstRowNum To sh.LastRowNum
                Dim row = sh.GetRow(r)
                Dim vals = Enumerable.Range(0, width).Select(Function(c) CellValue(If(row Is Nothing, Nothing, row.GetCell(c)))).ToArray()
                If Hdr AndAlso names.Count = 0 Then
                    names.AddRange(vals.Select(Function(v, c) If(TypeOf v Is DBNull, "F" & (c + 1), Convert.ToString(v))))
                ElseIf vals.Any(Function(v) Not TypeOf v Is DBNull) Then
                    rows.Add(vals)
                End If
            Next
            If names.Count = 0 Then names.AddRange(Enumerable.Range(1, width).Select(Function(c) "F" & c))
            Dim types As New List(Of Type)
            For col = 0 To width - 1
                Dim c = col
                Dim ts = rows.Where(Function(v) Not TypeOf v(c) Is DBNull).Select(Function(v) v(c).GetType()).Distinct().ToList()
                ' A column with mixed cell types becomes String in every row here. Jet instead
                ' guesses one type from the first rows and gives Null for cells of another type
                ' unless IMEX=1 is set.
                types.Add(If(ts.Count = 1, ts(0), GetType(String)))
                For Each v In rows
                    If Not TypeOf v(c) Is DBNull Then v(c) = Convert.ChangeType(v(c), types(c), CultureInfo.CurrentCulture)
                Next
            Next
            Return New OleDbDataReader(names, types, rows, -1)
        End Function
    End Class

    Public Class OleDbTransaction
        Inherits DbTransaction
        Friend ReadOnly Inner As SqliteTransaction
        Private ReadOnly m_Connection As OleDbConnection
        Friend Sub New(ByVal connection As OleDbConnection, ByVal inner As SqliteTransaction)
            m_Connection = connection : Me.Inner = inner
        End Sub
        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property
        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return m_Connection
            End Get
        End Property
        Public Overrides Sub Commit()
            Try
                Inner.Commit()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub
        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbCommand
        Inherits DbCommand
        Private ReadOnly m_Parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub
        Public Sub New(ByVal cmdText As String, Optional ByVal connection As OleDbConnection = Nothing, Optional ByVal transaction As OleDbTransaction = Nothing)
            CommandText = cmdText : Me.Connection = connection : Me.Transaction = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Public Shadows Property Connection As OleDbConnection
        Public Shadows Property Transaction As OleDbTransaction
        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
            Set(ByVal value As DbConnection)
                Connection = CType(value, OleDbConnection)
            End Set
        End Property
        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Transaction
            End Get
            Set(ByVal value As DbTransaction)
                Transaction = CType(value, OleDbTransaction)
            End Set
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property
        Public Overrides Sub Cancel()
        End Sub
        ''' <summary>
        ''' Prepare does nothing and never checks the connection, unlike System.Data.OleDb, which
        ''' throws when the connection is not set or not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Shadows Function ExecuteReader(Optional ByVal behavior As CommandBehavior = CommandBehavior.Default) As OleDbDataReader
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
            Dim r = If(Connection.Book IsNot Nothing, Connection.ReadSheet(CommandText), RunSql())
            ' CloseConnection is the only CommandBehavior flag honoured; SingleRow, SchemaOnly and
            ' SequentialAccess change nothing here, unlike System.Data.OleDb.
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then r.CloseConnection = Connection
            Return r
        End Function
        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
        Public Overrides Function ExecuteNonQuery() As Integer
            Using r = ExecuteReader()
                Return r.RecordsAffected
            End Using
        End Function
        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                Return If(r.Read() AndAlso r.FieldCount > 0, r(0), Nothing)
            End Using
        End Function

        ''' <summary>A saved query (table MSysQueries) or table by name, or SQL text, run on SQLite with the parameters by position.</summary>
        Private Function RunSql() As OleDbDataReader
            Dim sql = CommandText, keys As New List(Of String)
            Try
                If CommandType <> CommandType.Text AndAlso Not Regex.IsMatch(sql, "^\s*(SELECT|INSERT|UPDATE|DELETE)\b", RegexOptions.IgnoreCase) Then
                    Dim name = sql.Trim().Trim("["c, "]"c)
                    Using c As New SqliteCommand("SELECT SQL FROM MSysQueries WHERE Name = @n", Connection.Sqlite)
                        c.Parameters.Add(New SqliteParameter("@n", name))
                        Try
                            sql = Convert.ToString(c.ExecuteScalar())
                        Catch ex As SqliteException
                            sql = ""
                        End Try
                    End Using
                    If sql = "" Then sql = "SELECT * FROM [" & name & "]"
                End If
                Using c As New SqliteCommand(Translate(sql, keys), Connection.Sqlite)
                    If Transaction IsNot Nothing Then c.Transaction = Transaction.Inner
                    If keys.Count > m_Parameters.Count Then Throw New OleDbException("No value given for one or more required parameters.")
                    For i = 0 To keys.Count - 1
                        c.Parameters.Add(New SqliteParameter("@p" & i, ToDb(m_Parameters(i).Value)))
                    Next
                    Using sr = c.ExecuteReader()
                        Return Buffer(sr)
                    End Using
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name : Me.Value = value
        End Sub
        ''' <summary>
        ''' DbType stays Object whatever Value holds, and there is no OleDbType property;
        ''' System.Data.OleDb infers both from the value assigned. Values are converted only at run
        ''' time, by ToDb.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly items As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            items.Add(value)
            Return value
        End Function
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function
        Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return items(index)
            End Get
        End Property
        Public Overrides Function Add(ByVal value As Object) As Integer
            items.Add(CType(value, OleDbParameter))
            Return items.Count - 1
        End Function
        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v In values : Add(v) : Next
        End Sub
        Public Overrides Sub Clear()
            items.Clear()
        End Sub
        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return items.Contains(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(items, ICollection).CopyTo(array, index)
        End Sub
        Public Overrides ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return items
            End Get
        End Property
        Public Overrides Function GetEnumerator() As IEnumerator
            Return items.GetEnumerator()
        End Function
        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return items(index)
        End Function
        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return items(IndexOf(parameterName))
        End Function
        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return items.IndexOf(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            items.Insert(index, CType(value, OleDbParameter))
        End Sub
        Public Overrides Sub Remove(ByVal value As Object)
            items.Remove(CType(value, OleDbParameter))
        End Sub
        Public Overrides Sub RemoveAt(ByVal index As Integer)
            items.RemoveAt(index)
        End Sub
        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            items.RemoveAt(IndexOf(parameterName))
        End Sub
        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            items(index) = CType(value, OleDbParameter)
        End Sub
        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            items(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    ''' <summary>A fully read result: columns by ordinal or by name (any case), Jet's .NET types.</summary>
    Public Class OleDbDataReader
        Inherits DbDataReader
        Private ReadOnly names As List(Of String), types As List(Of Type), rows As List(Of Object())
        Private ReadOnly affected As Integer
        Private pos As Integer = -1, closed As Boolean
        Friend CloseConnection As OleDbConnection

        Friend Sub New(ByVal names As List(Of String), ByVal types As List(Of Type), ByVal rows As List(Of Object()), ByVal affected As Integer)
            Me.names = names : Me.types = types : Me.rows = rows : Me.affected = affected
        End Sub

        Public Overrides Function Read() As Boolean
            If closed Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            pos = Math.Min(pos + 1, rows.Count)
            Return pos < rows.Count
        End Function
        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            If closed OrElse pos < 0 OrElse pos >= rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return rows(pos)(ordinal)
        End Function
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Dim i = names.IndexOf(name)
            If i < 0 Then i = names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function
        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property
        Public Overrides Sub Close()
            closed = True
            If CloseConnection IsNot Nothing Then CloseConnection.Close()
        End Sub
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return rows.Count > 0
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return closed
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return names.Count
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return affected
            End Get
        End Property
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides Function NextResult() As Boolean
            Return False
        End Function
        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return names(ordinal)
        End Function
        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return types(ordinal)
        End Function
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return types(ordinal).Name
        End Function
        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n = Math.Min(values.Length, names.Count)
            Array.Copy(rows(pos), values, n)
            Return n
        End Function
        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Dim st As New DataTable("SchemaTable")
            ' This schema table has only these eleven columns, with ColumnSize -1, AllowDBNull
            ' True and every Is flag False for every column. System.Data.OleDb reports the
            ' provider's real metadata and more columns.
            For Each c In {"ColumnName", "BaseColumnName", "ColumnOrdinal", "ColumnSize", "DataType", "AllowDBNull", "IsKey", "IsUnique", "IsLong", "IsReadOnly", "IsAutoIncrement"}
                st.Columns.Add(c, If(c.StartsWith("Is") OrElse c = "AllowDBNull", GetType(Boolean), If(c = "DataType", GetType(Type), If(c.EndsWith("Name"), GetType(String), GetType(Integer)))))
            Next
            For i = 0 To names.Count - 1
                st.Rows.Add(names(i), names(i), i, -1, types(i), True, False, False, False, False, False)
            Next
            Return st
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function
        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function
        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function
        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function
        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function
        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function
        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function
        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return New Guid(Convert.ToString(GetValue(ordinal)))
        End Function
        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal))
        End Function
        ''' <summary>
        ''' GetBytes and GetChars always throw here, whereas System.Data.OleDb reads binary and long
        ''' text data through them.
        ''' </summary>
        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Throw New NotSupportedException()
        End Function
        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Throw New NotSupportedException()
        End Function
    End Class

    ''' <summary>
    ''' Only SelectCommand is typed as OleDbCommand. Insert, update and delete commands exist only
    ''' as the base DbCommand properties, and there are no RowUpdating or RowUpdated events as in
    ''' System.Data.OleDb.
    ''' </summary>
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter
        Public Sub New()
        End Sub
        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub
        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Module
