' Stand-in for System.Data.OleDb over SQLite (Mono.Data.Sqlite): the Jet SQL translator.
' The program sends Jet SQL unchanged; each statement is translated here on its way to SQLite
' (cached by its text): #date# literals, & concatenation, True/False as -1/0, Left/Right/IsNull/
' Mid/Len, TOP n, / as real division, @@IDENTITY, DELETE [t.]* FROM, UPDATE ... JOIN ... SET and
' tables of another file (IN '<file>', [;DATABASE=...].T), which the command attaches.
' The plan notes the column each value of INSERT ... VALUES and UPDATE ... SET is written to, so
' that the command stores a text written to a Date/Time column as the date Jet reads in it.
' The Jet functions SQLite lacks are bound below as SQLite functions, with NOCASE redefined
' as Jet's case- and accent-insensitive text compare.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ' A token of Jet SQL; Kind: W word, B [bracketed], S 'string', N number, P ?, O operator, G (group).
    Friend Class JetTok
        Public Kind As Char
        Public Text As String
        Public Pre As String = " "
        Public Items As List(Of JetTok)
        Public ClosePre As String = ""
        Public Ord As Integer

        Public Sub New(kind As Char, text As String, Optional pre As String = " ")
            Me.Kind = kind : Me.Text = text : Me.Pre = pre
        End Sub

        Public Function IsW(ParamArray words() As String) As Boolean
            If Kind <> "W"c Then Return False
            For Each w In words
                If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Function IsO(op As String) As Boolean
            Return Kind = "O"c AndAlso Text = op
        End Function
    End Class

    ' A translated statement: SQLite text, the original parameter index of each ?, the files to attach.
    Friend Class JetPlan
        Public Sql As String
        Public ParamMap As New List(Of Integer)
        Public Attach As New List(Of String())
        Public Tokens As List(Of JetTok)
        ' The table whose row key the text names jet_rowid (UPDATE/DELETE over joins).
        Public KeyTable As String
        ' The {table, column} each ? writes, by its index (a text literal written there is bound as
        ' the ? of index -n, Literals(n - 1)).
        Public Targets As New Dictionary(Of Integer, String())
        Public Literals As New List(Of String)
    End Class

    Friend Module JetSql
        Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private ReadOnly Cache As New Dictionary(Of String, JetPlan)
        Private ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "LIKE", "IS", "IN", "BETWEEN", "SET", "ON", "AS",
            "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "FULL", "CROSS", "ORDER", "GROUP", "BY", "HAVING", "ASC",
            "DESC", "DISTINCT", "UNION", "ALL", "INTO", "VALUES", "UPDATE", "DELETE", "INSERT", "CASE", "WHEN",
            "THEN", "ELSE", "END", "LIMIT", "TOP", "EXISTS"}

        Public Function Translate(sql As String) As JetPlan
            Dim p As JetPlan = Nothing
            SyncLock Cache
                If Cache.TryGetValue(sql, p) Then Return p
            End SyncLock
            p = New JetPlan
            Dim toks = Rewrite(Tree(Tokenize(sql)), True, p)
            Written(toks, p)
            toks = Statement(toks, p)
            p.Tokens = toks
            Dim sb As New StringBuilder
            Emit(toks, sb, p.ParamMap)
            p.Sql = sb.ToString().Trim()
            SyncLock Cache
                If Cache.Count > 5000 Then Cache.Clear()
                Cache(sql) = p
            End SyncLock
            Return p
        End Function

        ' ---------------------------------------------------------------- tokens
        Private Function Tokenize(s As String) As List(Of JetTok)
            Dim r As New List(Of JetTok)
            Dim i = 0, n = s.Length, ord = 0
            While i < n
                Dim st = i
                While i < n AndAlso Char.IsWhiteSpace(s(i)) : i += 1 : End While
                Dim pre = s.Substring(st, i - st)
                If i >= n Then Exit While
                Dim c = s(i)
                Dim t As JetTok
                If c = "'"c Then
                    Dim j = i + 1
                    Do While j < n
                        If s(j) = "'"c Then
                            If j + 1 < n AndAlso s(j + 1) = "'"c Then j += 2 : Continue Do
                            Exit Do
                        End If
                        j += 1
                    Loop
                    ' Only a single quote opens a text literal here. Jet also reads a
                    ' double-quoted "text" as a literal, but here each " becomes an operator token
                    ' and passes to SQLite unchanged. SQLite takes double quotes as naming a
                    ' column when a column of that name exists.
                    t = New JetTok("S"c, s.Substring(i, Math.Min(j + 1, n) - i)) : i = j + 1
                ElseIf c = "["c Then
                    Dim j = s.IndexOf("]"c, i) : If j < 0 Then j = n - 1
                    t = New JetTok("B"c, s.Substring(i, j + 1 - i)) : i = j + 1
                ElseIf c = "#"c Then
                    Dim j = s.IndexOf("#"c, i + 1) : If j < 0 Then j = n - 1
                    t = New JetTok("S"c, Quote(CanonDate(s.Substring(i + 1, j - i - 1)))) : i = j + 1
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                    Dim j = i
                    While j < n AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c) : j += 1 : End While
                    t = New JetTok("N"c, s.Substring(i, j - i)) : i = j
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c Then
                    Dim j = i + 1
                    While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "@"c) : j += 1 : End While
                    If j < n AndAlso s(j) = "$"c Then j += 1
                    t = New JetTok("W"c, s.Substring(i, j - i)) : i = j
                ElseIf c = "?"c Then
                    t = New JetTok("P"c, "?") : t.Ord = ord : ord += 1 : i += 1
                Else
                    Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                    If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "||" Then
                        t = New JetTok("O"c, two) : i += 2
                    Else
                        t = New JetTok("O"c, c.ToString()) : i += 1
                    End If
                End If
                t.Pre = pre
                r.Add(t)
            End While
            Return r
        End Function

        Private Function Tree(flat As List(Of JetTok)) As List(Of JetTok)
            Dim stack As New Stack(Of List(Of JetTok))
            Dim groups As New Stack(Of JetTok)
            Dim cur As New List(Of JetTok)
            For Each t In flat
                If t.IsO("(") Then
                    Dim g As New JetTok("G"c, "", t.Pre) With {.Items = New List(Of JetTok)}
                    cur.Add(g) : stack.Push(cur) : groups.Push(g) : cur = g.Items
                ElseIf t.IsO(")") AndAlso stack.Count > 0 Then
                    groups.Pop().ClosePre = t.Pre : cur = stack.Pop()
                Else
                    cur.Add(t)
                End If
            Next
            While stack.Count > 0 : cur = stack.Pop() : End While
            Return cur
        End Function

        Private Sub Emit(toks As List(Of JetTok), sb As StringBuilder, map As List(Of Integer))
            For Each t In toks
                sb.Append(t.Pre)
                Select Case t.Kind
                    Case "G"c : sb.Append("(") : Emit(t.Items, sb, map) : sb.Append(t.ClosePre).Append(")")
                    Case "P"c : sb.Append("?") : If map IsNot Nothing Then map.Add(t.Ord)
                    Case Else : sb.Append(t.Text)
                End Select
            Next
        End Sub

        Friend Function Text(toks As List(Of JetTok)) As String
            Dim sb As New StringBuilder : Emit(toks, sb, Nothing) : Return sb.ToString()
        End Function

        Private Function W(s As String) As JetTok
            Return New JetTok("W"c, s)
        End Function

        Private Function G(items As List(Of JetTok), Optional pre As String = " ") As JetTok
            Return New JetTok("G"c, "", pre) With {.Items = items}
        End Function

        Private Function Quote(s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Function Unquote(t As JetTok) As String
            Return t.Text.Substring(1, t.Text.Length - 2).Replace("''", "'")
        End Function

        Private Function SplitAt(items As List(Of JetTok), sep As String) As List(Of List(Of JetTok))
            Dim r As New List(Of List(Of JetTok)) From {New List(Of JetTok)}
            For Each t In items
                If t.IsO(sep) Then r.Add(New List(Of JetTok)) Else r(r.Count - 1).Add(t)
            Next
            Return r
        End Function

        Private Function Join(parts As List(Of List(Of JetTok))) As List(Of JetTok)
            Dim r As New List(Of JetTok)
            For k = 0 To parts.Count - 1
                If k > 0 Then r.Add(New JetTok("O"c, ",", ""))
                r.AddRange(parts(k))
            Next
            Return r
        End Function

        Private Function IndexOfW(toks As List(Of JetTok), word As String, Optional start As Integer = 0) As Integer
            For k = start To toks.Count - 1
                If toks(k).IsW(word) Then Return k
            Next
            Return -1
        End Function

        ' ---------------------------------------------------------------- rewriting, group by group
        Private Function Rewrite(toks As List(Of JetTok), top As Boolean, p As JetPlan) As List(Of JetTok)
            For Each t In toks
                If t.Kind = "G"c Then t.Items = Rewrite(t.Items, False, p)
            Next
            Dim r As New List(Of JetTok)
            Dim clause = ""
            Dim i = 0
            While i < toks.Count
                Dim t = toks(i)
                Dim nx = If(i + 1 < toks.Count, toks(i + 1), Nothing)
                If t.IsW("SELECT", "FROM", "WHERE", "SET", "ON", "HAVING", "ORDER", "GROUP", "VALUES") Then clause = t.Text.ToUpperInvariant()
                If t.IsW("True", "False") Then
                    Dim isTrue = t.IsW("True")
                    Dim prev = If(r.Count > 0, r(r.Count - 1), Nothing)
                    ' Any nonzero value counts as True here. A row holding 2 matches "= True" and
                    ' fails "<> True". In Jet, True is exactly -1, so 2 fails "= True" and matches
                    ' "<> True".
                    If clause <> "SET" AndAlso prev IsNot Nothing AndAlso (prev.IsO("=") OrElse prev.IsO("<>")) Then
                        ' Jet stores True as -1; compare against 0 so that 1 or -1 both count as True.
                        prev.Text = If(isTrue = prev.IsO("="), "<>", "=")
                        r.Add(New JetTok("N"c, "0", t.Pre))
                    Else
                        r.Add(New JetTok("N"c, If(isTrue, "-1", "0"), t.Pre))
                    End If
                ElseIf t.IsW("@@IDENTITY") Then
                    r.Add(New JetTok("W"c, "last_insert_rowid()", t.Pre))
                ElseIf t.IsO("/") Then
                    r.Add(New JetTok("O"c, "*")) : r.Add(New JetTok("N"c, "1.0")) : r.Add(t)
                ElseIf t.IsW("NOT") AndAlso clause = "SET" AndAlso r.Count > 0 AndAlso r(r.Count - 1).IsO("=") AndAlso nx IsNot Nothing Then
                    ' SET c = Not c: Jet gives -1 for NOT 0, SQLite 1.
                    Dim inner As New List(Of JetTok) From {t, nx}
                    i += 2
                    While i + 1 < toks.Count AndAlso toks(i).IsO(".")
                        inner.Add(toks(i)) : inner.Add(toks(i + 1)) : i += 2
                    End While
                    r.Add(New JetTok("O"c, "-", t.Pre)) : r.Add(G(inner, ""))
                    Continue While
                ElseIf t.Kind = "W"c AndAlso nx IsNot Nothing AndAlso nx.Kind = "G"c AndAlso IsFunction(t, nx, r) Then
                    i += 2 : Continue While
                ElseIf t.IsW("IN") AndAlso nx IsNot Nothing AndAlso nx.Kind = "S"c AndAlso r.Count > 0 Then
                    ' T IN '<file>'  or  T IN ''[MS Access;DATABASE=<file>]
                    Dim file = Unquote(nx), pwd As String = Nothing
                    i += 2
                    If i < toks.Count AndAlso toks(i).Kind = "B"c AndAlso toks(i).Text.IndexOf("DATABASE=", StringComparison.OrdinalIgnoreCase) >= 0 Then
                        ParseDatabase(toks(i).Text, file, pwd) : i += 1
                    End If
                    Dim tbl = r(r.Count - 1)
                    tbl.Text = AttachName(p, file, pwd) & "." & tbl.Text
                    Continue While
                ElseIf t.Kind = "B"c AndAlso t.Text.StartsWith("[;") AndAlso nx IsNot Nothing AndAlso nx.IsO(".") AndAlso i + 2 < toks.Count Then
                    ' [;DATABASE=<file>;PWD=<pw>].T
                    Dim file = "", pwd As String = Nothing
                    ParseDatabase(t.Text, file, pwd)
                    r.Add(New JetTok("W"c, AttachName(p, file, pwd) & "." & toks(i + 2).Text, t.Pre))
                    i += 3 : Continue While
                Else
                    r.Add(t)
                End If
                i += 1
            End While
            r = Concat(Plus(r))
            r = TopToLimit(r)
            SelectAliases(r)
            Return r
        End Function

        Private Sub ParseDatabase(bracket As String, ByRef file As String, ByRef pwd As String)
            For Each part In bracket.Trim("["c, "]"c).Split(";"c)
                Dim k = part.IndexOf("="c)
                If k < 0 Then Continue For
                Dim key = part.Substring(0, k).Trim().ToUpperInvariant(), v = part.Substring(k + 1).Trim()
                If v.Length >= 2 AndAlso v.StartsWith("'") AndAlso v.EndsWith("'") Then v = v.Substring(1, v.Length - 2)
                If key = "DATABASE" Then file = v
                If key = "PWD" Then pwd = v
            Next
        End Sub

        Private Function AttachName(p As JetPlan, file As String, pwd As String) As String
            Dim name = "jetdb" & p.Attach.Count
            p.Attach.Add({name, file, pwd})
            Return name
        End Function

        ' Left/Right/IsNull are SQLite keywords, Mid/Len have other names there.
        Private Function IsFunction(t As JetTok, grp As JetTok, r As List(Of JetTok)) As Boolean
            Dim args = SplitAt(grp.Items, ",")
            Select Case t.Text.ToUpperInvariant()
                Case "LEFT"
                    If args.Count <> 2 Then Return False
                    args.Insert(1, New List(Of JetTok) From {New JetTok("N"c, "1")})
                    ' Cast to TEXT, so that the result compares with a number as Jet's does (Left(c,1) = 6).
                    r.Add(New JetTok("W"c, "CAST", t.Pre))
                    r.Add(G(New List(Of JetTok) From {New JetTok("W"c, "substr", ""), G(Join(args), ""), New JetTok("W"c, "AS"), New JetTok("W"c, "TEXT")}, ""))
                Case "RIGHT"
                    r.Add(New JetTok("W"c, "jright", t.Pre)) : r.Add(grp)
                Case "MID", "MID$"
                    r.Add(New JetTok("W"c, "substr", t.Pre)) : r.Add(grp)
                Case "LEN"
                    r.Add(New JetTok("W"c, "length", t.Pre)) : r.Add(grp)
                Case "ISNULL"
                    Dim inner = New List(Of JetTok)(grp.Items) From {W("IS"), W("NULL")}
                    ' IsNull(x) becomes (x IS NULL), which gives 1 when true, where Jet's IsNull
                    ' gives -1. A selected IsNull therefore shows 1 here. A comparison of it with
                    ' True still holds, because that comparison is rewritten against 0.
                    r.Add(G(inner, t.Pre))
                Case Else
                    Return False
            End Select
            Return True
        End Function

        ' column + column  ->  jplus(column, column): Jet's + joins two texts and adds numbers.
        Private Function Plus(toks As List(Of JetTok)) As List(Of JetTok)
            For k = toks.Count - 2 To 1 Step -1
                If Not toks(k).IsO("+") Then Continue For
                Dim s = ColumnStart(toks, k - 1), e = ColumnEnd(toks, k + 1)
                ' Only a column name on both sides becomes jplus. With a literal, a ? or an
                ' expression on either side, the + stays SQLite's, which only adds numbers. So 'A'
                ' + c yields a number here, where Jet's + joins two texts.
                If s < 0 OrElse e < 0 Then Continue For
                If s > 0 AndAlso toks(s - 1).Kind = "O"c AndAlso "*/\^-+".Contains(toks(s - 1).Text) Then Continue For
                If e + 1 < toks.Count AndAlso toks(e + 1).Kind = "O"c AndAlso "*/\^".Contains(toks(e + 1).Text) Then Continue For
                Dim args = Join(New List(Of List(Of JetTok)) From {toks.GetRange(s, k - s), toks.GetRange(k + 1, e - k)})
                Dim pre = toks(s).Pre
                toks.RemoveRange(s, e - s + 1)
                toks.InsertRange(s, {New JetTok("W"c, "jplus", pre), G(args, "")})
                k = s
            Next
            Return toks
        End Function

        ' The first and last token of a column name (c, [c], t.c) ending or starting at i; -1 if none.
        Private Function ColumnStart(toks As List(Of JetTok), i As Integer) As Integer
            If Not IsName(toks(i)) Then Return -1
            If i >= 2 AndAlso toks(i - 1).IsO(".") AndAlso IsName(toks(i - 2)) Then Return i - 2
            Return i
        End Function

        Private Function ColumnEnd(toks As List(Of JetTok), i As Integer) As Integer
            If Not IsName(toks(i)) Then Return -1
            If i + 2 < toks.Count AndAlso toks(i + 1).IsO(".") AndAlso IsName(toks(i + 2)) Then i += 2
            If i + 1 < toks.Count AndAlso toks(i + 1).Kind = "G"c Then Return -1
            Return i
        End Function

        Private Function IsName(t As JetTok) As Boolean
            Return t.Kind = "B"c OrElse (t.Kind = "W"c AndAlso Not Keywords.Contains(t.Text))
        End Function

        ' a & b & c  ->  jcat(a, b, c); & binds looser than arithmetic and tighter than comparisons.
        Private Function Concat(toks As List(Of JetTok)) As List(Of JetTok)
            If Not toks.Exists(Function(x) x.IsO("&")) Then Return toks
            Dim r As New List(Of JetTok)
            Dim i = 0
            While i < toks.Count
                Dim amp = -1
                For k = i To toks.Count - 1
                    If toks(k).IsO("&") Then amp = k : Exit For
                Next
                If amp < 0 Then r.AddRange(toks.GetRange(i, toks.Count - i)) : Exit While
                Dim s = amp
                While s > i AndAlso Not IsBoundary(toks(s - 1)) : s -= 1 : End While
                r.AddRange(toks.GetRange(i, s - i))
                Dim parts As New List(Of List(Of JetTok)) From {toks.GetRange(s, amp - s)}
                Dim e = amp
                While e < toks.Count AndAlso toks(e).IsO("&")
                    Dim f = e + 1
                    While f < toks.Count AndAlso Not IsBoundary(toks(f)) AndAlso Not toks(f).IsO("&") : f += 1 : End While
                    parts.Add(toks.GetRange(e + 1, f - e - 1))
                    e = f
                End While
                Dim pre = If(parts(0).Count > 0, parts(0)(0).Pre, " ")
                r.Add(New JetTok("W"c, "jcat", pre)) : r.Add(G(Join(parts), "")) : r.Add(W("COLLATE NOCASE"))
                i = e
            End While
            Return r
        End Function

        Private Function IsBoundary(t As JetTok) As Boolean
            If t.Kind = "O"c Then Return t.Text = "," OrElse t.Text = "=" OrElse t.Text = "<>" OrElse t.Text = "<" OrElse
                                          t.Text = ">" OrElse t.Text = "<=" OrElse t.Text = ">=" OrElse t.Text = "!=" OrElse t.Text = ";"
            Return t.Kind = "W"c AndAlso Keywords.Contains(t.Text)
        End Function

        ' SELECT [DISTINCT] TOP n ...  ->  SELECT [DISTINCT] ... LIMIT n, in each (sub)query.
        Private Function TopToLimit(toks As List(Of JetTok)) As List(Of JetTok)
            For i = 0 To toks.Count - 1
                If Not toks(i).IsW("SELECT") Then Continue For
                Dim j = i + 1
                If j < toks.Count AndAlso toks(j).IsW("DISTINCT") Then j += 1
                If j + 1 < toks.Count AndAlso toks(j).IsW("TOP") AndAlso toks(j + 1).Kind = "N"c Then
                    Dim n = toks(j + 1).Text
                    toks.RemoveRange(j, 2)
                    Dim e = IndexOfW(toks, "UNION", j)
                    If e < 0 Then e = toks.Count
                    ' LIMIT n returns exactly n rows. Jet's TOP n under ORDER BY also returns
                    ' every row that ties with the nth. TOP n PERCENT is not read as a percentage
                    ' here: only TOP and n are removed, and PERCENT stays in the select list.
                    toks.Insert(e, W("LIMIT")) : toks.Insert(e + 1, New JetTok("N"c, n))
                End If
            Next
            Return toks
        End Function

        ' Jet lets a select item use an alias defined earlier in the same list; SQLite does not,
        ' so the aliased expression is put in its place.
        Private Sub SelectAliases(toks As List(Of JetTok))
            If toks.Count = 0 OrElse Not toks(0).IsW("SELECT") Then Return
            Dim ifrom = IndexOfW(toks, "FROM")
            If ifrom < 0 Then ifrom = toks.Count
            Dim known As New Dictionary(Of String, JetTok)(StringComparer.OrdinalIgnoreCase)
            For Each item In SplitAt(toks.GetRange(1, ifrom - 1), ",")
                Dim ias = item.FindLastIndex(Function(x) x.IsW("AS"))
                If known.Count > 0 Then Inline(item, known, If(ias < 0, item.Count, ias))
                If ias > 0 AndAlso ias = item.Count - 2 AndAlso item(ias + 1).Kind <> "G"c Then
                    known(item(ias + 1).Text.Trim("["c, "]"c)) = G(item.GetRange(0, ias))
                End If
            Next
        End Sub

        Private Sub Inline(item As List(Of JetTok), known As Dictionary(Of String, JetTok), upTo As Integer)
            For k = 0 To upTo - 1
                Dim t = item(k), e As JetTok = Nothing
                If t.Kind = "G"c Then
                    If t.Items.Count = 0 OrElse Not t.Items(0).IsW("SELECT") Then Inline(t.Items, known, t.Items.Count)
                ElseIf (t.Kind = "W"c OrElse t.Kind = "B"c) AndAlso known.TryGetValue(t.Text.Trim("["c, "]"c), e) AndAlso
                        Not (k > 0 AndAlso item(k - 1).IsO(".")) AndAlso Not (k + 1 < item.Count AndAlso (item(k + 1).IsO(".") OrElse item(k + 1).Kind = "G"c)) Then
                    t.Kind = "G"c : t.Items = e.Items
                End If
            Next
        End Sub

        ' ---------------------------------------------------------------- whole statements
        Private Function Statement(t As List(Of JetTok), p As JetPlan) As List(Of JetTok)
            If t.Count > 2 AndAlso t(0).IsW("DELETE") Then
                If t(1).IsO("*") Then t.RemoveAt(1) : Return t
                If t.Count > 4 AndAlso t(2).IsO(".") AndAlso t(3).IsO("*") AndAlso t(4).IsW("FROM") Then
                    ' DELETE a.* FROM <joins> WHERE w  ->  DELETE FROM T WHERE k IN (SELECT a.k FROM <joins> WHERE w)
                    Dim ali = t(1).Text
                    Dim src = t.GetRange(5, t.Count - 5)
                    Dim tbl = TableOf(Sources(SplitWhere(src)(0)), ali)
                    Dim sub1 As New List(Of JetTok) From {W("SELECT"), W(ali & ".jet_rowid"), W("FROM")}
                    sub1.AddRange(src)
                    p.KeyTable = tbl
                    Return New List(Of JetTok) From {New JetTok("W"c, "DELETE", t(0).Pre), W("FROM"), W(tbl), W("WHERE"), W("jet_rowid"), W("IN"), G(sub1)}
                End If
            End If
            If t.Count > 3 AndAlso t(0).IsW("UPDATE") Then
                Dim iset = IndexOfW(t, "SET")
                If iset < 2 OrElse Not Deep(t.GetRange(1, iset - 1)).Exists(Function(x) x.IsW("JOIN")) Then Return t
                ' UPDATE <joins> SET a.c = e WHERE w  ->
                ' UPDATE T AS jet_u SET (c) = (SELECT e FROM <joins> WHERE a.k = jet_u.k AND (w))
                '   WHERE jet_u.k IN (SELECT a.k FROM <joins> WHERE w)
                ' k (jet_rowid) is T's INTEGER PRIMARY KEY column, which, unlike rowid, can be seen
                ' through SQLite's nested joins; the command puts it in.
                Dim from = t.GetRange(1, iset - 1)
                Dim iwh = IndexOfW(t, "WHERE", iset)
                Dim sets = t.GetRange(iset + 1, If(iwh < 0, t.Count, iwh) - iset - 1)
                Dim where = If(iwh < 0, Nothing, t.GetRange(iwh + 1, t.Count - iwh - 1))
                Dim src = Sources(from)
                Dim ali As String = Nothing
                Dim cols As New List(Of List(Of JetTok)), vals As New List(Of List(Of JetTok))
                For Each a In SplitAt(sets, ",")
                    Dim eq = a.FindIndex(Function(x) x.IsO("="))
                    If eq >= 3 AndAlso a(eq - 2).IsO(".") AndAlso ali Is Nothing Then ali = a(eq - 3).Text
                    cols.Add(New List(Of JetTok) From {a(eq - 1)})
                    vals.Add(a.GetRange(eq + 1, a.Count - eq - 1))
                Next
                If ali Is Nothing Then ali = src(0)(0)
                Dim tbl = TableOf(src, ali)
                Dim sel As New List(Of JetTok) From {W("SELECT")}
                sel.AddRange(Join(vals)) : sel.Add(W("FROM")) : sel.AddRange(from)
                sel.Add(W("WHERE")) : sel.Add(W(ali & ".jet_rowid = jet_u.jet_rowid"))
                If where IsNot Nothing Then sel.Add(W("AND")) : sel.Add(G(where))
                Dim ids As New List(Of JetTok) From {W("SELECT"), W(ali & ".jet_rowid"), W("FROM")}
                ids.AddRange(from)
                If where IsNot Nothing Then ids.Add(W("WHERE")) : ids.AddRange(where)
                p.KeyTable = tbl
                Return New List(Of JetTok) From {New JetTok("W"c, "UPDATE", t(0).Pre), W(tbl), W("AS jet_u SET"), G(Join(cols)),
                    New JetTok("O"c, "="), G(sel), W("WHERE jet_u.jet_rowid IN"), G(ids)}
            End If
            Return t
        End Function

        ' INSERT INTO T (c, ...) VALUES (v, ...) and UPDATE <from> SET [a.]c = v, ...: the column each
        ' ? or text that could be a date is written to.
        Private Sub Written(t As List(Of JetTok), p As JetPlan)
            If t.Count = 6 AndAlso t(0).IsW("INSERT") AndAlso t(3).Kind = "G"c AndAlso t(4).IsW("VALUES") AndAlso t(5).Kind = "G"c Then
                Dim cols = SplitAt(t(3).Items, ","), vals = SplitAt(t(5).Items, ",")
                For k = 0 To Math.Min(cols.Count, vals.Count) - 1
                    If cols(k).Count = 1 Then WrittenTo(p, t(2).Text, cols(k)(0).Text, vals(k))
                Next
            ElseIf t.Count > 3 AndAlso t(0).IsW("UPDATE") Then
                Dim iset = IndexOfW(t, "SET")
                If iset < 2 Then Return
                Dim iwh = IndexOfW(t, "WHERE", iset)
                Dim src = Sources(t.GetRange(1, iset - 1))
                For Each a In SplitAt(t.GetRange(iset + 1, If(iwh < 0, t.Count, iwh) - iset - 1), ",")
                    Dim eq = a.FindIndex(Function(x) x.IsO("="))
                    If eq < 1 OrElse src.Count = 0 Then Continue For
                    WrittenTo(p, If(eq >= 3 AndAlso a(eq - 2).IsO("."), TableOf(src, a(eq - 3).Text), src(0)(1)), a(eq - 1).Text, a.GetRange(eq + 1, a.Count - eq - 1))
                Next
            End If
        End Sub

        Private Sub WrittenTo(p As JetPlan, table As String, column As String, value As List(Of JetTok))
            If table Is Nothing OrElse value.Count <> 1 Then Return
            Dim v = value(0)
            If v.Kind = "S"c AndAlso ToDate(Unquote(v)) IsNot Nothing Then
                p.Literals.Add(Unquote(v))
                v.Kind = "P"c : v.Text = "?" : v.Ord = -p.Literals.Count
            End If
            If v.Kind = "P"c Then p.Targets(v.Ord) = {table, column.Trim("["c, "]"c)}
        End Sub

        Private Function SplitWhere(t As List(Of JetTok)) As List(Of JetTok)()
            Dim k = IndexOfW(t, "WHERE")
            If k < 0 Then Return {t, Nothing}
            Return {t.GetRange(0, k), t.GetRange(k + 1, t.Count - k - 1)}
        End Function

        ' The tokens of a FROM clause without its parentheses (a subquery stays one group).
        Private Function Deep(t As List(Of JetTok)) As List(Of JetTok)
            Dim r As New List(Of JetTok)
            For Each x In t
                If x.Kind = "G"c AndAlso Not (x.Items.Count > 0 AndAlso x.Items(0).IsW("SELECT")) Then r.AddRange(Deep(x.Items)) Else r.Add(x)
            Next
            Return r
        End Function

        ' The sources of a FROM clause in order: {ali, table (or Nothing for a subquery), subquery text}.
        Friend Function Sources(from As List(Of JetTok)) As List(Of String())
            Dim r As New List(Of String())
            Dim d = Deep(from)
            Dim i = 0
            Dim afterOn = False
            While i < d.Count
                Dim x = d(i)
                If x.IsW("ON") Then afterOn = True
                If x.IsW("JOIN") OrElse x.IsO(",") Then afterOn = False
                If Not afterOn AndAlso (x.Kind = "B"c OrElse x.Kind = "G"c OrElse (x.Kind = "W"c AndAlso Not Keywords.Contains(x.Text))) Then
                    Dim name = If(x.Kind = "G"c, Nothing, x.Text)
                    Dim al = name
                    Dim j = i + 1
                    If j < d.Count AndAlso d(j).IsW("AS") Then j += 1
                    If j < d.Count AndAlso (d(j).Kind = "B"c OrElse (d(j).Kind = "W"c AndAlso Not Keywords.Contains(d(j).Text))) Then al = d(j).Text : i = j
                    r.Add({al, name, If(x.Kind = "G"c, Text(x.Items), Nothing)})
                End If
                i += 1
            End While
            Return r
        End Function

        ' The column that holds T's rowid, for jet_rowid.
        Friend Function RowKey(conn As SqliteConnection, table As String) As String
            Using c = conn.CreateCommand()
                c.CommandText = "PRAGMA table_info([" & table.Trim("["c, "]"c) & "])"
                Using r = c.ExecuteReader()
                    While r.Read()
                        If CLng(r("pk")) = 1 AndAlso String.Equals(CStr(r("type")), "INTEGER", StringComparison.OrdinalIgnoreCase) Then Return "[" & CStr(r("name")) & "]"
                    End While
                End Using
            End Using
            Return "rowid"
        End Function

        Private Function TableOf(src As List(Of String()), ali As String) As String
            For Each s In src
                If String.Equals(s(0), ali, StringComparison.OrdinalIgnoreCase) AndAlso s(1) IsNot Nothing Then Return s(1)
            Next
            Return ali
        End Function

        ' Jet names a column that appears twice in a result "<ali>.<column>" (SELECT a.*, b.*).
        Friend Function JetNames(p As JetPlan, names As String(), conn As SqliteConnection) As String()
            Dim t = p.Tokens
            If t.Count = 0 OrElse Not t(0).IsW("SELECT") Then Return names
            Dim ifrom = IndexOfW(t, "FROM")
            If ifrom < 0 Then Return names
            Dim iend = t.FindIndex(ifrom, Function(x) x.IsW("WHERE", "GROUP", "ORDER", "HAVING", "UNION"))
            If iend < 0 Then iend = t.Count
            Dim src = Sources(t.GetRange(ifrom + 1, iend - ifrom - 1))
            Dim owner As New List(Of String)
            Dim first = If(t(1).IsW("DISTINCT"), 2, 1)
            For Each item In SplitAt(t.GetRange(first, ifrom - first), ",")
                Dim n = item.Count
                If n = 1 AndAlso item(0).IsO("*") Then
                    For Each s In src
                        For Each c In SourceColumns(s, conn) : owner.Add(s(0)) : Next
                    Next
                ElseIf n = 3 AndAlso item(1).IsO(".") AndAlso item(2).IsO("*") Then
                    For Each s In src
                        If String.Equals(s(0), item(0).Text, StringComparison.OrdinalIgnoreCase) Then
                            For Each c In SourceColumns(s, conn) : owner.Add(s(0)) : Next
                        End If
                    Next
                ElseIf n = 3 AndAlso item(1).IsO(".") Then
                    owner.Add(item(0).Text)
                Else
                    owner.Add(Nothing)
                End If
            Next
            If owner.Count <> names.Length Then Return names
            Dim r = CType(names.Clone(), String())
            For k = 0 To names.Length - 1
                Dim kk = k
                If owner(k) IsNot Nothing AndAlso Array.FindAll(names, Function(x) String.Equals(x, names(kk), StringComparison.OrdinalIgnoreCase)).Length > 1 Then
                    r(k) = owner(k).Trim("["c, "]"c) & "." & names(k)
                End If
            Next
            Return r
        End Function

        Private Function SourceColumns(s As String(), conn As SqliteConnection) As List(Of String)
            Dim r As New List(Of String)
            Using c = conn.CreateCommand()
                c.CommandText = "SELECT * FROM " & If(s(1), "(" & s(2) & ")") & " LIMIT 0"
                Using rd = c.ExecuteReader()
                    For k = 0 To rd.FieldCount - 1 : r.Add(rd.GetName(k)) : Next
                End Using
            End Using
            Return r
        End Function

        ' ---------------------------------------------------------------- values
        ' A #date# literal (US order, or day first where the month can't be one) as stored text.
        Private Function CanonDate(s As String) As String
            Dim d As Date
            Dim fmts = {"M/d/yyyy", "M/d/yyyy H:m:s", "M/d/yyyy h:m:s tt", "d/M/yyyy", "d/M/yyyy H:m:s", "yyyy-M-d", "yyyy-M-d H:m:s", "M-d-yyyy"}
            If Date.TryParseExact(s.Trim(), fmts, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
            If Date.TryParse(s, d) Then Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
            Return s
        End Function

        ' A .NET value as SQLite stores it under the conventions (True -1, dates as text).
        Public Function ToDb(v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
            If TypeOf v Is Date Then Return CDate(v).ToString(DateFormat, CultureInfo.InvariantCulture)
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return Convert.ToDouble(v)
            If TypeOf v Is Char Then Return v.ToString()
            Return v
        End Function

        Public Function ToDate(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            If TypeOf v Is Date Then Return v
            If TypeOf v Is Double OrElse TypeOf v Is Long Then Return Date.FromOADate(Convert.ToDouble(v))
            Dim d As Date
            If Date.TryParseExact(v.ToString(), {DateFormat, "yyyy-MM-dd"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(v.ToString(), d) Then Return d
            Return Nothing
        End Function

        ' Jet's text of a value, as & and CStr give it.
        Public Function JetStr(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If TypeOf v Is String Then
                Dim s = CStr(v)
                If s.Length = 19 AndAlso s(4) = "-"c AndAlso s(13) = ":"c Then
                    Dim d = ToDate(s)
                    If d IsNot Nothing Then Return CStr(CDate(d))
                End If
                Return s
            End If
            If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
            Return CStr(v)
        End Function

        Public Function Fold(s As String) As String
            Dim d = s.Normalize(NormalizationForm.FormD)
            Dim sb As New StringBuilder(d.Length)
            For Each c In d
                If CharUnicodeInfo.GetUnicodeCategory(c) <> UnicodeCategory.NonSpacingMark Then sb.Append(Char.ToUpperInvariant(c))
            Next
            Return sb.ToString()
        End Function

        ' Mono.Data.Sqlite binds its functions anew on every open, through delegates whose native thunks
        ' Mono frees on the finalizer thread, which now and then corrupts the heap. The Jet functions are
        ' bound here instead, on each open connection, through four static callbacks made once.
        <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Private Delegate Sub SqlFunc(ctx As IntPtr, argc As Integer, argv As IntPtr)
        <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Private Delegate Sub SqlFinal(ctx As IntPtr)
        <UnmanagedFunctionPointer(CallingConvention.Cdecl)> Private Delegate Function SqlCompare(arg As IntPtr, len1 As Integer, p1 As IntPtr, len2 As Integer, p2 As IntPtr) As Integer
        Private ReadOnly Functions As SqliteFunction() = {New JetNoCase, New JetLike, New JetCat, New JetRight, New JetUCase, New JetLCase,
            New JetFormat, New JetCStr, New JetCDate, New JetYear, New JetMonth, New JetDay, New JetNow, New JetSpace, New JetFirst, New JetLast, New JetPlus}
        Private ReadOnly InvokeCb As New SqlFunc(AddressOf zInvoke), StepCb As New SqlFunc(AddressOf zStep)
        Private ReadOnly FinalCb As New SqlFinal(AddressOf zFinal), CompareCb As New SqlCompare(AddressOf zCompare)
        Private ReadOnly Aggregates As New Dictionary(Of IntPtr, Object())
        Private ReadOnly HandleField As Reflection.FieldInfo = GetType(CriticalHandle).GetField("handle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Private ReadOnly ConnectionField As Reflection.FieldInfo = GetType(SqliteConnection).GetField("_sql", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Private ReadOnly Attributes As SqliteFunctionAttribute() =
            Functions.Select(Function(f) CType(Attribute.GetCustomAttribute(f.GetType(), GetType(SqliteFunctionAttribute)), SqliteFunctionAttribute)).ToArray()
        Private ReadOnly FunctionNames As Byte()() = Attributes.Select(Function(a) Encoding.UTF8.GetBytes(a.Name & ChrW(0))).ToArray()

        Private Declare Function sqlite3_create_function Lib "sqlite3" (db As IntPtr, name As Byte(), nArg As Integer, eTextRep As Integer, pApp As IntPtr, xFunc As SqlFunc, xStep As SqlFunc, xFinal As SqlFinal) As Integer
        Private Declare Function sqlite3_create_collation Lib "sqlite3" (db As IntPtr, name As Byte(), eTextRep As Integer, pArg As IntPtr, xCompare As SqlCompare) As Integer
        Private Declare Function sqlite3_user_data Lib "sqlite3" (ctx As IntPtr) As IntPtr
        Private Declare Function sqlite3_aggregate_context Lib "sqlite3" (ctx As IntPtr, nBytes As Integer) As IntPtr
        Private Declare Function sqlite3_value_type Lib "sqlite3" (v As IntPtr) As Integer
        Private Declare Function sqlite3_value_int64 Lib "sqlite3" (v As IntPtr) As Long
        Private Declare Function sqlite3_value_double Lib "sqlite3" (v As IntPtr) As Double
        Private Declare Function sqlite3_value_blob Lib "sqlite3" (v As IntPtr) As IntPtr
        Private Declare Function sqlite3_value_bytes Lib "sqlite3" (v As IntPtr) As Integer
        Private Declare Sub sqlite3_result_null Lib "sqlite3" (ctx As IntPtr)
        Private Declare Sub sqlite3_result_int64 Lib "sqlite3" (ctx As IntPtr, v As Long)
        Private Declare Sub sqlite3_result_double Lib "sqlite3" (ctx As IntPtr, v As Double)
        Private Declare Sub sqlite3_result_text Lib "sqlite3" (ctx As IntPtr, v As Byte(), n As Integer, destructor As IntPtr)
        Private Declare Sub sqlite3_result_blob Lib "sqlite3" (ctx As IntPtr, v As Byte(), n As Integer, destructor As IntPtr)
        Private Declare Sub sqlite3_result_error Lib "sqlite3" (ctx As IntPtr, v As Byte(), n As Integer)

        Public Sub BindFunctions(c As SqliteConnection)
            Dim base = ConnectionField.GetValue(c)
            Dim db = CType(HandleField.GetValue(base.GetType().GetField("_sql", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(base)), IntPtr)
            For i = 0 To Functions.Length - 1
                Dim a = Attributes(i), name = FunctionNames(i)
                Select Case a.FuncType
                    Case FunctionType.Collation : sqlite3_create_collation(db, name, CollationEncodingEnum.UTF8, New IntPtr(i), CompareCb)
                    Case FunctionType.Aggregate : sqlite3_create_function(db, name, a.Arguments, CollationEncodingEnum.UTF8, New IntPtr(i), Nothing, StepCb, FinalCb)
                    Case Else : sqlite3_create_function(db, name, a.Arguments, CollationEncodingEnum.UTF8, New IntPtr(i), InvokeCb, Nothing, Nothing)
                End Select
            Next
        End Sub

        Private Function zBytes(p As IntPtr, n As Integer) As Byte()
            Dim b(n - 1) As Byte
            If n > 0 Then Marshal.Copy(p, b, 0, n)
            Return b
        End Function

        Private Function zArgs(argc As Integer, argv As IntPtr) As Object()
            Dim args(argc - 1) As Object
            For i = 0 To argc - 1
                Dim v = Marshal.ReadIntPtr(argv, i * IntPtr.Size)
                Select Case sqlite3_value_type(v)
                    Case TypeAffinity.Int64 : args(i) = sqlite3_value_int64(v)
                    Case TypeAffinity.Double : args(i) = sqlite3_value_double(v)
                    Case TypeAffinity.Text : args(i) = Encoding.UTF8.GetString(zBytes(sqlite3_value_blob(v), sqlite3_value_bytes(v)))
                    Case TypeAffinity.Blob : args(i) = zBytes(sqlite3_value_blob(v), sqlite3_value_bytes(v))
                    Case Else : args(i) = DBNull.Value
                End Select
            Next
            Return args
        End Function

        Private Sub zResult(ctx As IntPtr, r As Object)
            If r Is Nothing OrElse TypeOf r Is DBNull Then
                sqlite3_result_null(ctx)
            ElseIf TypeOf r Is Double OrElse TypeOf r Is Single OrElse TypeOf r Is Decimal Then
                sqlite3_result_double(ctx, CDbl(r))
            ElseIf TypeOf r Is Byte() Then
                sqlite3_result_blob(ctx, CType(r, Byte()), CType(r, Byte()).Length, New IntPtr(-1))
            ElseIf TypeOf r Is String Then
                Dim b = Encoding.UTF8.GetBytes(CStr(r))
                sqlite3_result_text(ctx, b, b.Length, New IntPtr(-1))
            Else
                sqlite3_result_int64(ctx, Convert.ToInt64(r))
            End If
        End Sub

        Private Sub zError(ctx As IntPtr, ex As Exception)
            Dim b = Encoding.UTF8.GetBytes(ex.Message)
            sqlite3_result_error(ctx, b, b.Length)
        End Sub

        Private Sub zInvoke(ctx As IntPtr, argc As Integer, argv As IntPtr)
            Try
                zResult(ctx, Functions(sqlite3_user_data(ctx).ToInt32()).Invoke(zArgs(argc, argv)))
            Catch ex As Exception
                zError(ctx, ex)
            End Try
        End Sub

        ' An aggregate keeps its step count and data under the context SQLite gives each group.
        Private Sub zStep(ctx As IntPtr, argc As Integer, argv As IntPtr)
            Try
                Dim key = sqlite3_aggregate_context(ctx, 1), st As Object() = Nothing
                SyncLock Aggregates
                    If Not Aggregates.TryGetValue(key, st) Then st = {0, Nothing} : Aggregates(key) = st
                End SyncLock
                st(0) = CInt(st(0)) + 1
                Functions(sqlite3_user_data(ctx).ToInt32()).Step(zArgs(argc, argv), CInt(st(0)), st(1))
            Catch ex As Exception
                zError(ctx, ex)
            End Try
        End Sub

        Private Sub zFinal(ctx As IntPtr)
            Try
                Dim key = sqlite3_aggregate_context(ctx, 0), st As Object() = Nothing
                SyncLock Aggregates
                    If key <> IntPtr.Zero AndAlso Aggregates.TryGetValue(key, st) Then Aggregates.Remove(key)
                End SyncLock
                zResult(ctx, Functions(sqlite3_user_data(ctx).ToInt32()).Final(If(st Is Nothing, Nothing, st(1))))
            Catch ex As Exception
                zError(ctx, ex)
            End Try
        End Sub

        Private Function zCompare(arg As IntPtr, len1 As Integer, p1 As IntPtr, len2 As Integer, p2 As IntPtr) As Integer
            Return Functions(arg.ToInt32()).Compare(Encoding.UTF8.GetString(zBytes(p1, len1)), Encoding.UTF8.GetString(zBytes(p2, len2)))
        End Function
    End Module

    ' Jet compares and sorts text without regard to case or accents; the data files declare text
    ' columns COLLATE NOCASE, so NOCASE is redefined here.
    <SqliteFunction(Name:="NOCASE", FuncType:=FunctionType.Collation)>
    Friend Class JetNoCase : Inherits SqliteFunction
        Public Overrides Function Compare(a As String, b As String) As Integer
            Return CultureInfo.InvariantCulture.CompareInfo.Compare(a, b, CompareOptions.IgnoreCase Or CompareOptions.IgnoreNonSpace)
        End Function
    End Class

    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLike : Inherits SqliteFunction
        Private Shared ReadOnly Patterns As New Dictionary(Of String, Regex)
        Public Overrides Function Invoke(args() As Object) As Object
            If TypeOf args(0) Is DBNull OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
            Dim pat = JetStr(args(0)), rx As Regex = Nothing
            SyncLock Patterns
                If Not Patterns.TryGetValue(pat, rx) Then
                    ' Regex.Escape turns [ into a literal, so a bracketed set such as [A-C]%
                    ' matches only those characters as written. Jet's LIKE reads [A-C] as one
                    ' character from the range A to C.
                    rx = New Regex("^" & Regex.Escape(Fold(pat)).Replace("%", ".*").Replace("_", ".") & "$", RegexOptions.Singleline)
                    Patterns(pat) = rx
                End If
            End SyncLock
            ' A match gives 1 here, where Jet's LIKE gives True, which is -1.
            Return If(rx.IsMatch(Fold(JetStr(args(1)))), 1L, 0L)
        End Function
    End Class

    <SqliteFunction(Name:="jcat", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCat : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim sb As New StringBuilder
            ' A Null argument adds nothing here, so jcat of two Nulls gives empty text. Jet's &
            ' gives Null when both operands are Null.
            For Each a In args : sb.Append(JetStr(a)) : Next
            Return sb.ToString()
        End Function
    End Class

    <SqliteFunction(Name:="jplus", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetPlus : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If TypeOf args(0) Is DBNull OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
            If TypeOf args(0) Is String AndAlso TypeOf args(1) Is String Then Return CStr(args(0)) & CStr(args(1))
            If TypeOf args(0) Is Long AndAlso TypeOf args(1) Is Long Then Return CLng(args(0)) + CLng(args(1))
            Return Convert.ToDouble(args(0), CultureInfo.InvariantCulture) + Convert.ToDouble(args(1), CultureInfo.InvariantCulture)
        End Function
    End Class

    <SqliteFunction(Name:="jright", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetRight : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return Microsoft.VisualBasic.Right(JetStr(args(0)), CInt(args(1)))
        End Function
    End Class

    <SqliteFunction(Name:="UCase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetUCase : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Return If(TypeOf args(0) Is DBNull, args(0), JetStr(args(0)).ToUpper())
        End Function
    End Class

    <SqliteFunction(Name:="LCase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetLCase : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Return If(TypeOf args(0) Is DBNull, args(0), JetStr(args(0)).ToLower())
        End Function
    End Class

    <SqliteFunction(Name:="Format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormat : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim v = args(0)
            If TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is String AndAlso ToDate(v) IsNot Nothing AndAlso CStr(v).Contains("-") Then v = ToDate(v)
            If TypeOf v Is Long Then v = CDbl(v)
            Return Microsoft.VisualBasic.Format(v, JetStr(args(1)))
        End Function
    End Class

    <SqliteFunction(Name:="CStr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCStr : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Return If(TypeOf args(0) Is DBNull, args(0), JetStr(args(0)))
        End Function
    End Class

    <SqliteFunction(Name:="CDate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDate : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d = ToDate(args(0))
            ' Text that parses as no date gives Null here, where Jet's CDate raises a
            ' type-mismatch error. Year, Month and Day below also give Null for such text. The
            ' result is the stored date text, not a Date value.
            Return If(d Is Nothing, DBNull.Value, CDate(d).ToString(DateFormat, CultureInfo.InvariantCulture))
        End Function
    End Class

    <SqliteFunction(Name:="Year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetYear : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d = ToDate(args(0))
            Return If(d Is Nothing, DBNull.Value, CObj(CLng(CDate(d).Year)))
        End Function
    End Class

    <SqliteFunction(Name:="Month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetMonth : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d = ToDate(args(0))
            Return If(d Is Nothing, DBNull.Value, CObj(CLng(CDate(d).Month)))
        End Function
    End Class

    <SqliteFunction(Name:="Day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetDay : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d = ToDate(args(0))
            Return If(d Is Nothing, DBNull.Value, CObj(CLng(CDate(d).Day)))
        End Function
    End Class

    <SqliteFunction(Name:="Now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class JetNow : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            ' The current time is returned as stored date text (yyyy-MM-dd HH:mm:ss) rather than
            ' the Date value Jet's Now gives. It compares and sorts against dates that ToDb writes
            ' in that same form.
            Return Date.Now.ToString(DateFormat, CultureInfo.InvariantCulture)
        End Function
    End Class

    <SqliteFunction(Name:="Space", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetSpace : Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Return New String(" "c, CInt(args(0)))
        End Function
    End Class

    <SqliteFunction(Name:="First", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetFirst : Inherits SqliteFunction
        Public Overrides Sub [Step](args() As Object, stepNumber As Integer, ByRef contextData As Object)
            If stepNumber = 1 Then contextData = args(0)
        End Sub
        Public Overrides Function Final(contextData As Object) As Object
            Return If(contextData, DBNull.Value)
        End Function
    End Class

    <SqliteFunction(Name:="Last", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetLast : Inherits SqliteFunction
        Public Overrides Sub [Step](args() As Object, stepNumber As Integer, ByRef contextData As Object)
            contextData = args(0)
        End Sub
        Public Overrides Function Final(contextData As Object) As Object
            Return If(contextData, DBNull.Value)
        End Function
    End Class

End Namespace
