' SQL Server stand-in: schema statements (CREATE/ALTER TABLE, indexes, views, functions), the system
' procedures and views the programs use, BACKUP and RESTORE DATABASE, and the T-SQL functions registered on
' each SQLite connection.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Module Ddl
    Function Q(n As String) As String
        Return """" & n.Replace("""", """""") & """"
    End Function
    ReadOnly TextTypes As String() = {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "xml"}

    Sub Run(s As Session, st As Stmt)
        Dim n = Nest(st.Toks)
        If n(1).Is("table") AndAlso n(0).Is("create") Then
            s.Exec0(CreateTable(s, n))
        ElseIf n(1).Is("table") Then
            AlterTable(s, n)
        ElseIf n.Any(Function(x) x.Is("index")) Then
            Dim k = n.FindIndex(Function(x) x.Is("index"))
            Dim grp = n.First(Function(x) x.Children IsNot Nothing)
            Dim cols = SplitCommas(grp.Children).Select(Function(c) Q(c(0).Text) & If(c.Count > 1 AndAlso c(1).Is("desc"), " DESC", ""))
            ' IF NOT EXISTS makes a repeated CREATE INDEX do nothing, where SQL Server raises an
            ' error. INCLUDE columns and a WHERE filter are dropped.
            s.Exec0("CREATE " & If(n(1).Is("unique"), "UNIQUE ", "") & "INDEX IF NOT EXISTS " & Q(n(k + 1).Text) & " ON " & Q(n(k + 3).Text) & " (" & String.Join(",", cols) & ")")
        ElseIf n(1).Is("schema", "statistics", "user", "login", "role") Then
        Else
            ' CREATE or ALTER of a schema, statistics, user, login or role is accepted and does
            ' nothing, unlike in SQL Server. Any other object kind fails with error 102.
            Throw New SqlError(102, "Incorrect syntax near '" & n(1).Text & "'.")
        End If
    End Sub

    Function CreateTable(s As Session, n As List(Of Tok)) As String
        Dim name = n(2).Text
        Dim defs = SplitCommas(n.First(Function(x) x.Children IsNot Nothing AndAlso x.Text = "(").Children)
        Dim ident = defs.FirstOrDefault(Function(d) d.Any(Function(x) x.Is("identity")))
        Dim lines As New List(Of String)
        For Each d In defs
            If d.Count = 0 Then Continue For
            If d(0).Is("constraint") Then d = d.Skip(2).ToList()
            If d(0).Is("primary", "unique") Then
                Dim cols = d.First(Function(x) x.Children IsNot Nothing).Children.Where(Function(x) Not x.Is(",", "asc", "desc")).Select(Function(x) x.Text).ToList()
                ' Every IDENTITY column becomes SQLite's INTEGER PRIMARY KEY. A primary key
                ' declared on the identity column is therefore dropped, and one declared on other
                ' columns is kept only as UNIQUE. In SQL Server, IDENTITY makes no key.
                If ident IsNot Nothing AndAlso d(0).Is("primary") AndAlso cols.Count = 1 AndAlso cols(0).Equals(ident(0).Text, StringComparison.OrdinalIgnoreCase) Then Continue For
                lines.Add(If(d(0).Is("primary") AndAlso ident Is Nothing, "PRIMARY KEY", "UNIQUE") & " (" & String.Join(",", cols.Select(AddressOf Q)) & ")")
                Continue For
            End If
            ' FOREIGN KEY, CHECK and inline INDEX clauses are dropped, so none of them is enforced
            ' here.
            If d(0).Is("foreign", "check", "index") Then Continue For
            lines.Add(ColumnDef(s, d))
        Next
        Return "CREATE " & If(name.StartsWith("#"), "TEMP ", "") & "TABLE " & Q(name) & " (" & vbLf & String.Join("," & vbLf, lines) & vbLf & ")"
    End Function

    ''' <summary>A column definition; the declared SQL Server type stays the SQLite declared type, with " real" after
    ''' money and decimal so that SQLite keeps their whole values as floating point, not as integers that divide as integers.</summary>
    Function ColumnDef(s As Session, d As List(Of Tok)) As String
        Dim name = d(0).Text
        If d(1).Is("as") Then
            Return Q(name) & " GENERATED ALWAYS AS (" & Flat(s.Rw().Rw(d.Skip(2).TakeWhile(Function(x) Not x.Is("persisted")).ToList())) & ") VIRTUAL"
        End If
        Dim typ = d(1).Text.ToLowerInvariant(), k = 2
        If d.Count > 2 AndAlso d(2).Children IsNot Nothing AndAlso d(2).Text = "(" Then
            Dim a = d(2).Children.Where(Function(x) x.Kind = TK.Num).Select(Function(x) x.Text).ToList()
            ' Sizes are read only for decimal and numeric. A string longer than a varchar or char
            ' column's length is stored whole, where SQL Server fails with a truncation error.
            If (typ = "decimal" OrElse typ = "numeric") Then typ &= "_" & If(a.Count > 0, a(0), "18") & "_" & If(a.Count > 1, a(1), "0")
            k = 3
        End If
        ' Scale is not applied: 1.005 stored in a decimal(18,2) column stays 1.005, where SQL
        ' Server rounds it to 1.01.
        If Regex.IsMatch(typ, "^(small)?money$|^(decimal|numeric)") Then typ &= " real"
        Dim ident = d.Any(Function(x) x.Is("identity"))
        ' The seed and increment of IDENTITY are ignored, so IDENTITY(100,5) numbers rows 1, 2, 3
        ' rather than 100, 105, 110.
        Dim r = Q(name) & " " & If(ident, "INTEGER PRIMARY KEY AUTOINCREMENT", typ)
        While k < d.Count
            Dim x = d(k)
            If x.Is("not") AndAlso k + 1 < d.Count AndAlso d(k + 1).Is("null") Then
                If Not ident Then r &= " NOT NULL"
                k += 1
            ElseIf x.Is("default") Then
                k += 1 : r &= " DEFAULT (" & Flat(s.Rw().Rw(New List(Of Tok) From {d(k)})) & ")"
            ElseIf x.Is("primary") Then
                If Not ident Then r &= " PRIMARY KEY"
                k += 1
            ElseIf x.Is("unique") Then
                r &= " UNIQUE"
            ElseIf x.Is("constraint", "collate") Then
                k += 1
            End If
            k += 1
        End While
        If TextTypes.Contains(typ) Then r &= " COLLATE TRCI"
        Return r
    End Function

    Sub AlterTable(s As Session, n As List(Of Tok))
        Dim name = n(2).Text, rest = n.Skip(3).ToList()
        If rest(0).Is("with") Then rest = rest.Skip(2).ToList()
        If rest(0).Is("add") Then
            For Each item In SplitCommas(rest.Skip(1).ToList())
                If item(0).Is("constraint") Then item = item.Skip(2).ToList()
                If item(0).Is("default") Then
                    Dim expr = Flat(s.Rw().Rw(New List(Of Tok) From {item(1)}))
                    Dim col = item(item.FindIndex(Function(x) x.Is("for")) + 1).Text
                    Rebuild(s, name, Function(sql) EditLine(sql, col, Function(l) l & " DEFAULT (" & expr & ")"))
                ElseIf item(0).Is("primary", "unique", "foreign", "check") Then
                Else
                    Dim def = ColumnDef(s, item)
                    Try
                        s.Exec0("ALTER TABLE " & Q(name) & " ADD COLUMN " & def)
                    Catch ex As SqliteException
                        If ex.Message.Contains("duplicate column") Then Throw New SqlError(2705, "Column names in each table must be unique. Column name '" & item(0).Text & "' in table '" & name & "' is specified more than once.")
                        Rebuild(s, name, Function(sql) sql.Substring(0, sql.LastIndexOf(vbLf & ")")) & "," & vbLf & def & vbLf & ")")
                    End Try
                End If
            Next
        ElseIf rest(0).Is("alter") Then
            Dim def = ColumnDef(s, rest.Skip(2).ToList())
            Rebuild(s, name, Function(sql) EditLine(sql, rest(2).Text, Function(l) def))
        ElseIf rest(0).Is("drop") AndAlso rest(1).Is("column") Then
            For Each c In SplitCommas(rest.Skip(2).ToList())
                s.Exec0("ALTER TABLE " & Q(name) & " DROP COLUMN " & Q(c(0).Text))
            Next
        End If
    End Sub

    Function EditLine(sql As String, col As String, f As Func(Of String, String)) As String
        Dim lines = sql.Split(vbLf)
        For i = 0 To lines.Length - 1
            If lines(i).StartsWith(Q(col) & " ", StringComparison.OrdinalIgnoreCase) Then
                Dim comma = lines(i).EndsWith(",")
                lines(i) = f(lines(i).TrimEnd(","c)) & If(comma, ",", "")
            End If
        Next
        Return String.Join(vbLf, lines)
    End Function

    ''' <summary>SQLite can't change a column in place: the table is made anew with the edited definition.</summary>
    Sub Rebuild(s As Session, table As String, f As Func(Of String, String))
        Dim real = CStr(s.Scalar("SELECT name FROM sqlite_master WHERE type='table' AND name=" & "'" & table.Replace("'", "''") & "' COLLATE NOCASE"))
        If real Is Nothing Then Throw New SqlError(4902, "Cannot find the object """ & table & """ because it does not exist or you do not have permissions.")
        Dim sql = CStr(s.Scalar("SELECT sql FROM sqlite_master WHERE type='table' AND name='" & real.Replace("'", "''") & "'"))
        Dim idx = s.Query("SELECT sql FROM sqlite_master WHERE type='index' AND sql IS NOT NULL AND tbl_name='" & real.Replace("'", "''") & "'")
        Dim newSql = Regex.Replace(f(sql), "^CREATE TABLE ""(?:[^""]|"""")+""", "CREATE TABLE ""__rebuild""")
        s.Exec0("SAVEPOINT rebuild")
        s.Exec0(newSql)
        Dim oldCols = s.Query("PRAGMA table_info(" & Q(real) & ")").Rows.Select(Function(r) CStr(r(1)).ToLowerInvariant())
        Dim common = s.Query("PRAGMA table_info(""__rebuild"")").Rows.Select(Function(r) CStr(r(1))).Where(Function(c) oldCols.Contains(c.ToLowerInvariant())).Select(AddressOf Q)
        s.Exec0("INSERT INTO ""__rebuild"" (" & String.Join(",", common) & ") SELECT " & String.Join(",", common) & " FROM " & Q(real))
        s.Exec0("DROP TABLE " & Q(real))
        s.Exec0("PRAGMA legacy_alter_table=ON")
        s.Exec0("ALTER TABLE ""__rebuild"" RENAME TO " & Q(real))
        s.Exec0("PRAGMA legacy_alter_table=OFF")
        For Each r In idx.Rows : s.Exec0(CStr(r(0))) : Next
        s.Exec0("RELEASE rebuild")
    End Sub

    ''' <summary>CREATE/ALTER VIEW and FUNCTION (inline table, multi-statement table, scalar).</summary>
    Sub CreateObject(s As Session, st As Stmt)
        Dim t = st.Toks, name = t(2).Text
        If t(1).Is("view") Then
            Dim k = t.FindIndex(Function(x) x.Is("as"))
            If t(0).Is("alter") Then s.Exec0("DROP VIEW IF EXISTS " & Q(name))
            s.Exec0("CREATE VIEW " & Q(name) & " AS " & s.Rw().Sql(t.Skip(k + 1).ToList()))
            Return
        End If
        Dim o As New UserObj With {.Name = name}
        Dim p = 3
        If t(p).Is("(") Then
            p += 1
            While Not t(p).Is(")")
                Dim pn = t(p).Text : p += 1
                If t(p).Is("as") Then p += 1
                Dim ty = t(p).Text.ToLowerInvariant() : p += 1
                If t(p).Is("(") Then
                    While Not t(p).Is(")") : ty &= t(p).Text : p += 1 : End While
                    ty &= ")" : p += 1
                End If
                If t(p).Is("=") Then p += 2
                o.Params.Add(pn) : o.ParamTypes.Add(ty)
                If t(p).Is(",") Then p += 1
            End While
            p += 1
        End If
        p += 1 ' RETURNS
        If t(p).Is("table") Then
            o.Kind = "inline"
            p = t.FindIndex(p, Function(x) x.Is("return")) + 1
            Dim body = t.Skip(p).ToList()
            If body(0).Is("(") AndAlso body.Last.Is(")") Then body = body.Skip(1).Take(body.Count - 2).ToList()
            o.Body = Flat(body)
        Else
            If t(p).Kind = TK.Var Then
                o.Kind = "table" : o.Columns.Add(t(p).Text)
                Dim g = Nest(t.Skip(p + 2).ToList())(0)
                o.Columns.AddRange(SplitCommas(g.Children).Select(Function(c) c(0).Text))
            Else
                o.Kind = "scalar"
            End If
            p = t.FindIndex(p, Function(x) x.Is("as")) + 1
            o.Body = Flat(t.Skip(p).ToList())
        End If
        s.Exec0("INSERT OR REPLACE INTO __tsql_objects VALUES (" & String.Join(",", {o.Name, o.Kind, String.Join(";", o.Params.Select(Function(x, i) x & " " & o.ParamTypes(i))), String.Join(";", o.Columns), o.Body}.Select(Function(x) "'" & x.Replace("'", "''") & "'")) & ")")
    End Sub

    ''' <summary>EXEC of the system procedures the programs call.</summary>
    Sub Exec(s As Session, st As Stmt)
        Dim t = st.Toks
        If t.Count > 2 AndAlso t(1).Is(".") Then t = t.Skip(2).ToList() ' sys.
        Dim name = t(0).Text.ToLowerInvariant()
        Select Case name
            ' These procedures do nothing and return no result, whereas SQL Server applies the
            ' setting or creates the login or user.
            Case "sp_dbcmptlevel", "sp_fulltext_database", "sp_configure", "sp_addlogin", "sp_adduser"
            Case "sp_databases"
                Dim r As New ResultSet
                r.Cols.Add(New Col With {.Name = "DATABASE_NAME", .Kind = ColKind.Text})
                r.Cols.Add(New Col With {.Name = "DATABASE_SIZE", .Kind = ColKind.Int, .Size = 4})
                r.Cols.Add(New Col With {.Name = "REMARKS", .Kind = ColKind.Text})
                For Each d In Names()
                    r.Rows.Add({d, CObj(CLng(New FileInfo(FileOf(d)).Length \ 1024)), Nothing})
                Next
                If s.Cur.Out IsNot Nothing Then s.Cur.Out.Result(r) : s.Cur.Out.Done(&H11, &HC1, r.Rows.Count)
            Case Else
                Throw New SqlError(2812, "Could not find stored procedure '" & t(0).Text & "'.")
        End Select
    End Sub

    ''' <summary>BACKUP DATABASE x TO DISK='path': a copy of the database's SQLite file.</summary>
    Sub Backup(s As Session, st As Stmt)
        Dim t = st.Toks
        Dim db = t(2).Text
        Dim target = t.First(Function(x) x.Kind = TK.Str).Text.Replace("\"c, "/"c)
        If Not Exists(db) Then Throw New SqlError(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
        Dim dir = Path.GetDirectoryName(Path.GetFullPath(target))
        If Not Directory.Exists(dir) Then Throw New SqlError(3201, "Cannot open backup device '" & target & "'. Operating system error 3(The system cannot find the path specified.).")
        Using src = New SqliteConnection("Data Source=" & FileOf(db) & ";Pooling=False"), dst = New SqliteConnection("Data Source=" & target & ";Pooling=False")
            src.Open() : dst.Open()
            ' BackupDatabase replaces whatever the target file held, whereas SQL Server's BACKUP
            ' appends a new backup set to an existing file by default. WITH options are ignored.
            src.BackupDatabase(dst)
        End Using
    End Sub

    ''' <summary>RESTORE DATABASE x FROM DISK='path': a file that BACKUP wrote (a SQLite database file) becomes database x.</summary>
    Sub Restore(s As Session, st As Stmt)
        Dim t = st.Toks
        Dim db = t(2).Text
        Dim source = t.First(Function(x) x.Kind = TK.Str).Text.Replace("\"c, "/"c)
        If Not File.ReadAllBytes(source).Take(16).SequenceEqual(System.Text.Encoding.ASCII.GetBytes("SQLite format 3" & Chr(0))) Then
            Throw New SqlError(3241, "RESTORE DATABASE is terminating abnormally: this SQL Server stand-in keeps each database as a SQLite file and restores only the backups it wrote, not a SQL Server backup (.bak).")
        End If
        Using src = New SqliteConnection("Data Source=" & source & ";Pooling=False"), dst = New SqliteConnection("Data Source=" & FileOf(db) & ";Pooling=False")
            src.Open() : dst.Open()
            src.BackupDatabase(dst)
        End Using
    End Sub

    ''' <summary>sys.databases and sys.traces as temporary tables of this connection.</summary>
    Sub SysTables(s As Session)
        s.Exec0("CREATE TEMP TABLE IF NOT EXISTS sys_databases(name varchar COLLATE TRCI, database_id int, compatibility_level tinyint, collation_name varchar, state tinyint, create_date datetime)")
        s.Exec0("CREATE TEMP TABLE IF NOT EXISTS sys_traces(id int, status int, path nvarchar, max_size bigint, is_default bit)")
        s.Exec0("DELETE FROM sys_databases")
        Dim i = 1
        For Each d In Names()
            ' Every database reports compatibility level 150, collation Turkish_CI_AS and state 0,
            ' and database_id follows listing order, whereas SQL Server reports each database's
            ' own values.
            s.Exec0("INSERT INTO sys_databases VALUES ('" & d.Replace("'", "''") & "'," & i & ",150,'Turkish_CI_AS',0,'" & Conv.DateText(File.GetCreationTime(FileOf(d))) & "')")
            i += 1
        Next
    End Sub
End Module

''' <summary>The T-SQL functions, LIKE and the Turkish_CI_AS collation (TRCI) on a SQLite connection.</summary>
Module Functions
    Function Nz(v As Object) As Object
        Return If(TypeOf v Is DBNull, Nothing, v)
    End Function
    Sub F(c As SqliteConnection, name As String, fn As Func(Of Object(), Object))
        c.CreateFunction(Of Object)(name, fn, False)
    End Sub
    Function AsDate(v As Object) As Date?
        Return If(Nz(v) Is Nothing, Nothing, Conv.ToDate(v))
    End Function
    ReadOnly LikeCache As New Concurrent.ConcurrentDictionary(Of String, Regex)

    Sub Register(s As Session)
        Dim c = s.Db
        c.CreateCollation("TRCI", Function(a As String, b As String) String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), TSql.TR, CompareOptions.IgnoreCase))
        F(c, "tsql_var", Function(a) s.GetVar(CStr(a(0))))
        F(c, "tsql_set", Function(a)
                             s.SetVar(CStr(a(0)), Nz(a(1)))
                             Return Nothing
                         End Function)
        F(c, "tsql_getdate", Function(a) Conv.DateText(Date.Now))
        F(c, "tsql_convert", Function(a) Conv.ConvertTo(CStr(a(0)), Nz(a(1)), If(a.Length > 2, Nz(a(2)), Nothing)))
        F(c, "tsql_add", AddressOf Add)
        F(c, "tsql_len", Function(a) If(Nz(a(0)) Is Nothing, Nothing, CObj(CLng(Str(a(0)).TrimEnd(" "c).Length))))
        F(c, "tsql_left", Function(a) If(Nz(a(0)) Is Nothing, Nothing, CObj(Left(Str(a(0)), CInt(a(1))))))
        F(c, "tsql_right", Function(a) If(Nz(a(0)) Is Nothing, Nothing, CObj(Right(Str(a(0)), CInt(a(1))))))
        F(c, "charindex", Function(a)
                              If Nz(a(0)) Is Nothing OrElse Nz(a(1)) Is Nothing Then Return Nothing
                              Dim st = If(a.Length > 2 AndAlso Nz(a(2)) IsNot Nothing, Math.Max(1, CInt(a(2))), 1)
                              Dim h = Str(a(1))
                              If st > h.Length Then Return 0L
                              Return CLng(TSql.TR.CompareInfo.IndexOf(h, Str(a(0)), st - 1, CompareOptions.IgnoreCase) + 1)
                          End Function)
        F(c, "year", Function(a) If(AsDate(a(0)) Is Nothing, Nothing, CObj(CLng(AsDate(a(0)).Value.Year))))
        F(c, "month", Function(a) If(AsDate(a(0)) Is Nothing, Nothing, CObj(CLng(AsDate(a(0)).Value.Month))))
        F(c, "day", Function(a) If(AsDate(a(0)) Is Nothing, Nothing, CObj(CLng(AsDate(a(0)).Value.Day))))
        F(c, "tsql_monthname", Function(a) If(AsDate(a(0)) Is Nothing, Nothing, s.MonthName(AsDate(a(0)).Value.Month)))
        F(c, "tsql_dateadd", Function(a)
                                 Dim t = AsDate(a(2))
                                 If t Is Nothing OrElse Nz(a(1)) Is Nothing Then Return Nothing
                                 Dim n = CDbl(a(1)), v = t.Value
                                 Select Case CStr(a(0))
                                     Case "year", "yy", "yyyy" : v = v.AddYears(CInt(n))
                                     Case "quarter", "qq", "q" : v = v.AddMonths(CInt(n) * 3)
                                     Case "month", "mm", "m" : v = v.AddMonths(CInt(n))
                                     Case "week", "wk", "ww" : v = v.AddDays(7 * n)
                                     Case "hour", "hh" : v = v.AddHours(n)
                                     Case "minute", "mi", "n" : v = v.AddMinutes(n)
                                     Case "second", "ss", "s" : v = v.AddSeconds(n)
                                     Case "millisecond", "ms" : v = v.AddMilliseconds(n)
                                     Case Else : v = v.AddDays(n)
                                 End Select
                                 Return Conv.DateText(v)
                             End Function)
        F(c, "tsql_datediff", Function(a)
                                  Dim x = AsDate(a(1)), y = AsDate(a(2))
                                  If x Is Nothing OrElse y Is Nothing Then Return Nothing
                                  Dim p = x.Value, q = y.Value
                                  Select Case CStr(a(0))
                                      Case "year", "yy", "yyyy" : Return CLng(q.Year - p.Year)
                                      Case "month", "mm", "m" : Return CLng((q.Year - p.Year) * 12 + q.Month - p.Month)
                                      Case "hour", "hh" : Return CLng((q.Date.AddHours(q.Hour) - p.Date.AddHours(p.Hour)).TotalHours)
                                      ' Minutes and seconds count whole elapsed units, whereas SQL
                                      ' Server counts boundaries crossed. From 10:00:59 to
                                      ' 10:01:00 this gives 0 minutes where SQL Server gives 1.
                                      ' Week and quarter fall through to the day count.
                                      Case "minute", "mi", "n" : Return CLng(Math.Floor((q - p).TotalMinutes))
                                      Case "second", "ss", "s" : Return CLng(Math.Floor((q - p).TotalSeconds))
                                      Case Else : Return CLng((q.Date - p.Date).TotalDays)
                                  End Select
                              End Function)
        F(c, "tsql_datepart", Function(a)
                                  Dim x = AsDate(a(1))
                                  If x Is Nothing Then Return Nothing
                                  Select Case CStr(a(0))
                                      Case "year", "yy", "yyyy" : Return CLng(x.Value.Year)
                                      Case "month", "mm", "m" : Return CLng(x.Value.Month)
                                      Case "hour", "hh" : Return CLng(x.Value.Hour)
                                      Case "minute", "mi", "n" : Return CLng(x.Value.Minute)
                                      ' Sunday gives 1, as in SQL Server under SET DATEFIRST 7,
                                      ' and the session's DATEFIRST is ignored. Unlisted parts,
                                      ' such as quarter or second, give the day of the month.
                                      Case "weekday", "dw" : Return CLng(x.Value.DayOfWeek) + 1
                                      Case Else : Return CLng(x.Value.Day)
                                  End Select
                              End Function)
        ' Any part starting with m gives the month name, and every other part gives the day number
        ' as text. DATENAME(weekday, ...) therefore gives a number here, where SQL Server gives
        ' the day's name.
        F(c, "tsql_datename", Function(a) If(AsDate(a(1)) Is Nothing, Nothing, If(CStr(a(0)).StartsWith("m"), s.MonthName(AsDate(a(1)).Value.Month), CObj(AsDate(a(1)).Value.Day.ToString()))))
        F(c, "tsql_newid", Function(a) Guid.NewGuid().ToString().ToUpperInvariant())
        F(c, "upper", Function(a) If(Nz(a(0)) Is Nothing, Nothing, Str(a(0)).ToUpper(TSql.TR)))
        F(c, "lower", Function(a) If(Nz(a(0)) Is Nothing, Nothing, Str(a(0)).ToLower(TSql.TR)))
        F(c, "like", Function(a)
                         If Nz(a(0)) Is Nothing OrElse Nz(a(1)) Is Nothing Then Return Nothing
                         Dim rx = LikeCache.GetOrAdd(Str(a(0)), AddressOf LikeRegex)
                         Return If(rx.IsMatch(Str(a(1)).ToLower(TSql.TR)), 1L, 0L)
                     End Function)
        ' This returns 0 whatever property is asked, whereas SQL Server reports the actual
        ' full-text setting.
        F(c, "fulltextserviceproperty", Function(a) 0L)
        F(c, "db_name", Function(a) s.DbName)
        F(c, "col_length", Function(a) ColLength(s, Nz(a(0)), Nz(a(1))))
        F(c, "isnumeric", Function(a) If(Nz(a(0)) IsNot Nothing AndAlso Conv.ToDouble(a(0)) IsNot Nothing, 1L, 0L))
        F(c, "floor", Function(a) If(Nz(a(0)) Is Nothing, Nothing, CObj(Math.Floor(CDbl(Conv.ToDouble(a(0)))))))
        F(c, "ceiling", Function(a) If(Nz(a(0)) Is Nothing, Nothing, CObj(Math.Ceiling(CDbl(Conv.ToDouble(a(0)))))))
        F(c, "power", Function(a) If(Nz(a(0)) Is Nothing, Nothing, CObj(Math.Pow(CDbl(Conv.ToDouble(a(0))), CDbl(Conv.ToDouble(a(1)))))))
        F(c, "sqrt", Function(a) If(Nz(a(0)) Is Nothing, Nothing, CObj(Math.Sqrt(CDbl(Conv.ToDouble(a(0)))))))
        F(c, "tsql_fn", Function(a) s.CallFunction(s.UserObject(CStr(a(0))), a.Skip(1).Select(AddressOf Nz).ToArray()))
        F(c, "tsql_tvf", Function(a) s.CallFunction(s.UserObject(CStr(a(0))), a.Skip(1).Select(AddressOf Nz).ToArray()))
    End Sub

    ''' <summary>COL_LENGTH('table', 'column'): NULL when the table has no such column, else its size in bytes; a text
    ''' column's declared length is not kept here, so it gives -1 (as a (max) column does).</summary>
    Function ColLength(s As Session, table As Object, col As Object) As Object
        If table Is Nothing OrElse col Is Nothing Then Return Nothing
        Dim typ As String
        Using c = s.Db.CreateCommand()
            c.CommandText = "SELECT type FROM pragma_table_info($t) WHERE name = $c COLLATE NOCASE"
            c.Parameters.AddWithValue("$t", CStr(table).Split("."c).Last().Trim("["c, "]"c))
            c.Parameters.AddWithValue("$c", CStr(col))
            typ = TryCast(c.ExecuteScalar(), String)
        End Using
        If typ Is Nothing Then Return Nothing
        typ = typ.ToLowerInvariant()
        Dim m = Regex.Match(typ, "^(?:decimal|numeric)_(\d+)")
        If m.Success Then
            Dim p = CInt(m.Groups(1).Value)
            Return CLng(If(p <= 9, 5, If(p <= 19, 9, If(p <= 28, 13, 17))))
        End If
        Select Case typ.Split(" "c)(0)
            Case "bit", "tinyint" : Return 1L
            Case "smallint" : Return 2L
            Case "date" : Return 3L
            Case "int", "integer", "real", "smalldatetime", "smallmoney" : Return 4L
            Case "bigint", "datetime", "datetime2", "money", "float" : Return 8L
            Case "uniqueidentifier" : Return 16L
            Case Else : Return -1L
        End Select
    End Function

    Function LikeRegex(p As String) As Regex
        Dim sb As New Text.StringBuilder("^")
        p = p.ToLower(TSql.TR).TrimEnd(" "c)
        Dim i = 0
        While i < p.Length
            Dim ch = p(i)
            If ch = "%"c Then
                sb.Append(".*")
            ElseIf ch = "_"c Then
                sb.Append("."c)
            ElseIf ch = "["c AndAlso p.IndexOf("]"c, i) > i Then
                Dim e = p.IndexOf("]"c, i)
                Dim body = p.Substring(i + 1, e - i - 1)
                sb.Append("["c).Append(If(body.StartsWith("^"), "^" & Regex.Escape(body.Substring(1)).Replace("\-", "-"), Regex.Escape(body).Replace("\-", "-"))).Append("]"c)
                i = e
            Else
                sb.Append(Regex.Escape(ch.ToString()))
            End If
            i += 1
        End While
        Return New Regex(sb.Append(" *$").ToString(), RegexOptions.Singleline)
    End Function

    ''' <summary>T-SQL +: strings join (NULL if either is NULL), numbers add, a date plus a number adds days.</summary>
    Function Add(a As Object()) As Object
        Dim x = Nz(a(0)), y = Nz(a(1))
        If x Is Nothing OrElse y Is Nothing Then Return Nothing
        If TypeOf x Is String AndAlso TypeOf y Is String Then Return CStr(x) & CStr(y)
        If TypeOf x Is Long AndAlso TypeOf y Is Long Then Return CLng(x) + CLng(y)
        Dim dx = Conv.ToDouble(x), dy = Conv.ToDouble(y)
        If dx Is Nothing AndAlso TypeOf x Is String AndAlso Conv.ToDate(x) IsNot Nothing Then Return Conv.DateText(Conv.ToDate(x).Value.AddDays(CDbl(dy)))
        If dx Is Nothing OrElse dy Is Nothing Then Throw New SqlError(245, "Conversion failed when converting the varchar value '" & Str(If(dx Is Nothing, x, y)) & "' to data type int.")
        Return dx.Value + dy.Value
    End Function
End Module
