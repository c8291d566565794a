' A stand-in for Microsoft SQL Server (not the real thing): splits a T-SQL batch into statements
' and rewrites the T-SQL forms the program uses into MariaDB's dialect.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

' A token: Kind w word, q quoted identifier, s string literal, n number, o operator, g (...) group.
Public Class Tok
    Public Kind As Char, Text As String, Kids As List(Of Tok)
    Sub New(kind As Char, text As String, Optional kids As List(Of Tok) = Nothing)
        Me.Kind = kind : Me.Text = text : Me.Kids = kids
    End Sub
    Function Up() As String
        Return If(Kind = "w"c, Text.ToUpperInvariant(), If(Kind = "o"c, Text, ""))
    End Function
End Class

' Kind: sql, if, begin, commit, rollback, use, set.
Public Class Stmt
    Public Kind As String, Toks As New List(Of Tok), Arg As String
    Public ThenS As List(Of Stmt), ElseS As List(Of Stmt)
End Class

Public Module TSql
    ReadOnly Starts As New HashSet(Of String) From {"INSERT", "UPDATE", "DELETE", "USE", "IF", "DECLARE", "EXEC", "EXECUTE", "BEGIN", "COMMIT", "ROLLBACK", "RETURN", "SELECT", "SET"}
    ReadOnly Seps As New HashSet(Of String) From {",", ";", "=", "<", ">", "<=", ">=", "<>", "!=", "!<", "!>", "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "CROSS", "FULL", "GROUP", "ORDER", "BY", "HAVING", "UNION", "ALL", "SET", "VALUES", "INTO", "WHEN", "THEN", "ELSE", "END", "CASE", "IS", "IN", "LIKE", "BETWEEN", "DISTINCT", "LIMIT", "ASC", "DESC", "EXISTS"}
    ReadOnly ListEnds As New HashSet(Of String) From {"FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "INTO", "EXCEPT", "INTERSECT", "LIMIT", ";"}

    ' ---- lexing -------------------------------------------------------------------------
    Function Lex(s As String) As List(Of Tok)
        Dim root As New List(Of Tok), stack As New Stack(Of List(Of Tok)), cur = root, i = 0
        While i < s.Length
            Dim c = s(i), j = i + 1
            If Char.IsWhiteSpace(c) Then
                i += 1 : Continue While
            ElseIf c = "-"c AndAlso j < s.Length AndAlso s(j) = "-"c Then
                While j < s.Length AndAlso s(j) <> vbLf : j += 1 : End While
            ElseIf c = "/"c AndAlso j < s.Length AndAlso s(j) = "*"c Then
                j = s.IndexOf("*/", j + 1) : j = If(j < 0, s.Length, j + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso j < s.Length AndAlso s(j) = "'"c) Then
                If c <> "'"c Then j += 1
                Dim sb As New StringBuilder
                While j < s.Length
                    If s(j) = "'"c Then
                        If j + 1 < s.Length AndAlso s(j + 1) = "'"c Then sb.Append("'"c) : j += 2 : Continue While
                        j += 1 : Exit While
                    End If
                    sb.Append(s(j)) : j += 1
                End While
                cur.Add(New Tok("s"c, sb.ToString()))
            ElseIf c = "["c OrElse c = """"c OrElse c = "`"c Then
                Dim close = If(c = "["c, "]"c, c), sb As New StringBuilder
                While j < s.Length
                    If s(j) = close Then
                        If j + 1 < s.Length AndAlso s(j + 1) = close Then sb.Append(close) : j += 2 : Continue While
                        j += 1 : Exit While
                    End If
                    sb.Append(s(j)) : j += 1
                End While
                cur.Add(New Tok("q"c, sb.ToString()))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".Contains(s(j))) : j += 1 : End While
                cur.Add(New Tok("w"c, s.Substring(i, j - i)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < s.Length AndAlso Char.IsDigit(s(j))) Then
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "."c OrElse
                        ((s(j) = "-"c OrElse s(j) = "+"c) AndAlso (s(j - 1) = "e"c OrElse s(j - 1) = "E"c) AndAlso Not s.Substring(i, 2).StartsWith("0x")))
                    j += 1
                End While
                cur.Add(New Tok("n"c, s.Substring(i, j - i)))
            ElseIf c = "("c Then
                Dim g As New Tok("g"c, "", New List(Of Tok))
                cur.Add(g) : stack.Push(cur) : cur = g.Kids
            ElseIf c = ")"c Then
                ' An unmatched ")" is silently dropped, and an unclosed "(" runs on to the end of
                ' the batch. SQL Server reports a syntax error in both cases.
                If stack.Count > 0 Then cur = stack.Pop()
            Else
                If j < s.Length AndAlso {"<=", ">=", "<>", "!=", "!<", "!>", "||"}.Contains(s.Substring(i, 2)) Then j += 1
                cur.Add(New Tok("o"c, s.Substring(i, j - i)))
            End If
            i = j
        End While
        Return root
    End Function

    ' ---- statements ---------------------------------------------------------------------
    Function Parse(sql As String) As List(Of Stmt)
        Dim t = Lex(sql), i = 0
        Return Block(t, i, False)
    End Function

    Function At(t As List(Of Tok), i As Integer) As String
        Return If(i < t.Count, t(i).Up(), "")
    End Function

    Function Block(t As List(Of Tok), ByRef i As Integer, inBlock As Boolean) As List(Of Stmt)
        Dim res As New List(Of Stmt)
        While i < t.Count
            Dim k = At(t, i)
            If k = ";" Then i += 1 : Continue While
            If inBlock AndAlso k = "END" Then i += 1 : Exit While
            If inBlock AndAlso k = "ELSE" Then Exit While
            res.Add(One(t, i, inBlock))
        End While
        Return res
    End Function

    Function One(t As List(Of Tok), ByRef i As Integer, inBlock As Boolean) As Stmt
        Dim k = At(t, i), s As New Stmt With {.Kind = "sql"}
        Dim tranWord = Function(x As String) x = "TRAN" OrElse x = "TRANSACTION" OrElse x = "WORK"
        If k = "IF" Then
            s.Kind = "if" : i += 1
            While i < t.Count AndAlso Not Starts.Contains(At(t, i)) : s.Toks.Add(t(i)) : i += 1 : End While
            s.ThenS = Branch(t, i)
            If At(t, i) = "ELSE" Then i += 1 : s.ElseS = Branch(t, i)
        ElseIf (k = "BEGIN" AndAlso tranWord(At(t, i + 1))) OrElse k = "COMMIT" OrElse k = "ROLLBACK" Then
            s.Kind = k.ToLowerInvariant() : i += 1
            If tranWord(At(t, i)) Then i += 1
            If i < t.Count AndAlso t(i).Kind <> "o"c AndAlso Not Starts.Contains(At(t, i)) AndAlso At(t, i) <> "END" AndAlso At(t, i) <> "ELSE" Then i += 1
        ElseIf k = "USE" Then
            s.Kind = "use" : s.Arg = t(i + 1).Text : i += 2
        ElseIf k = "SET" AndAlso i + 1 < t.Count AndAlso t(i + 1).Kind = "w"c AndAlso Not t(i + 1).Text.StartsWith("@") AndAlso At(t, i + 2) <> "=" Then
            s.Kind = "set" : s.Arg = At(t, i + 1) & " " & At(t, i + 2) : i += 2
            ' Everything after the option name and its value is skipped up to the next statement.
            ' A SET that lists several options only records the first one.
            While i < t.Count AndAlso At(t, i) <> ";" AndAlso Not Starts.Contains(At(t, i)) : i += 1 : End While
        Else
            Dim caseDepth = 0, sawSelect = False, sawValues = False
            Do
                s.Toks.Add(t(i)) : i += 1
                If i >= t.Count Then Exit Do
                Dim n = At(t, i), prev = At(t, i - 1)
                If n = ";" Then Exit Do
                If n = "CASE" Then caseDepth += 1
                If n = "END" Then
                    If caseDepth > 0 Then caseDepth -= 1 : Continue Do
                    If inBlock Then Exit Do
                End If
                If n = "ELSE" AndAlso caseDepth = 0 AndAlso inBlock Then Exit Do
                If n = "VALUES" Then sawValues = True
                If n = "SELECT" Then
                    If prev = "UNION" OrElse prev = "ALL" OrElse prev = "EXCEPT" OrElse prev = "INTERSECT" Then Continue Do
                    If k = "INSERT" AndAlso Not sawSelect AndAlso Not sawValues Then sawSelect = True : Continue Do
                End If
                If n = "SET" AndAlso k = "UPDATE" Then Continue Do
                ' Statements are split on ";" and on leading keywords only. GO and keywords
                ' missing from Starts do not start a new statement.
                If Starts.Contains(n) Then Exit Do
            Loop
        End If
        Return s
    End Function

    Function Branch(t As List(Of Tok), ByRef i As Integer) As List(Of Stmt)
        If At(t, i) = "BEGIN" Then i += 1 : Return Block(t, i, True)
        Return New List(Of Stmt) From {One(t, i, False)}
    End Function

    ' ---- translation --------------------------------------------------------------------
    ' Rewrites tokens of one statement; prm holds parameter values by lower-case name (with @);
    ' cols lists a table's insertable columns for INSERT without a column list.
    Function Translate(toks As List(Of Tok), prm As Dictionary(Of String, Object), cols As Func(Of String, String, List(Of String))) As String
        Dim l = Fix(toks, prm)
        If At(l, 0) = "INSERT" Then
            Dim j = If(At(l, 1) = "INTO", 2, 1), names As New List(Of String)
            While j < l.Count AndAlso (l(j).Kind = "w"c OrElse l(j).Kind = "q"c OrElse At(l, j) = ".") AndAlso At(l, j) <> "VALUES" AndAlso At(l, j) <> "SELECT"
                If l(j).Kind <> "o"c Then names.Add(l(j).Text)
                j += 1
            End While
            If names.Count > 0 AndAlso (At(l, j) = "VALUES" OrElse At(l, j) = "SELECT") Then
                Dim c = cols(If(names.Count > 1, names(names.Count - 2), Nothing), names.Last())
                If c.Count > 0 Then
                    Dim g As New Tok("g"c, "", New List(Of Tok))
                    For Each n In c
                        If g.Kids.Count > 0 Then g.Kids.Add(New Tok("o"c, ","))
                        g.Kids.Add(New Tok("q"c, n))
                    Next
                    l.Insert(j, g)
                End If
            End If
        End If
        Return Render(l)
    End Function

    Function Fix(src As List(Of Tok), prm As Dictionary(Of String, Object)) As List(Of Tok)
        Dim l As New List(Of Tok)
        For Each t In src
            If t.Kind = "g"c Then
                l.Add(New Tok("g"c, "", Fix(t.Kids, prm)))
            ElseIf t.Kind = "w"c AndAlso prm IsNot Nothing AndAlso prm.ContainsKey(t.Text.ToLowerInvariant()) Then
                l.Add(Literal(prm(t.Text.ToLowerInvariant())))
            ElseIf t.Kind = "w"c AndAlso t.Up() = "@@IDENTITY" Then
                l.Add(New Tok("w"c, "LAST_INSERT_ID")) : l.Add(New Tok("g"c, "", New List(Of Tok)))
            ElseIf t.Kind = "s"c Then
                l.Add(FixString(t.Text))
            Else
                l.Add(t)
            End If
        Next
        ' dbo. and empty schema parts of two- and three-part names
        For j = l.Count - 2 To 0 Step -1
            If j + 1 < l.Count AndAlso l(j + 1).Up() = "." AndAlso (l(j).Kind = "w"c OrElse l(j).Kind = "q"c) AndAlso l(j).Text.ToLowerInvariant() = "dbo" Then
                l.RemoveRange(j, 2)
            ElseIf j + 1 < l.Count AndAlso l(j).Up() = "." AndAlso l(j + 1).Up() = "." Then
                l.RemoveAt(j)
            End If
        Next
        ' INFORMATION_SCHEMA.TABLES/COLUMNS list the current database only, as in SQL Server
        For j = l.Count - 3 To 0 Step -1
            If l(j).Text.ToUpperInvariant() = "INFORMATION_SCHEMA" AndAlso l(j + 1).Up() = "." AndAlso {"TABLES", "COLUMNS"}.Contains(l(j + 2).Text.ToUpperInvariant()) Then
                Dim name = l(j + 2).Text, q = Lex("(SELECT * FROM information_schema." & name & " WHERE TABLE_SCHEMA = DATABASE())")(0)
                l.RemoveRange(j, 3) : l.Insert(j, q)
                If j + 1 >= l.Count OrElse Seps.Contains(l(j + 1).Up()) Then l.InsertRange(j + 1, {New Tok("w"c, "AS"), New Tok("q"c, name)})
            End If
        Next
        ' functions
        For j = 0 To l.Count - 2
            If l(j + 1).Kind <> "g"c OrElse l(j).Kind <> "w"c Then Continue For
            Dim g = l(j + 1).Kids
            Select Case l(j).Up()
                Case "ISNULL" : l(j).Text = "IFNULL"
                Case "SCOPE_IDENTITY" : l(j).Text = "LAST_INSERT_ID"
                Case "DATEDIFF"
                    l(j).Text = "TIMESTAMPDIFF"
                    Dim u = At(g, 0)
                    ' DATEDIFF becomes TIMESTAMPDIFF, which counts whole units elapsed rather than
                    ' boundaries crossed. For example, 23:59 to 00:01 the next day gives 0 days
                    ' here but 1 in SQL Server. Unit names missing from the list pass through
                    ' unchanged.
                    Dim m = If({"S", "SS", "SECOND"}.Contains(u), "SECOND", If({"MI", "N", "MINUTE"}.Contains(u), "MINUTE", If({"HH", "HOUR"}.Contains(u), "HOUR",
                            If({"D", "DD", "DAY"}.Contains(u), "DAY", If({"M", "MM", "MONTH"}.Contains(u), "MONTH", If({"YY", "YYYY", "YEAR"}.Contains(u), "YEAR", u))))))
                    If g.Count > 0 Then g(0) = New Tok("w"c, m)
                Case "CAST"
                    Dim a = g.FindIndex(Function(x) x.Up() = "AS")
                    If a >= 0 AndAlso a + 1 < g.Count Then
                        Dim ty = At(g, a + 1)
                        Dim nt = If({"NVARCHAR", "VARCHAR", "NCHAR", "CHAR", "TEXT", "NTEXT"}.Contains(ty), "CHAR",
                                 If({"INT", "INTEGER", "SMALLINT", "TINYINT", "BIGINT"}.Contains(ty), "SIGNED",
                                 If({"FLOAT", "REAL"}.Contains(ty), "DOUBLE", If(ty = "SMALLDATETIME", "DATETIME", Nothing))))
                        If nt IsNot Nothing Then
                            g(a + 1) = New Tok("w"c, nt)
                            If nt <> "CHAR" OrElse (a + 2 < g.Count AndAlso g(a + 2).Kind = "g"c AndAlso At(g(a + 2).Kids, 0) = "MAX") Then
                                If a + 2 < g.Count AndAlso g(a + 2).Kind = "g"c Then g.RemoveAt(a + 2)
                            End If
                        End If
                    End If
            End Select
        Next
        SelectLists(l)
        Return Concat(l)
    End Function

    ' 'True'/'False' into bit, culture-formatted dates to ISO.
    Function FixString(s As String) As Tok
        ' Every literal 'true' or 'false' becomes a number, even where it is compared with a text
        ' column. SQL Server keeps it as a string unless it is converted to bit.
        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return New Tok("n"c, "1")
        If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return New Tok("n"c, "0")
        Dim m = Regex.Match(s, "^\s*(\d{1,2})/(\d{1,2})/(\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2}))?(?:\.(\d+))?\s*([AaPp][Mm])?)?\s*$")
        If m.Success Then
            Dim mo = CInt(m.Groups(1).Value), d = CInt(m.Groups(2).Value), h = If(m.Groups(4).Success, CInt(m.Groups(4).Value), 0)
            ' Month and day order is guessed: the first two numbers are taken as month then day,
            ' and swapped only when the first is over 12. SQL Server follows its DATEFORMAT
            ' setting instead.
            If mo > 12 Then Dim x = mo : mo = d : d = x
            If m.Groups(8).Success Then h = (h Mod 12) + If(m.Groups(8).Value.ToUpperInvariant() = "PM", 12, 0)
            Return New Tok("s"c, String.Format("{0}-{1:00}-{2:00} {3:00}:{4}:{5}{6}", m.Groups(3).Value, mo, d, h,
                If(m.Groups(5).Success, m.Groups(5).Value, "00"), If(m.Groups(6).Success, m.Groups(6).Value, "00"),
                If(m.Groups(7).Success, "." & m.Groups(7).Value, "")))
        End If
        Return New Tok("s"c, s)
    End Function

    Function Literal(v As Object) As Tok
        Dim ci = CultureInfo.InvariantCulture
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return New Tok("w"c, "NULL")
        If TypeOf v Is Boolean Then Return New Tok("n"c, If(CBool(v), "1", "0"))
        If TypeOf v Is Single OrElse TypeOf v Is Double Then
            Dim r = CDbl(v).ToString("R", ci)
            Return New Tok("n"c, If(r.Contains("E") OrElse r.Contains("N") OrElse r.Contains("I"), r, r & "E0"))
        End If
        If TypeOf v Is Byte() Then Return New Tok("n"c, "0x" & Convert.ToHexString(v))
        If TypeOf v Is String OrElse TypeOf v Is DateTime OrElse TypeOf v Is Guid Then Return FixString(TdsType.Str(v))
        Return New Tok("n"c, Convert.ToString(v, ci))
    End Function

    ' TOP n -> LIMIT n, [alias] = expr -> expr AS alias, in every SELECT of this level.
    Sub SelectLists(l As List(Of Tok))
        For j = 0 To l.Count - 1
            If l(j).Up() <> "SELECT" Then Continue For
            Dim k = j + 1
            If At(l, k) = "DISTINCT" OrElse At(l, k) = "ALL" Then k += 1
            ' Only TOP followed by a number or a bracketed expression is handled. PERCENT and WITH
            ' TIES are not handled.
            If At(l, k) = "TOP" AndAlso k + 1 < l.Count Then
                Dim n = l(k + 1)
                l.RemoveRange(k, 2)
                Dim e = k
                While e < l.Count AndAlso Not {"UNION", "EXCEPT", "INTERSECT", ";"}.Contains(At(l, e)) : e += 1 : End While
                l.Insert(e, New Tok("w"c, "LIMIT"))
                l.Insert(e + 1, If(n.Kind = "g"c, New Tok("n"c, Render(n.Kids)), n))
            End If
            Dim itemStart = k
            For e = k To l.Count
                If e < l.Count AndAlso Not ListEnds.Contains(At(l, e)) AndAlso At(l, e) <> "," Then Continue For
                If e - itemStart >= 3 AndAlso (l(itemStart).Kind = "q"c OrElse (l(itemStart).Kind = "w"c AndAlso Not l(itemStart).Text.StartsWith("@"))) AndAlso At(l, itemStart + 1) = "=" Then
                    Dim al = l(itemStart)
                    l.RemoveRange(itemStart, 2)
                    l.Insert(e - 2, New Tok("w"c, "AS")) : l.Insert(e - 1, al)
                End If
                If e >= l.Count OrElse ListEnds.Contains(At(l, e)) Then Exit For
                itemStart = e + 1
            Next
        Next
    End Sub

    ' a + 'x' + b -> CONCAT(a, 'x', b) where an operand is a string literal or a CAST to CHAR.
    Function Concat(l As List(Of Tok)) As List(Of Tok)
        Dim res As New List(Of Tok), seg As New List(Of Tok)
        For j = 0 To l.Count
            If j < l.Count AndAlso Not Seps.Contains(l(j).Up()) Then seg.Add(l(j)) : Continue For
            Dim parts As New List(Of List(Of Tok)) From {New List(Of Tok)}
            For Each t In seg
                If t.Up() = "+" Then parts.Add(New List(Of Tok)) Else parts.Last().Add(t)
            Next
            If parts.Count > 1 AndAlso parts.All(Function(p) p.Count > 0) AndAlso parts.Any(AddressOf Stringy) Then
                Dim g As New Tok("g"c, "", New List(Of Tok))
                For Each p In parts
                    If g.Kids.Count > 0 Then g.Kids.Add(New Tok("o"c, ","))
                    g.Kids.AddRange(p)
                Next
                res.Add(New Tok("w"c, "CONCAT")) : res.Add(g)
            Else
                res.AddRange(seg)
            End If
            seg.Clear()
            If j < l.Count Then res.Add(l(j))
        Next
        Return res
    End Function

    Function Stringy(p As List(Of Tok)) As Boolean
        If p.Count = 1 Then Return p(0).Kind = "s"c
        If p.Count = 2 AndAlso p(1).Kind = "g"c Then
            If p(0).Up() = "CONCAT" Then Return True
            If p(0).Up() = "CAST" Then Return p(1).Kids.Any(Function(x) x.Up() = "CHAR")
        End If
        Return False
    End Function

    Function Render(l As List(Of Tok)) As String
        Dim sb As New StringBuilder
        For j = 0 To l.Count - 1
            Dim t = l(j)
            If j > 0 AndAlso t.Up() <> "." AndAlso l(j - 1).Up() <> "." AndAlso Not (t.Kind = "g"c AndAlso (l(j - 1).Kind = "w"c OrElse l(j - 1).Kind = "q"c)) Then sb.Append(" "c)
            Select Case t.Kind
                Case "q"c : sb.Append("`"c).Append(t.Text.Replace("`", "``")).Append("`"c)
                Case "s"c : sb.Append("'"c).Append(t.Text.Replace("'", "''")).Append("'"c)
                Case "g"c : sb.Append("("c).Append(Render(t.Kids)).Append(")"c)
                Case Else : sb.Append(t.Text)
            End Select
        Next
        Return sb.ToString()
    End Function
End Module
