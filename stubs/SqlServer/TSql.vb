' SQL Server stand-in: T-SQL lexer, the rewriting of T-SQL expressions and statements into SQLite,
' and the parser that cuts a batch into statements for the interpreter in Engine.vb.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

Enum TK
    Word    ' identifier or keyword
    Quoted  ' [x], "x", #temp
    Var     ' @x, @@x
    Str     ' 'x', N'x'
    Num
    Punct
End Enum

Class Tok
    Public Kind As TK, Text As String
    Public Children As List(Of Tok)  ' a group: ( ... ) or CASE ... END
    Public Close As Tok
    Sub New(k As TK, t As String)
        Kind = k : Text = t
    End Sub
    Function [Is](ParamArray words As String()) As Boolean
        Return (Kind = TK.Word OrElse Kind = TK.Punct) AndAlso words.Any(Function(w) String.Equals(w, Text, StringComparison.OrdinalIgnoreCase))
    End Function
    ReadOnly Property U As String
        Get
            Return If(Kind = TK.Word, Text.ToUpperInvariant(), Text)
        End Get
    End Property
    Function Sql() As String
        Select Case Kind
            Case TK.Quoted : Return """" & Text.Replace("""", """""") & """"
            Case TK.Str : Return "'" & Text.Replace("'", "''") & "'"
            Case Else : Return Text
        End Select
    End Function
End Class

Module TSql
    Public ReadOnly TR As CultureInfo = CultureInfo.GetCultureInfo("tr-TR")

    Function Lex(s As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, n = s.Length
        While i < n
            Dim c = s(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> vbLf AndAlso s(i) <> vbCr : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim e = s.IndexOf("*/", i + 2) : i = If(e < 0, n, e + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder : i += 1
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok(TK.Str, sb.ToString()))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c), sb As New StringBuilder : i += 1
                While i < n
                    If s(i) = close Then
                        If i + 1 < n AndAlso s(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok(TK.Quoted, sb.ToString()))
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                Dim j = i + 2
                While j < n AndAlso Uri.IsHexDigit(s(j)) : j += 1 : End While
                r.Add(New Tok(TK.Num, "X'" & s.Substring(i + 2, j - i - 2) & If((j - i) Mod 2 = 1, "0", "") & "'")) : i = j
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                Dim m = Regex.Match(s.Substring(i), "^\d*\.?\d*([eE][+-]?\d+)?")
                r.Add(New Tok(TK.Num, m.Value)) : i += m.Length
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim j = i + 1
                While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "@"c OrElse s(j) = "#"c OrElse s(j) = "$"c) : j += 1 : End While
                Dim w = s.Substring(i, j - i) : i = j
                r.Add(If(c = "@"c, New Tok(TK.Var, w.ToLowerInvariant()), If(c = "#"c, New Tok(TK.Quoted, w), New Tok(TK.Word, w))))
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                If {"<>", ">=", "<=", "!=", "+=", "-=", "*=", "/=", "||", "!<", "!>"}.Contains(two) Then
                    r.Add(New Tok(TK.Punct, two)) : i += 2
                Else
                    r.Add(New Tok(TK.Punct, c.ToString())) : i += 1
                End If
            End If
        End While
        ' {fn X(...)} -> X(...); dbo. and [db].[dbo]. prefixes; table hints; OPTION (...)
        Dim o As New List(Of Tok)
        For k = 0 To r.Count - 1
            Dim t = r(k)
            If t.Is("{") AndAlso k + 1 < r.Count AndAlso r(k + 1).Is("fn") Then k += 1 : Continue For
            If t.Is("{", "}") Then Continue For
            If (t.Kind = TK.Word OrElse t.Kind = TK.Quoted) AndAlso k + 3 < r.Count AndAlso r(k + 1).Is(".") AndAlso
               r(k + 2).Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso r(k + 3).Is(".") Then k += 3 : Continue For
            If (t.Kind = TK.Word OrElse t.Kind = TK.Quoted) AndAlso t.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso
               k + 1 < r.Count AndAlso r(k + 1).Is(".") AndAlso (o.Count = 0 OrElse Not o.Last.Is(".")) Then k += 1 : Continue For
            If t.Is("with") AndAlso k + 2 < r.Count AndAlso r(k + 1).Is("(") AndAlso r(k + 2).Is("nolock", "rowlock", "updlock", "holdlock", "readpast", "tablock", "readuncommitted", "index", "xlock", "paglock", "nowait") Then
                Dim d = 0
                Do
                    k += 1
                    If r(k).Is("(") Then d += 1
                    If r(k).Is(")") Then d -= 1
                Loop Until d = 0
                Continue For
            End If
            If t.Is("option") AndAlso k + 1 < r.Count AndAlso r(k + 1).Is("(") Then
                While Not r(k).Is(")") : k += 1 : End While
                Continue For
            End If
            If t.Is("nolock") AndAlso o.Count > 0 AndAlso o.Last.Is("(") Then ' (NOLOCK) without WITH
                o.RemoveAt(o.Count - 1) : k += 1 : Continue For
            End If
            o.Add(t)
        Next
        Return o
    End Function

    ''' <summary>Nests ( ... ) and CASE ... END into group tokens.</summary>
    Function Nest(ts As List(Of Tok)) As List(Of Tok)
        Dim i = 0
        Return NestFrom(ts, i, Nothing)
    End Function
    Private Function NestFrom(ts As List(Of Tok), ByRef i As Integer, closer As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        While i < ts.Count
            Dim t = ts(i) : i += 1
            If closer IsNot Nothing AndAlso t.Is(closer) Then r.Add(t) : Return r
            If t.Children Is Nothing AndAlso (t.Is("(") OrElse t.Is("case")) Then
                Dim g = New Tok(t.Kind, t.Text)
                g.Children = NestFrom(ts, i, If(t.Is("("), ")", "end"))
                If g.Children.Count > 0 AndAlso g.Children.Last.Is(If(t.Is("("), ")", "end")) Then
                    g.Close = g.Children.Last : g.Children.RemoveAt(g.Children.Count - 1)
                End If
                r.Add(g)
            Else
                r.Add(t)
            End If
        End While
        Return r
    End Function

    Function Flat(ts As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder
        For Each t In ts
            If sb.Length > 0 Then sb.Append(" "c)
            If t.Children IsNot Nothing Then
                sb.Append(t.Text).Append(" "c).Append(Flat(t.Children))
                If t.Close IsNot Nothing Then sb.Append(" "c).Append(t.Close.Text)
            Else
                sb.Append(t.Sql())
            End If
        Next
        Return sb.ToString()
    End Function

    Function Grp(children As List(Of Tok)) As Tok
        Return New Tok(TK.Punct, "(") With {.Children = children, .Close = New Tok(TK.Punct, ")")}
    End Function
    Function W(t As String) As Tok
        Return New Tok(TK.Word, t)
    End Function
    Function SplitCommas(ts As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)) From {New List(Of Tok)}
        For Each t In ts
            If t.Is(",") AndAlso t.Children Is Nothing Then r.Add(New List(Of Tok)) Else r.Last.Add(t)
        Next
        Return r
    End Function
    Function Join(parts As IEnumerable(Of List(Of Tok))) As List(Of Tok)
        Dim r As New List(Of Tok)
        For Each p In parts
            If r.Count > 0 Then r.Add(New Tok(TK.Punct, ","))
            r.AddRange(p)
        Next
        Return r
    End Function

    Public ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "select", "from", "where", "and", "or", "not", "then", "else", "when", "end", "as", "on", "join", "inner", "left", "right",
        "outer", "full", "cross", "group", "order", "by", "having", "union", "all", "like", "in", "is", "between", "set", "values",
        "into", "desc", "asc", "top", "distinct", "limit", "exists", "insert", "update", "delete", "case", "if", "while", "begin",
        "declare", "escape", "collate", "return", "percent", "with", "over", "for", "except", "intersect", "offset"}

    Function ShortDate(s As String) As String
        Dim m = Regex.Match(s, "^(\d{1,2})[./](\d{1,2})[./](\d{4})(.*)$")
        If Not m.Success Then Return s
        Return m.Groups(3).Value & "-" & m.Groups(2).Value.PadLeft(2, "0"c) & "-" & m.Groups(1).Value.PadLeft(2, "0"c) & m.Groups(4).Value
    End Function
End Module

''' <summary>Rewrites the tokens of one T-SQL statement or expression into SQLite text.</summary>
Class Rewriter
    ReadOnly S As Session
    Sub New(s As Session)
        Me.S = s
    End Sub

    Function Sql(ts As List(Of Tok)) As String
        Return Flat(Rw(Nest(ts)))
    End Function

    Function Rw(items As List(Of Tok)) As List(Of Tok)
        Dim r As New List(Of Tok), limit As List(Of Tok) = Nothing
        Dim i = 0
        While i < items.Count
            Dim t = items(i), nx = If(i + 1 < items.Count, items(i + 1), Nothing)
            Dim call_ = nx IsNot Nothing AndAlso nx.Children IsNot Nothing AndAlso nx.Text = "("
            If t.Children IsNot Nothing Then
                If t.Is("case") AndAlso t.Children.Count > 0 AndAlso t.Children(0).Is("month", "year", "day") Then
                    ' CASE MONTH(x) WHEN '1': the number is compared as a number, as T-SQL converts it
                    For k = 1 To t.Children.Count - 1
                        If t.Children(k).Kind = TK.Str AndAlso t.Children(k - 1).Is("when") AndAlso Regex.IsMatch(t.Children(k).Text, "^\d+$") Then t.Children(k) = New Tok(TK.Num, CInt(t.Children(k).Text).ToString())
                    Next
                End If
                Dim g = New Tok(t.Kind, t.Text) With {.Children = Rw(t.Children), .Close = t.Close}
                r.Add(g) : i += 1 : Continue While
            End If
            If t.Is("values") AndAlso call_ AndAlso r.Count > 0 AndAlso r.Last.Children IsNot Nothing Then
                ' INSERT (..., bit column) VALUES (..., 'True'): SQL Server converts the text to 1
                Dim cols = SplitCommas(r.Last.Children), vals = SplitCommas(nx.Children)
                nx.Children = Join(vals.Select(Function(v, k) If(v.Count = 1 AndAlso v(0).Kind = TK.Str AndAlso {"true", "false"}.Contains(v(0).Text.ToLowerInvariant()) AndAlso k < cols.Count AndAlso cols(k).Count = 1 AndAlso S.IsBit(cols(k)(0).Text), New List(Of Tok) From {New Tok(TK.Num, If(v(0).Text.Length = 4, "1", "0"))}, v)))
                r.Add(t) : i += 1 : Continue While
            End If
            If t.Is("top") AndAlso nx IsNot Nothing Then
                i += 2
                If i < items.Count AndAlso items(i).Is("percent") Then
                    i += 1
                Else
                    limit = If(nx.Children IsNot Nothing, Rw(nx.Children), New List(Of Tok) From {nx})
                End If
                If i + 1 < items.Count AndAlso items(i).Is("with") AndAlso items(i + 1).Is("ties") Then i += 2
                Continue While
            End If
            If (t.Kind = TK.Word OrElse t.Kind = TK.Quoted AndAlso S.UserObject(t.Text) IsNot Nothing) AndAlso call_ AndAlso (r.Count = 0 OrElse Not r.Last.Is(".")) Then
                Dim args = nx.Children
                Dim name = t.Text.ToLowerInvariant()
                Select Case name
                    Case "convert", "cast", "try_convert", "try_cast"
                        Dim typ As List(Of Tok), e As List(Of Tok), style As List(Of Tok) = Nothing
                        If name.EndsWith("cast") Then
                            Dim k = args.FindLastIndex(Function(a) a.Is("as"))
                            e = args.Take(k).ToList() : typ = args.Skip(k + 1).ToList()
                        Else
                            Dim p = SplitCommas(args)
                            typ = p(0) : e = p(1)
                            If p.Count > 2 Then style = p(2)
                        End If
                        Dim ps As New List(Of List(Of Tok)) From {New List(Of Tok) From {New Tok(TK.Str, Flat(typ).Replace(" ", "").ToLowerInvariant())}, Rw(e)}
                        If style IsNot Nothing Then ps.Add(Rw(style))
                        r.Add(W("tsql_convert")) : r.Add(Grp(Join(ps))) : i += 2 : Continue While
                    Case "dateadd", "datediff", "datepart", "datename"
                        Dim p = SplitCommas(args)
                        p(0) = New List(Of Tok) From {New Tok(TK.Str, p(0)(0).Text.ToLowerInvariant())}
                        r.Add(W("tsql_" & name)) : r.Add(Grp(Join(p.Select(Function(x, k) If(k = 0, x, Rw(x)))))) : i += 2 : Continue While
                End Select
                Dim fn = S.UserObject(name)
                If fn IsNot Nothing Then
                    Dim p = SplitCommas(args).Select(Function(x) Rw(x)).ToList()
                    If p.Count = 1 AndAlso p(0).Count = 0 Then p.Clear()
                    If fn.Kind = "inline" Then
                        ' an inline table function: its SELECT with the arguments in place of the parameters
                        Dim body = Lex(fn.Body)
                        For k = 0 To body.Count - 1
                            Dim pi = If(body(k).Kind = TK.Var, fn.Params.IndexOf(body(k).Text), -1)
                            If pi >= 0 AndAlso pi < p.Count Then body(k) = Grp(p(pi))
                        Next
                        r.Add(Grp(Rw(Nest(body))))
                        If i + 2 >= items.Count OrElse items(i + 2).Kind = TK.Word AndAlso Keywords.Contains(items(i + 2).Text) OrElse items(i + 2).Is(")", ",") Then
                            r.Add(W("AS")) : r.Add(New Tok(TK.Quoted, t.Text))
                        End If
                    ElseIf fn.Kind = "table" Then
                        ' a multi-statement table function: rows come back as JSON from the interpreter
                        Dim pa = New List(Of Tok) From {New Tok(TK.Str, fn.Name)}
                        Dim cols = fn.Columns.Skip(1).Select(Function(c, k) "json_extract(value,'$[" & k & "]') AS """ & c & """")
                        Dim tvf = Grp(New List(Of Tok) From {W("tsql_tvf"), Grp(Join({pa}.Concat(p)))})
                        r.Add(Grp(New List(Of Tok) From {W("SELECT " & String.Join(",", cols) & " FROM json_each"), tvf}))
                        If i + 2 >= items.Count OrElse items(i + 2).Kind = TK.Word AndAlso Keywords.Contains(items(i + 2).Text) OrElse items(i + 2).Is(")", ",") Then
                            r.Add(W("AS")) : r.Add(New Tok(TK.Quoted, t.Text))
                        End If
                    Else
                        Dim pa = New List(Of Tok) From {New Tok(TK.Str, fn.Name)}
                        r.Add(W("tsql_fn")) : r.Add(Grp(Join({pa}.Concat(p))))
                    End If
                    i += 2 : Continue While
                End If
                Dim ren As String = Nothing
                Select Case name
                    Case "getdate", "getutcdate", "sysdatetime" : ren = "tsql_getdate"
                    Case "isnull" : ren = "ifnull"
                    Case "substring" : ren = "substr"
                    Case "len" : ren = "tsql_len"
                    Case "left", "right" : ren = "tsql_" & name
                    Case "scope_identity", "ident_current" : ren = "last_insert_rowid" : nx = Grp(New List(Of Tok))
                    Case "newid" : ren = "tsql_newid"
                    Case "monthname" : ren = "tsql_monthname"
                End Select
                Dim fc = New List(Of Tok) From {If(ren Is Nothing, t, W(ren)), New Tok(nx.Kind, nx.Text) With {.Children = Rw(nx.Children), .Close = nx.Close}}
                ' text from a function compares as Turkish_CI_AS too (SQLite would compare it as BINARY)
                If {"rtrim", "ltrim", "substring", "replace", "isnull", "coalesce", "left", "right"}.Contains(name) Then fc = New List(Of Tok) From {Grp(fc.Append(W("COLLATE TRCI")).ToList())}
                r.AddRange(fc)
                i += 2 : Continue While
            End If
            If t.Is("for") AndAlso nx IsNot Nothing AndAlso nx.Is("xml") Then
                ' FOR XML PATH(''): the select list is joined into one string
                Dim selAt = r.FindIndex(Function(x) x.Is("select"))
                Dim fromAt = r.FindIndex(Function(x) x.Is("from"))
                If fromAt < 0 Then fromAt = r.Count
                Dim sel = r.Skip(selAt + 1).Take(fromAt - selAt - 1).ToList()
                Dim sep = ""
                If sel.Count >= 2 AndAlso sel(sel.Count - 2).Is("as") Then
                    If sel.Last.Text = "data()" Then sep = " "
                    sel.RemoveRange(sel.Count - 2, 2)
                End If
                r.RemoveRange(selAt + 1, fromAt - selAt - 1)
                r.Insert(selAt + 1, W("group_concat"))
                r.Insert(selAt + 2, Grp(Join({sel, New List(Of Tok) From {New Tok(TK.Str, sep)}})))
                i += 2
                While i < items.Count AndAlso Not items(i).Is(")") : i += 1 : End While
                Continue While
            End If
            If t.Kind = TK.Var Then
                Select Case t.Text
                    Case "@@identity" : r.Add(W("last_insert_rowid()"))
                    Case "@@error" : r.Add(New Tok(TK.Num, "0"))
                    Case "@@version" : r.Add(New Tok(TK.Str, "SQL Server stand-in (SQLite " & S.SqliteVersion & ")"))
                    Case Else : r.Add(W("tsql_var")) : r.Add(Grp(New List(Of Tok) From {New Tok(TK.Str, t.Text)}))
                End Select
                i += 1 : Continue While
            End If
            If t.Kind = TK.Str AndAlso r.Count >= 2 AndAlso r.Last.Is("=", "<>", "!=") AndAlso (r(r.Count - 2).Kind = TK.Word OrElse r(r.Count - 2).Kind = TK.Quoted) AndAlso
               (t.Text.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse t.Text.Equals("false", StringComparison.OrdinalIgnoreCase)) AndAlso S.IsBit(r(r.Count - 2).Text) Then
                r.Add(New Tok(TK.Num, If(t.Text.Length = 4, "1", "0"))) : i += 1 : Continue While ' bit = 'True': SQL Server converts the text to 1
            End If
            If t.Kind = TK.Str Then
                r.Add(New Tok(TK.Str, ShortDate(t.Text))) : i += 1 : Continue While
            End If
            If t.Is("collate") AndAlso nx IsNot Nothing Then
                r.Add(t) : r.Add(W("TRCI")) : i += 2 : Continue While
            End If
            If t.Kind = TK.Word AndAlso t.Text.Equals("sys", StringComparison.OrdinalIgnoreCase) AndAlso nx IsNot Nothing AndAlso nx.Is(".") AndAlso i + 2 < items.Count Then
                r.Add(New Tok(TK.Quoted, "sys_" & items(i + 2).Text.ToLowerInvariant())) : i += 3 : Continue While
            End If
            r.Add(t) : i += 1
        End While
        r = Concat(r)
        If limit IsNot Nothing Then r.Add(W("LIMIT")) : r.AddRange(limit)
        Return r
    End Function

    ''' <summary>Binary + becomes tsql_add(a,b): numbers add, strings join, as in T-SQL.</summary>
    Function Concat(items As List(Of Tok)) As List(Of Tok)
        If Not items.Any(Function(x) x.Is("+") AndAlso x.Children Is Nothing) Then Return items
        Dim r As New List(Of Tok), i = 0
        While i < items.Count
            If Not IsTermItem(items(i)) Then r.Add(items(i)) : i += 1 : Continue While
            Dim j = i, prevOperand = False
            While j < items.Count AndAlso (IsTermItem(items(j)) OrElse items(j).Is("+", "-"))
                Dim x = items(j), isOp_ = x.Children Is Nothing AndAlso (IsOp(x) OrElse x.Is("."))
                ' two operands side by side: the second is an alias (a + b Total)
                If Not isOp_ AndAlso prevOperand AndAlso Not items(j - 1).Is(".") AndAlso Not (x.Children IsNot Nothing AndAlso x.Text = "(" AndAlso items(j - 1).Kind = TK.Word) Then Exit While
                prevOperand = Not isOp_
                j += 1
            End While
            Dim seg = items.Skip(i).Take(j - i).ToList()
            ' split into terms at binary + and -
            Dim terms As New List(Of List(Of Tok)) From {New List(Of Tok)}, ops As New List(Of String)
            For Each x In seg
                If x.Is("+", "-") AndAlso x.Children Is Nothing AndAlso terms.Last.Count > 0 AndAlso Not IsOp(terms.Last.Last) Then
                    ops.Add(x.Text) : terms.Add(New List(Of Tok))
                Else
                    terms.Last.Add(x)
                End If
            Next
            If Not ops.Contains("+") Then
                r.AddRange(seg)
            Else
                Dim acc = terms(0)
                For k = 0 To ops.Count - 1
                    If ops(k) = "+" Then
                        acc = New List(Of Tok) From {W("tsql_add"), Grp(Join({acc, terms(k + 1)}))}
                    Else
                        acc = New List(Of Tok) From {Grp(acc), New Tok(TK.Punct, "-"), Grp(terms(k + 1))}
                    End If
                Next
                r.AddRange(acc)
            End If
            i = j
        End While
        Return r
    End Function
    Shared Function IsOp(t As Tok) As Boolean
        Return t.Children Is Nothing AndAlso t.Is("*", "/", "%", "+", "-", "&", "|", "^", "~", "||")
    End Function
    Shared Function IsTermItem(t As Tok) As Boolean
        If t.Children IsNot Nothing Then Return True
        Select Case t.Kind
            Case TK.Quoted, TK.Var, TK.Str, TK.Num : Return True
            Case TK.Word : Return Not Keywords.Contains(t.Text) OrElse t.Is("null")
            Case Else : Return t.Is(".", "*", "/", "%", "&", "|", "^", "~", "||")
        End Select
    End Function
End Class
