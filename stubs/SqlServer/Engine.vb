' SQL Server stand-in: the engine. A batch is cut into statements (Parser), run by a small T-SQL
' interpreter (variables, IF/WHILE, cursors, transactions, table functions), and each SQL statement
' is rewritten (TSql.vb) and run by SQLite on the database's own file.
Imports System.Globalization
Imports System.IO
Imports Microsoft.Data.Sqlite

''' <summary>
''' Runs T-SQL batches on SQLite. Parser cuts lexed tokens into Stmt trees, and Session.Run walks
''' them through RunList and RunOne, keeping variables, cursors and table variables in a Ctx. Each
''' SQL statement is turned into SQLite text by Rw().Sql, run by Query, and its rows or counts are
''' written to the request's TdsBuf. SQLite errors are mapped to SQL Server error numbers. TranCount
''' nests over a single SQLite transaction, and CallFunction swaps in a fresh Ctx while a function
''' body runs.
''' </summary>
Class SqlError
    Inherits Exception
    Public Number As Integer
    Sub New(n As Integer, msg As String)
        MyBase.New(msg) : Number = n
    End Sub
End Class

Class Stmt
    Public Kind As String, Toks As List(Of Tok), Cond As List(Of Tok)
    Public Body As New List(Of Stmt), Else_ As Stmt
    Public Names As New List(Of String), Types As New List(Of String), Inits As New List(Of List(Of Tok))
    Public Text As String ' rewritten SQL, made on first use
End Class

''' <summary>Cuts tokens into statements: T-SQL needs no ';' between them.</summary>
Class Parser
    ReadOnly T As List(Of Tok)
    Dim P As Integer
    Shared ReadOnly Starters As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "select", "insert", "update", "delete", "declare", "set", "if", "else", "while", "begin", "end", "commit", "rollback",
        "open", "fetch", "close", "deallocate", "return", "print", "exec", "execute", "use", "create", "alter", "drop", "backup",
        "restore", "truncate", "go", "raiserror", "break", "continue"}
    Sub New(t As List(Of Tok))
        Me.T = t
    End Sub
    Function Peek(Optional k As Integer = 0) As Tok
        Return If(P + k < T.Count, T(P + k), New Tok(TK.Punct, ""))
    End Function

    Function All() As List(Of Stmt)
        Dim r As New List(Of Stmt)
        Do
            Dim s = One(r.Count = 0)
            If s Is Nothing Then Exit Do
            r.Add(s)
        Loop
        Return r
    End Function

    ''' <summary>Tokens from P up to the next statement start at depth 0 (or ';').</summary>
    Function Collect(verb As String) As List(Of Tok)
        Dim start = P, depth = 0, cases = 0, seenValues = False, seenSelect = False, seenSet = False
        While P < T.Count
            Dim x = T(P)
            If x.Is("(") Then depth += 1
            If x.Is(")") Then depth -= 1
            If depth = 0 AndAlso P > start Then
                If x.Is(";") Then Exit While
                If x.Is("case") Then cases += 1
                If x.Is("end") AndAlso cases > 0 Then cases -= 1 : P += 1 : Continue While
                If x.Kind = TK.Word AndAlso Starters.Contains(x.Text) AndAlso Not (cases > 0 AndAlso x.Is("else")) Then
                    Dim prev = T(P - 1), go = False
                    If x.Is("select") AndAlso prev.Is("union", "all", "except", "intersect") Then go = True
                    If x.Is("select") AndAlso verb = "INSERT" AndAlso Not seenValues AndAlso Not seenSelect Then seenSelect = True : go = True
                    If x.Is("set") AndAlso verb = "UPDATE" AndAlso Not seenSet Then seenSet = True : go = True
                    If x.Is("insert", "update", "delete") AndAlso prev.Is("on") Then go = True
                    If Not go Then Exit While
                End If
                If x.Is("values") Then seenValues = True
            End If
            P += 1
        End While
        Return T.GetRange(start, P - start)
    End Function

    Function One(first As Boolean) As Stmt
        While Peek().Is(";") : P += 1 : End While
        If P >= T.Count Then Return Nothing
        Dim x = Peek(), s As New Stmt
        Select Case x.U
            Case "BEGIN"
                If Peek(1).Is("tran", "transaction") Then
                    P += 2 : s.Kind = "begintran"
                    If Peek().Kind = TK.Word AndAlso Not Starters.Contains(Peek().Text) Then P += 1
                ElseIf Peek(1).Is("try", "catch") Then
                    ' BEGIN TRY and BEGIN CATCH only mark a no-op here, so the statements of a
                    ' CATCH block run in order even when nothing failed, and errors are not
                    ' caught. In SQL Server, a CATCH block runs only when an error occurs in its
                    ' TRY block.
                    P += 2 : s.Kind = "noop"
                Else
                    P += 1 : s.Kind = "block"
                    While P < T.Count AndAlso Not Peek().Is("end")
                        Dim b = One(False)
                        If b Is Nothing Then Exit While
                        s.Body.Add(b)
                    End While
                    P += 1
                End If
            Case "END" ' END TRY / END CATCH
                P += 1 : s.Kind = "noop"
                If Peek().Is("try", "catch") Then P += 1
            Case "IF", "WHILE"
                P += 1 : s.Kind = x.U.ToLowerInvariant() : s.Cond = Collect("")
                s.Body.Add(One(False))
                While Peek().Is(";") : P += 1 : End While
                If s.Kind = "if" AndAlso Peek().Is("else") Then P += 1 : s.Else_ = One(False)
            Case "DECLARE"
                P += 1 : s.Kind = "declare"
                Do
                    Dim name = Peek().Text : P += 1
                    If Peek().Is("cursor") OrElse Peek().Is("insensitive", "scroll") Then
                        While Not Peek().Is("for") : P += 1 : End While
                        P += 1
                        s.Kind = "cursor" : s.Names.Add(name) : s.Toks = Collect("SELECT") : Exit Do
                    End If
                    If Peek().Is("as") Then P += 1
                    Dim typ = ""
                    If Peek().Is("table") Then
                        P += 1 : Collect("")
                        typ = "table"
                    Else
                        typ = Peek().Text.ToLowerInvariant() : P += 1
                        If Peek().Is("(") Then
                            While Not Peek().Is(")") : typ &= Peek().Text : P += 1 : End While
                            P += 1 : typ &= ")"
                        End If
                    End If
                    Dim init As List(Of Tok) = Nothing
                    If Peek().Is("=") Then
                        P += 1 : Dim st = P, d = 0
                        While P < T.Count
                            If Peek().Is("(") Then d += 1
                            If Peek().Is(")") Then d -= 1
                            If d = 0 AndAlso (Peek().Is(",", ";") OrElse Peek().Kind = TK.Word AndAlso Starters.Contains(Peek().Text)) Then Exit While
                            P += 1
                        End While
                        init = T.GetRange(st, P - st)
                    End If
                    s.Names.Add(name) : s.Types.Add(typ) : s.Inits.Add(init)
                    If Not Peek().Is(",") Then Exit Do
                    P += 1
                Loop
            Case "SET"
                If Peek(1).Kind = TK.Var Then
                    s.Kind = "set" : s.Names.Add(Peek(1).Text) : s.Types.Add(Peek(2).Text) : P += 3
                    s.Toks = Collect("")
                Else
                    s.Kind = "option" : s.Toks = Collect("SET")
                End If
            Case "WITH"
                ' common table expressions, then the statement that uses them
                Dim st = P : P += 1
                Do
                    P += 1
                    If Peek().Is("(") Then Skip()
                    P += 1 : Skip()
                    If Not Peek().Is(",") Then Exit Do
                    P += 1
                Loop
                Dim head = T.GetRange(st, P - st)
                s = One(False)
                s.Toks.InsertRange(0, head)
            Case "OPEN", "CLOSE", "DEALLOCATE"
                s.Kind = x.U.ToLowerInvariant() : P += 1
                If Peek().Is("global") Then P += 1
                s.Names.Add(Peek().Text.ToLowerInvariant()) : P += 1
            Case "FETCH"
                s.Kind = "fetch" : P += 1
                ' The fetch direction is skipped, so every FETCH takes the next queued row. SQL
                ' Server honours PRIOR, FIRST and LAST on scroll cursors.
                If Peek().Is("next", "prior", "first", "last") Then P += 1
                If Peek().Is("from") Then P += 1
                s.Names.Add(Peek().Text.ToLowerInvariant()) : P += 1
                If Peek().Is("into") Then
                    Do
                        P += 1 : s.Types.Add(Peek().Text) : P += 1
                    Loop While Peek().Is(",")
                End If
            Case "COMMIT", "ROLLBACK"
                s.Kind = x.U.ToLowerInvariant() : P += 1
                If Peek().Is("tran", "transaction", "work") Then P += 1
                If Peek().Kind = TK.Word AndAlso Not Starters.Contains(Peek().Text) Then P += 1
            Case "CREATE", "ALTER"
                Dim what = Peek(1).U
                If what = "VIEW" OrElse what = "FUNCTION" OrElse what = "PROCEDURE" OrElse what = "PROC" OrElse what = "TRIGGER" Then
                    s.Kind = x.U.ToLowerInvariant() & " " & what.ToLowerInvariant()
                    s.Toks = T.GetRange(P, T.Count - P) : P = T.Count
                ElseIf what = "DATABASE" Then
                    s.Kind = x.U.ToLowerInvariant() & "db" : s.Toks = Collect("") : s.Names.Add(s.Toks(2).Text)
                Else
                    s.Kind = "ddl" : s.Toks = Collect(x.U)
                End If
            Case "ELSE"
                Throw New SqlError(156, "Incorrect syntax near the keyword 'ELSE'.")
            Case "SELECT", "INSERT", "UPDATE", "DELETE", "DROP", "TRUNCATE", "MERGE"
                s.Kind = "sql" : s.Toks = Collect(x.U)
            Case "RETURN"
                s.Kind = "return" : P += 1
                s.Toks = If(P < T.Count AndAlso Not (Peek().Kind = TK.Word AndAlso Starters.Contains(Peek().Text)) AndAlso Not Peek().Is(";"), Collect(""), New List(Of Tok))
            Case "EXEC", "EXECUTE"
                P += 1 : s.Kind = "exec" : s.Toks = Collect("")
            Case "USE"
                s.Kind = "use" : s.Names.Add(Peek(1).Text) : P += 2
            Case "BACKUP", "RESTORE", "PRINT", "RAISERROR", "GO", "BREAK", "CONTINUE"
                s.Kind = x.U.ToLowerInvariant() : s.Toks = Collect(x.U)
            Case Else
                If first AndAlso (x.Kind = TK.Word OrElse x.Kind = TK.Quoted) Then
                    s.Kind = "exec" : s.Toks = Collect("")
                Else
                    Throw New SqlError(102, "Incorrect syntax near '" & x.Text & "'.")
                End If
        End Select
        Return s
    End Function
    Sub Skip() ' over a ( ... ) group
        Dim d = 0
        Do
            If Peek().Is("(") Then d += 1
            If Peek().Is(")") Then d -= 1
            P += 1
        Loop Until d = 0 OrElse P >= T.Count
    End Sub
End Class

''' <summary>Variables, cursors and output of one running batch or function body.</summary>
Class Ctx
    Public Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Public VarTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Cursors As New Dictionary(Of String, Queue(Of Object()))(StringComparer.OrdinalIgnoreCase)
    Public CursorSql As New Dictionary(Of String, Stmt)(StringComparer.OrdinalIgnoreCase)
    Public Tables As New Dictionary(Of String, List(Of Object()))(StringComparer.OrdinalIgnoreCase)
    Public Out As TdsBuf, Returned As Boolean, ReturnValue As Object, Breaking As Boolean
End Class

Class UserObj
    Public Name As String, Kind As String, Params As New List(Of String), ParamTypes As New List(Of String)
    Public Columns As New List(Of String), Body As String, Parsed As List(Of Stmt)
End Class

Module Databases
    Function FileOf(name As String) As String
        Dim f = Directory.GetFiles(DataDir, "*.db").FirstOrDefault(Function(x) String.Equals(Path.GetFileNameWithoutExtension(x), name, StringComparison.OrdinalIgnoreCase))
        Return If(f, Path.Combine(DataDir, name & ".db"))
    End Function
    Function Exists(name As String) As Boolean
        Return name.Equals("master", StringComparison.OrdinalIgnoreCase) OrElse File.Exists(FileOf(name))
    End Function
    Function Names() As List(Of String)
        Dim r = Directory.GetFiles(DataDir, "*.db").Select(Function(x) Path.GetFileNameWithoutExtension(x)).ToList()
        If Not r.Contains("master", StringComparer.OrdinalIgnoreCase) Then r.Insert(0, "master")
        Return r
    End Function
End Module

''' <summary>One client's session: its SQLite connection to the current database, @@TRANCOUNT, language.</summary>
Class Session
    Implements IDisposable
    Public DbName As String, Db As SqliteConnection, Cur As Ctx
    Public TranCount As Integer
    Dim Language As String = "us_english", RowCount As Long, FetchStatus As Long = -1
    Dim Objects As Dictionary(Of String, UserObj)
    Dim Types As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Column -> type (Typer.Decl) of a table or view, kept until the next schema statement.</summary>
    Function ColTypes(table As String) As Dictionary(Of String, String)
        Dim r As Dictionary(Of String, String) = Nothing
        If Types.TryGetValue(table, r) Then Return r
        r = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Using c = Db.CreateCommand()
            c.CommandText = "PRAGMA table_info(" & Ddl.Q(table) & ")"
            Using rd = c.ExecuteReader()
                While rd.Read()
                    Dim t = Typer.Decl(rd.GetString(2).Replace("INTEGER", "int"))
                    If t IsNot Nothing Then r(rd.GetString(1)) = t
                End While
            End Using
        End Using
        Types(table) = r
        Return r
    End Function

    ''' <summary>Whether a column of that name is a bit column in some table ('True' compares as 1 there).</summary>
    Function IsBit(col As String) As Boolean
        If Not Types.ContainsKey("") Then
            Dim r As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using c = Db.CreateCommand()
                c.CommandText = "SELECT p.name FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type='table' AND p.type='bit'"
                Using rd = c.ExecuteReader()
                    While rd.Read() : r(rd.GetString(0)) = "bit" : End While
                End Using
            End Using
            Types("") = r
        End If
        Return Types("").ContainsKey(col)
    End Function

    Sub New(name As String)
        Open(name)
    End Sub
    ReadOnly Property SqliteVersion As String
        Get
            Return Db.ServerVersion
        End Get
    End Property

    Sub Open(name As String)
        If Db IsNot Nothing Then Db.Dispose()
        Dim f = FileOf(name)
        DbName = Path.GetFileNameWithoutExtension(f)
        Db = New SqliteConnection("Data Source=" & f & ";Pooling=False;Default Timeout=30")
        Db.Open()
        Functions.Register(Me)
        Exec0("CREATE TABLE IF NOT EXISTS __tsql_objects(name TEXT PRIMARY KEY COLLATE NOCASE, kind TEXT, params TEXT, cols TEXT, body TEXT)")
        Objects = Nothing : TranCount = 0 : Types.Clear()
    End Sub
    Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    Sub Exec0(sql As String)
        Using c = Db.CreateCommand()
            c.CommandText = sql : c.ExecuteNonQuery()
        End Using
    End Sub
    Function Scalar(sql As String) As Object
        If sql.Contains("""sys_") Then Ddl.SysTables(Me)
        LastSql = sql
        Using c = Db.CreateCommand()
            c.CommandText = sql
            Dim v = c.ExecuteScalar()
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Using
    End Function

    Function UserObject(name As String) As UserObj
        If Objects Is Nothing Then
            Objects = New Dictionary(Of String, UserObj)(StringComparer.OrdinalIgnoreCase)
            Using c = Db.CreateCommand()
                c.CommandText = "SELECT name, kind, params, cols, body FROM __tsql_objects"
                Using rd = c.ExecuteReader()
                    While rd.Read()
                        Dim o As New UserObj With {.Name = rd.GetString(0), .Kind = rd.GetString(1), .Body = rd.GetString(4)}
                        For Each p In rd.GetString(2).Split(";"c, StringSplitOptions.RemoveEmptyEntries)
                            o.Params.Add(p.Split(" "c)(0)) : o.ParamTypes.Add(p.Split(" "c)(1))
                        Next
                        o.Columns.AddRange(rd.GetString(3).Split(";"c, StringSplitOptions.RemoveEmptyEntries))
                        Objects(o.Name) = o
                    End While
                End Using
            End Using
        End If
        Dim r As UserObj = Nothing
        Objects.TryGetValue(name, r)
        Return r
    End Function

    ''' <summary>Runs one request and writes its answer (results, counts, errors) to o.</summary>
    Sub Run(text As String, pars As List(Of KeyValuePair(Of String, Object)), o As TdsBuf)
        Cur = New Ctx With {.Out = o}
        If pars IsNot Nothing Then
            For Each p In pars : Cur.Vars(p.Key) = Conv.Param(p.Value) : Next
        End If
        Try
            RunList(New Parser(Lex(text)).All())
            o.Done(0, 0, 0)
        Catch ex As Exception
            Dim n = 50000, msg = ex.Message
            If TypeOf ex Is SqlError Then n = DirectCast(ex, SqlError).Number
            If TypeOf ex Is SqliteException Then
                msg = msg.Replace("SQLite Error " & DirectCast(ex, SqliteException).SqliteErrorCode & ": ", "").TrimEnd("."c).Trim("'"c)
                If msg.StartsWith("no such table: ") Then n = 208 : msg = "Invalid object name '" & msg.Substring(15) & "'."
                If msg.StartsWith("no such column: ") Then n = 207 : msg = "Invalid column name '" & msg.Substring(16) & "'."
                If msg.Contains("UNIQUE constraint failed") Then n = 2627 : msg = "Violation of PRIMARY KEY constraint. Cannot insert duplicate key (" & msg & ")."
            End If
            Console.Error.WriteLine("error " & n & ": " & msg & " in: " & text & vbLf & "  sqlite: " & LastSql)
            ' Any error ends the whole batch and rolls back an open transaction. SQL Server, with
            ' XACT_ABORT off, ends only the failing statement for most errors and leaves the
            ' transaction open.
            If TranCount > 0 Then
                Try : Exec0("ROLLBACK") : Catch : End Try
                TranCount = 0
            End If
            o.Error(n, msg)
            o.Done(2, 0, 0)
        End Try
    End Sub

    Sub RunList(l As List(Of Stmt))
        For Each s In l
            If Cur.Returned OrElse Cur.Breaking Then Exit For
            RunOne(s)
        Next
    End Sub

    Function Rw() As Rewriter
        Return New Rewriter(Me)
    End Function

    Function Eval(toks As List(Of Tok)) As Object
        Return Scalar("SELECT " & Rw().Sql(toks))
    End Function
    Function Truth(cond As List(Of Tok)) As Boolean
        Return CLng(If(Scalar("SELECT CASE WHEN " & Rw().Sql(cond) & " THEN 1 ELSE 0 END"), 0L)) = 1
    End Function

    Sub SetVar(name As String, v As Object)
        If name.StartsWith("@@") Then Return
        If Not Cur.Vars.ContainsKey(name) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
        Dim t As String = Nothing
        Cur.Vars(name) = If(Cur.VarTypes.TryGetValue(name, t), Conv.ConvertTo(t, v, Nothing), v)
    End Sub
    Function GetVar(name As String) As Object
        Select Case name
            Case "@@fetch_status" : Return FetchStatus
            Case "@@rowcount" : Return RowCount
            Case "@@trancount" : Return CLng(TranCount)
            ' @@SPID is fixed at 51 for every session and @@SERVERNAME is a fixed name, whereas
            ' SQL Server reports each session's own id and the server's real name.
            Case "@@spid" : Return 51L
            Case "@@servername" : Return "SQLSTANDIN"
        End Select
        Dim v As Object = Nothing
        If Not Cur.Vars.TryGetValue(name, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
        Return v
    End Function

    Sub RunOne(s As Stmt)
        Select Case s.Kind
            Case "sql", "assign", "tableinsert" : RunSql(s)
            Case "block" : RunList(s.Body)
            Case "if"
                If Truth(s.Cond) Then
                    RunOne(s.Body(0))
                ElseIf s.Else_ IsNot Nothing Then
                    RunOne(s.Else_)
                End If
            Case "while"
                While Not Cur.Returned AndAlso Truth(s.Cond)
                    RunOne(s.Body(0))
                    If Cur.Breaking Then Cur.Breaking = False : Exit While
                End While
            Case "break" : Cur.Breaking = True
            Case "declare"
                For k = 0 To s.Names.Count - 1
                    Dim n = s.Names(k)
                    If s.Types(k) = "table" Then Cur.Tables(n) = New List(Of Object()) : Continue For
                    Cur.VarTypes(n) = s.Types(k) : Cur.Vars(n) = Nothing
                    If s.Inits(k) IsNot Nothing Then SetVar(n, Eval(s.Inits(k)))
                Next
            Case "set"
                Dim e = s.Toks
                If s.Types(0) <> "=" Then ' += -= *= /=
                    e = New List(Of Tok) From {New Tok(TK.Var, s.Names(0)), New Tok(TK.Punct, s.Types(0).Substring(0, 1)), New Tok(TK.Punct, "(")}
                    e.AddRange(s.Toks) : e.Add(New Tok(TK.Punct, ")"))
                End If
                SetVar(s.Names(0), Eval(e))
            Case "option"
                ' Only SET LANGUAGE has an effect. Other options such as SET NOCOUNT ON are
                ' ignored, so row counts are still sent, unlike in SQL Server.
                If s.Toks.Count > 2 AndAlso s.Toks(1).Is("language") Then Language = s.Toks(2).Text.ToLowerInvariant()
            Case "cursor" : Cur.CursorSql(s.Names(0)) = s
            Case "open"
                Dim r = Query(SqlOf(Cur.CursorSql(s.Names(0))))
                Cur.Cursors(s.Names(0)) = New Queue(Of Object())(If(r Is Nothing, New List(Of Object()), r.Rows))
            Case "fetch"
                Dim q = Cur.Cursors(s.Names(0))
                If q.Count = 0 Then
                    FetchStatus = -1
                Else
                    Dim row = q.Dequeue()
                    For k = 0 To s.Types.Count - 1 : SetVar(s.Types(k), row(k)) : Next
                    FetchStatus = 0
                End If
            Case "close" : Cur.Cursors.Remove(s.Names(0))
            Case "deallocate" : Cur.CursorSql.Remove(s.Names(0))
            Case "begintran"
                If TranCount = 0 Then Exec0("BEGIN")
                TranCount += 1
            Case "commit"
                If TranCount = 0 Then Throw New SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                TranCount -= 1
                If TranCount = 0 Then Exec0("COMMIT")
            Case "rollback"
                If TranCount = 0 Then Throw New SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                TranCount = 0 : Exec0("ROLLBACK")
            Case "return"
                If s.Toks.Count > 0 Then Cur.ReturnValue = Eval(s.Toks)
                Cur.Returned = True
            Case "use"
                If Not Exists(s.Names(0)) Then Throw New SqlError(911, "Database '" & s.Names(0) & "' does not exist. Make sure that the name is entered correctly.")
                Dim old = DbName
                Open(s.Names(0))
                If Cur.Out IsNot Nothing Then Cur.Out.EnvChange(1, DbName, old)
            Case "createdb"
                If Exists(s.Names(0)) Then Throw New SqlError(1801, "Database '" & s.Names(0) & "' already exists. Choose a different database name.")
                Using c = New SqliteConnection("Data Source=" & Path.Combine(DataDir, s.Names(0) & ".db"))
                    c.Open()
                    Using k = c.CreateCommand()
                        k.CommandText = "CREATE TABLE __tsql_objects(name TEXT PRIMARY KEY COLLATE NOCASE, kind TEXT, params TEXT, cols TEXT, body TEXT)"
                        k.ExecuteNonQuery()
                    End Using
                End Using
            ' CONTINUE and PRINT do nothing here. In SQL Server, CONTINUE restarts the enclosing
            ' WHILE loop and PRINT sends a message to the client.
            Case "alterdb", "noop", "print", "go", "continue", "raiserror"
                ' RAISERROR always fails the batch with number 50000, ignoring severity, state and
                ' format arguments. In SQL Server, a severity of 10 or below only sends an
                ' informational message.
                If s.Kind = "raiserror" Then Throw New SqlError(50000, s.Toks.FirstOrDefault(Function(x) x.Kind = TK.Str)?.Text)
            Case "exec" : Ddl.Exec(Me, s)
            Case "backup" : Ddl.Backup(Me, s)
            Case "restore" : Ddl.Restore(Me, s)
            Case "ddl" : Ddl.Run(Me, s) : Objects = Nothing : Types.Clear()
            Case "create view", "alter view", "create function", "alter function"
                Ddl.CreateObject(Me, s) : Objects = Nothing : Types.Clear()
            Case Else
                Throw New SqlError(102, "Incorrect syntax near '" & s.Toks(0).Text & "'.")
        End Select
    End Sub

    Function SqlOf(s As Stmt) As String
        If s.Text Is Nothing Then s.Text = Rw().Sql(s.Toks)
        Return s.Text
    End Function

    ''' <summary>A SQL statement: SELECT (with results or assigning variables), INSERT, UPDATE, DELETE, DROP.</summary>
    Sub RunSql(s As Stmt)
        Dim at = 0, dd = 0
        For at = 0 To s.Toks.Count - 1
            If s.Toks(at).Is("(") Then dd += 1
            If s.Toks(at).Is(")") Then dd -= 1
            If dd = 0 AndAlso s.Toks(at).Is("select", "insert", "update", "delete", "drop", "truncate", "merge") Then Exit For
        Next
        Dim verb = s.Toks(at).U
        If s.Text Is Nothing Then
            Dim ts = s.Toks
            If verb = "SELECT" Then
                ' SELECT @v = expr, ... : each row assigns, as in T-SQL
                Dim k = at + 1
                If ts(k).Is("top") Then k += If(ts(k + 1).Is("("), 4, 2)
                If ts(k).Kind = TK.Var AndAlso ts(k + 1).Is("=") Then
                    ts = New List(Of Tok)(ts)
                    Dim d = 0, open = False
                    While k < ts.Count
                        If ts(k).Is("(") Then d += 1
                        If ts(k).Is(")") Then d -= 1
                        If d = 0 AndAlso ts(k).Is("from", "where", "order", "group", "union", "having") Then Exit While
                        If d = 0 AndAlso Not open AndAlso ts(k).Kind = TK.Var AndAlso k + 1 < ts.Count AndAlso ts(k + 1).Is("=") Then
                            Dim v = ts(k).Text
                            ts.RemoveRange(k, 2)
                            ts.InsertRange(k, {W("tsql_set"), New Tok(TK.Punct, "("), New Tok(TK.Str, v), New Tok(TK.Punct, ",")})
                            k += 4 : open = True : Continue While
                        End If
                        If d = 0 AndAlso open AndAlso ts(k).Is(",") Then ts.Insert(k, New Tok(TK.Punct, ")")) : k += 2 : open = False : Continue While
                        k += 1
                    End While
                    If open Then ts.Insert(k, New Tok(TK.Punct, ")"))
                    s.Kind = "assign"
                End If
            ElseIf verb = "INSERT" Then
                Dim k = at + 1
                If ts(k).Is("into") Then
                    k += 1
                ElseIf ts(k).Kind <> TK.Var Then
                    ts = New List(Of Tok)(ts) : ts.Insert(k, W("INTO")) : k += 1 ' INSERT t (...) without INTO
                End If
                If ts(k).Kind = TK.Var Then
                    s.Kind = "tableinsert" : s.Names.Add(ts(k).Text)
                    Dim e = k + 1
                    If ts(e).Is("(") Then e = ts.FindIndex(e, Function(x) x.Is(")")) + 1
                    ts = ts.Take(at).Concat(ts.Skip(e)).ToList()
                ElseIf Not ts(k + 1).Is("(") Then
                    ' no column list: every column but the IDENTITY one, as SQL Server fills it
                    Dim cols = Query("PRAGMA table_info(" & Ddl.Q(ts(k).Text) & ")")
                    If cols IsNot Nothing AndAlso cols.Rows.Any(Function(c) CStr(c(2)) = "INTEGER" AndAlso CLng(c(5)) > 0) Then
                        Dim l = cols.Rows.Where(Function(c) Not (CStr(c(2)) = "INTEGER" AndAlso CLng(c(5)) > 0)).Select(Function(c) New List(Of Tok) From {New Tok(TK.Quoted, CStr(c(1)))})
                        ts = New List(Of Tok)(ts) : ts.Insert(k + 1, New Tok(TK.Punct, ")")) : ts.InsertRange(k + 1, Join(l)) : ts.Insert(k + 1, New Tok(TK.Punct, "("))
                    End If
                End If
            ElseIf verb = "DROP" AndAlso ts(at + 1).Is("table") AndAlso ts.Count > at + 2 AndAlso ts(at + 2).Text.StartsWith("#") Then
                ' DROP TABLE on a #table gets IF EXISTS added, so dropping a temp table that does
                ' not exist succeeds silently, where SQL Server raises error 3701.
                ts = ts.Take(at + 2).Concat({W("IF EXISTS")}).Concat(ts.Skip(at + 2)).ToList()
            End If
            s.Text = Rw().Sql(ts)
            If verb = "DROP" Then s.Text = s.Text.Replace("DROP TABLE IF EXISTS ""#", "DROP TABLE IF EXISTS temp.""#")
        End If
        Dim r = Query(s.Text)
        If s.Kind = "tableinsert" Then
            Cur.Tables(s.Names(0)).AddRange(r.Rows) : RowCount = r.Rows.Count : Return
        End If
        RowCount = If(r Is Nothing, LastAffected, r.Rows.Count)
        If s.Kind = "assign" OrElse Cur.Out Is Nothing Then Return
        If r IsNot Nothing Then
            Cur.Out.Result(r) : Cur.Out.Done(&H11, &HC1, r.Rows.Count)
        ElseIf verb <> "DROP" AndAlso verb <> "TRUNCATE" Then
            Cur.Out.Done(&H11, If(verb = "INSERT", &HC3, If(verb = "DELETE", &HC4, &HC5)), LastAffected)
        End If
    End Sub

    Public LastAffected As Long, LastSql As String
    ''' <summary>Runs one SQLite statement; its rows with their SQL Server column types, or Nothing.</summary>
    Function Query(sql As String) As ResultSet
        If sql.Contains("""sys_") Then Ddl.SysTables(Me)
        LastSql = sql
        Using c = Db.CreateCommand()
            c.CommandText = sql
            Using rd = c.ExecuteReader()
                If rd.FieldCount = 0 Then LastAffected = Math.Max(0, rd.RecordsAffected) : Return Nothing
                Dim r As New ResultSet
                Dim decl(rd.FieldCount - 1) As String
                Dim has = rd.Read()
                For i = 0 To rd.FieldCount - 1
                    Try
                        decl(i) = rd.GetDataTypeName(i)
                    Catch
                    End Try
                Next
                While has
                    Dim row(rd.FieldCount - 1) As Object
                    For i = 0 To rd.FieldCount - 1
                        row(i) = If(rd.IsDBNull(i), Nothing, rd.GetValue(i))
                    Next
                    r.Rows.Add(row)
                    has = rd.Read()
                End While
                Dim hint As List(Of String) = Nothing
                For i = 0 To rd.FieldCount - 1
                    Dim n = i
                    If (decl(i) Is Nothing OrElse {"INTEGER", "REAL", "TEXT", "BLOB"}.Contains(decl(i))) AndAlso r.Rows.All(Function(x) x(n) Is Nothing OrElse TypeOf x(n) Is Long OrElse TypeOf x(n) Is Double) Then
                        ' an expression: money and decimal as SQL Server types it
                        If hint Is Nothing Then hint = New Typer(Me).Items(Nest(Lex(sql)), Nothing)
                        If hint.Count <> rd.FieldCount Then hint.Clear() ' a * among the items: positions are not known
                        If i < hint.Count AndAlso hint(i) IsNot Nothing AndAlso (hint(i) = "money" OrElse hint(i).StartsWith("decimal")) Then decl(i) = hint(i)
                    End If
                    r.Cols.Add(Conv.ColFor(rd.GetName(i), decl(i), r.Rows.Select(Function(x) x(n))))
                Next
                LastAffected = r.Rows.Count
                Return r
            End Using
        End Using
    End Function

    ''' <summary>Runs a scalar or table function's body with its arguments.</summary>
    Function CallFunction(o As UserObj, args As Object()) As Object
        If o.Parsed Is Nothing Then o.Parsed = New Parser(Lex(o.Body)).All()
        Dim saved = Cur
        Cur = New Ctx
        Try
            For k = 0 To o.Params.Count - 1
                Cur.VarTypes(o.Params(k)) = o.ParamTypes(k)
                Cur.Vars(o.Params(k)) = Nothing
                ' Missing arguments become NULL here. SQL Server rejects a function call with too
                ' few arguments.
                SetVar(o.Params(k), If(k < args.Length, args(k), Nothing))
            Next
            If o.Kind = "table" Then Cur.Tables(o.Columns(0)) = New List(Of Object())
            RunList(o.Parsed)
            If o.Kind = "table" Then Return Text.Json.JsonSerializer.Serialize(Cur.Tables(o.Columns(0)))
            Return Cur.ReturnValue
        Finally
            Cur = saved
        End Try
    End Function

    Function MonthName(m As Integer) As String
        ' Session languages starting with anything other than 't' get invariant-culture (English)
        ' month names. SQL Server names months in the session's own language.
        Dim c = If(Language.StartsWith("t"), TR, CultureInfo.InvariantCulture)
        Return c.DateTimeFormat.GetMonthName(m)
    End Function
End Class
