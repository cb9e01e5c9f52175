' SQL Server stand-in: the SQL Server type of a result column that SQLite computes (SUM, arithmetic,
' CASE, ISNULL, variables). SQLite keeps money and decimal as floating point; SQL Server answers
' money and decimal for them, and the client reads them as Decimal.
Imports System.Text.RegularExpressions

Class Typer
    ReadOnly S As Session
    Sub New(s As Session)
        Me.S = s
    End Sub

    ''' <summary>A declared type as "money", "decimal_38_<scale>", "float", "int" or Nothing.</summary>
    Shared Function Decl(t As String) As String
        t = If(t, "").ToLowerInvariant()
        Dim m = Regex.Match(t, "^(?:decimal|numeric)(?:[_(]\d+(?:[_,](\d+))?)?")
        If m.Success Then Return "decimal_38_" & If(m.Groups(1).Success, m.Groups(1).Value, "0")
        If t.StartsWith("money") OrElse t.StartsWith("smallmoney") Then Return "money"
        If t.StartsWith("float") OrElse t.StartsWith("real") OrElse t.StartsWith("double") Then Return "float"
        If Regex.IsMatch(t, "^(int|bigint|smallint|tinyint|bit|integer)$") Then Return "int"
        Return Nothing
    End Function

    ''' <summary>The types of the items of a statement's first select list.</summary>
    Function Items(ts As List(Of Tok), outer As Dictionary(Of String, String)) As List(Of String)
        Dim at = ts.FindIndex(Function(x) x.Is("select"))
        If at < 0 Then Return New List(Of String)
        Dim e = ts.FindIndex(at, Function(x) x.Is("from", "where", "union", "order", "group", "having", "limit", "except", "intersect"))
        If e < 0 Then e = ts.Count
        Dim env = Tables(ts, e, outer)
        Dim sel = ts.Skip(at + 1).Take(e - at - 1).ToList()
        If sel.Count > 0 AndAlso sel(0).Is("distinct", "all") Then sel.RemoveAt(0)
        Return SplitCommas(sel).Select(Function(x) Expr(NoAlias(x), env)).ToList()
    End Function

    Shared Function NoAlias(x As List(Of Tok)) As List(Of Tok)
        If x.Count >= 2 AndAlso x(x.Count - 2).Is("as") Then Return x.Take(x.Count - 2).ToList()
        If x.Count >= 2 AndAlso x.Last.Children Is Nothing AndAlso (x.Last.Kind = TK.Quoted OrElse x.Last.Kind = TK.Word AndAlso Not Keywords.Contains(x.Last.Text)) AndAlso
           Not x(x.Count - 2).Is(".") AndAlso Not Rewriter.IsOp(x(x.Count - 2)) Then Return x.Take(x.Count - 1).ToList()
        Return x
    End Function

    ''' <summary>Column name -> type of the tables after FROM and JOIN, by "alias.column" and "column".</summary>
    Function Tables(ts As List(Of Tok), from As Integer, outer As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim env = If(outer Is Nothing, New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase), New Dictionary(Of String, String)(outer, StringComparer.OrdinalIgnoreCase))
        For k = from To ts.Count - 2
            If Not ts(k).Is("from", "join", ",") OrElse ts(k + 1).Children IsNot Nothing Then Continue For
            Dim name = ts(k + 1).Text, al = name
            If k + 2 < ts.Count AndAlso ts(k + 2).Is("as") Then k += 1
            If k + 2 < ts.Count AndAlso ts(k + 2).Children Is Nothing AndAlso (ts(k + 2).Kind = TK.Quoted OrElse ts(k + 2).Kind = TK.Word AndAlso Not Keywords.Contains(ts(k + 2).Text)) Then al = ts(k + 2).Text
            For Each c In S.ColTypes(name)
                env(al & "." & c.Key) = c.Value
                If Not env.ContainsKey(c.Key) OrElse outer IsNot Nothing AndAlso outer.ContainsKey(c.Key) Then env(c.Key) = c.Value
            Next
        Next
        Return env
    End Function

    Function Expr(ts As List(Of Tok), env As Dictionary(Of String, String)) As String
        Dim r As String = Nothing, op = "+", k = 0
        While k < ts.Count
            Dim t = ts(k), ty As String = Nothing, nx = If(k + 1 < ts.Count, ts(k + 1), Nothing)
            If t.Children IsNot Nothing AndAlso t.Is("case") Then
                Dim cur As List(Of Tok) = Nothing
                For Each c In t.Children
                    If c.Is("when") Then
                        If cur IsNot Nothing Then ty = Combine(ty, Expr(cur, env), "+")
                        cur = Nothing
                    ElseIf c.Is("then", "else") Then
                        If cur IsNot Nothing Then ty = Combine(ty, Expr(cur, env), "+")
                        cur = New List(Of Tok)
                    ElseIf cur IsNot Nothing Then
                        cur.Add(c)
                    End If
                Next
                If cur IsNot Nothing Then ty = Combine(ty, Expr(cur, env), "+")
            ElseIf t.Children IsNot Nothing Then
                ty = If(t.Children.Count > 0 AndAlso t.Children(0).Is("select"), Items(t.Children, env).FirstOrDefault(), Expr(t.Children, env))
            ElseIf t.Kind = TK.Word AndAlso nx IsNot Nothing AndAlso nx.Children IsNot Nothing AndAlso nx.Text = "(" Then
                Dim args = SplitCommas(nx.Children)
                Select Case t.Text.ToLowerInvariant()
                    ' AVG here keeps its argument's type and scale. SQL Server returns decimal(38,
                    ' max(s,6)) for a decimal argument, so AVG of a decimal(10,2) column has scale
                    ' 2 here and scale 6 there.
                    Case "sum", "min", "max", "avg", "total", "ifnull", "round", "abs", "floor", "ceiling", "nullif"
                        ty = Expr(args(0), env)
                        If ty Is Nothing AndAlso args.Count > 1 AndAlso t.Is("ifnull") Then ty = Expr(args(1), env)
                    Case "coalesce", "tsql_add"
                        For Each a In args : ty = Combine(ty, Expr(a, env), "+") : Next
                    Case "count" : ty = "int"
                    Case "tsql_convert" : ty = Decl(args(0)(0).Text)
                    Case "tsql_var"
                        Dim v As String = Nothing
                        If S.Cur IsNot Nothing AndAlso S.Cur.VarTypes.TryGetValue(args(0)(0).Text, v) Then ty = Decl(v)
                End Select
                k += 1
            ElseIf t.Kind = TK.Quoted OrElse t.Kind = TK.Word AndAlso Not Keywords.Contains(t.Text) Then
                Dim n = t.Text
                If nx IsNot Nothing AndAlso nx.Is(".") AndAlso k + 2 < ts.Count Then n &= "." & ts(k + 2).Text : k += 2
                env.TryGetValue(n, ty)
            ElseIf t.Kind = TK.Num Then
                ' A literal with no point and no exponent is always int here. SQL Server types an
                ' integer constant beyond the int range as decimal.
                ty = If(t.Text.ToLowerInvariant().Contains("e"), "float", If(t.Text.Contains("."), "decimal_38_" & (t.Text.Length - t.Text.IndexOf("."c) - 1), "int"))
            ElseIf Rewriter.IsOp(t) Then
                op = t.Text : k += 1 : Continue While
            End If
            r = Combine(r, ty, op)
            k += 1
        End While
        Return r
    End Function

    ''' <summary>SQL Server's precedence: float over decimal over money over int; the scale of a decimal result.</summary>
    Shared Function Combine(a As String, b As String, op As String) As String
        If a Is Nothing Then Return b
        If b Is Nothing Then Return a
        If a = "float" OrElse b = "float" Then Return "float"
        If a.StartsWith("decimal") OrElse b.StartsWith("decimal") Then
            Dim sa = Scale(a), sb = Scale(b)
            ' SQL Server gives a product the scale s1+s2 and a quotient the scale max(6, s1+p2+1),
            ' and lowers either only when the precision would pass 38. This stub caps every
            ' decimal scale at 12 and gives a quotient max(6, s1). For example,
            ' decimal(10,2)/decimal(10,2) gets scale 6 here but scale 13 in SQL Server.
            Return "decimal_38_" & Math.Min(12, If(op = "*", sa + sb, If(op = "/", Math.Max(6, sa), Math.Max(sa, sb))))
        End If
        Return If(a = "money" OrElse b = "money", "money", "int")
    End Function
    Shared Function Scale(t As String) As Integer
        Return If(t = "money", 4, If(t.StartsWith("decimal"), CInt(t.Substring(t.LastIndexOf("_"c) + 1)), 0))
    End Function
End Class
