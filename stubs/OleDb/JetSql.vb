' Stand-in for the Jet database engine's SQL dialect: rewrites the Jet SQL that the program sends
' into SQL that SQLite reads the same way, and works out the column names Jet gives to the
' duplicated columns of SELECT * over several tables ("alias.column").
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetSql

        Private Const Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        Private Sub New()
        End Sub

#Region " 字句の走査 "

        ''' <summary>文字列リテラルと [名前] の中身を '_' で覆った写し(位置は元の文字列と同じ)</summary>
        Friend Shared Function Mask(ByVal s As String) As String
            Dim b As New StringBuilder(s)
            Dim i As Integer = 0
            While i < s.Length
                Dim c As Char = s(i)
                If c = "'"c OrElse c = """"c OrElse c = "["c Then
                    Dim e As Integer = SkipQuoted(s, i)
                    For j As Integer = i + 1 To Math.Min(e, s.Length) - 2
                        b(j) = "_"c
                    Next
                    i = e
                Else
                    i += 1
                End If
            End While
            Return b.ToString()
        End Function

        Private Shared Function SkipQuoted(ByVal s As String, ByVal i As Integer) As Integer
            Dim closer As Char = If(s(i) = "["c, "]"c, s(i))
            Dim j As Integer = i + 1
            While j < s.Length
                If s(j) = closer Then
                    If closer <> "]"c AndAlso j + 1 < s.Length AndAlso s(j + 1) = closer Then
                        j += 2
                        Continue While
                    End If
                    Return j + 1
                End If
                j += 1
            End While
            Return s.Length
        End Function

        ''' <summary>(の位置から対応する)の位置(覆った文字列で)</summary>
        Private Shared Function MatchParen(ByVal m As String, ByVal open As Integer) As Integer
            Dim depth As Integer = 0
            For i As Integer = open To m.Length - 1
                If m(i) = "("c Then
                    depth += 1
                ElseIf m(i) = ")"c Then
                    depth -= 1
                    If depth = 0 Then Return i
                End If
            Next
            Return -1
        End Function

        ''' <summary>)の位置から対応する(の位置</summary>
        Private Shared Function MatchParenBack(ByVal m As String, ByVal close As Integer) As Integer
            Dim depth As Integer = 0
            For i As Integer = close To 0 Step -1
                If m(i) = ")"c Then
                    depth += 1
                ElseIf m(i) = "("c Then
                    depth -= 1
                    If depth = 0 Then Return i
                End If
            Next
            Return -1
        End Function

        ''' <summary>括弧の外(深さ0)にある一致だけを返す</summary>
        Private Shared Function TopLevel(ByVal m As String, ByVal pattern As String, ByVal start As Integer) As List(Of Match)
            Dim depth(m.Length) As Integer
            Dim d As Integer = 0
            For i As Integer = 0 To m.Length - 1
                If m(i) = "("c Then d += 1
                depth(i) = d
                If m(i) = ")"c Then d -= 1
            Next
            Dim result As New List(Of Match)
            For Each x As Match In Regex.Matches(m, pattern, Opt)
                If x.Index >= start AndAlso depth(x.Index) = 0 Then
                    result.Add(x)
                End If
            Next
            Return result
        End Function

        ''' <summary>深さ0のカンマで区切る</summary>
        Friend Shared Function SplitTop(ByVal s As String) As List(Of String)
            Dim m As String = Mask(s)
            Dim parts As New List(Of String)
            Dim depth As Integer = 0
            Dim last As Integer = 0
            For i As Integer = 0 To m.Length - 1
                Select Case m(i)
                    Case "("c : depth += 1
                    Case ")"c : depth -= 1
                    Case ","c
                        If depth = 0 Then
                            parts.Add(s.Substring(last, i - last))
                            last = i + 1
                        End If
                End Select
            Next
            parts.Add(s.Substring(last))
            Return parts
        End Function

        ''' <summary>?(パラメータ)の数</summary>
        Friend Shared Function CountParameters(ByVal sql As String) As Integer
            Dim n As Integer = 0
            For Each c As Char In Mask(sql)
                If c = "?"c Then n += 1
            Next
            Return n
        End Function

#End Region

#Region " 変換 "

        ''' <summary>1文のJet SQLをSQLiteのSQLにする</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim s As String = RewriteFunctions(sql)
            s = RewriteAmpersand(s)
            s = RewritePlus(s)
            s = RewriteJoins(s)
            Return s
        End Function

        ' IsNull(x) -> (x IS NULL), MID -> substr, LEFT(s,n) -> substr(s,1,n), RIGHT(s,n) -> substr(s,-n)
        Private Shared Function RewriteFunctions(ByVal sql As String) As String
            Dim s As String = sql
            Do
                Dim m As String = Mask(s)
                Dim found As MatchCollection = Regex.Matches(m, "(?<![\w.])(IsNull|MID|LEFT|RIGHT)\s*\(", Opt)
                If found.Count = 0 Then Return s
                Dim fn As Match = found(found.Count - 1)
                Dim open As Integer = fn.Index + fn.Length - 1
                Dim close As Integer = MatchParen(m, open)
                If close < 0 Then Return s
                Dim args As List(Of String) = SplitTop(s.Substring(open + 1, close - open - 1))
                Dim replacement As String
                Select Case fn.Groups(1).Value.ToUpperInvariant()
                    Case "ISNULL"
                        ' Jet gives True as -1, but SQLite's IS NULL gives 1, so a test such as
                        ' IsNull(x) = -1 is false here for every row, null or not.
                        replacement = "((" & args(0).Trim() & ") IS NULL)"
                    Case "MID"
                        replacement = "substr(" & String.Join(",", args) & ")"
                    Case "LEFT"
                        replacement = "substr(" & args(0) & ", 1, " & args(1) & ")"
                    Case Else
                        ' Right(s, 0) is empty: with no parameter in n the length is given too.
                        If CountParameters(args(1)) = 0 Then
                            replacement = "substr(" & args(0) & ", -(" & args(1) & "), " & args(1) & ")"
                        Else
                            ' When n is a parameter, a value of 0 turns into substr(s, 0), which
                            ' SQLite reads as the whole string; Jet's Right(s, 0) gives an empty
                            ' string.
                            replacement = "substr(" & args(0) & ", -(" & args(1) & "))"
                        End If
                End Select
                s = s.Substring(0, fn.Index) & replacement & s.Substring(close + 1)
            Loop
        End Function

        ' a & b -> ifnull(a,'') || ifnull(b,'')  (SQLite's & is a bitwise AND; Jet's & treats Null as "")
        Private Shared Function RewriteAmpersand(ByVal sql As String) As String
            Dim s As String = sql
            Do
                Dim m As String = Mask(s)
                Dim amp As Integer = m.IndexOf("&"c)
                If amp < 0 Then Return s
                Dim leftStart As Integer = OperandStart(s, m, amp - 1)
                Dim rightEnd As Integer = OperandEnd(s, m, amp + 1)
                If leftStart < 0 OrElse rightEnd < 0 Then Return s
                Dim left As String = s.Substring(leftStart, amp - leftStart).Trim()
                Dim right As String = s.Substring(amp + 1, rightEnd - amp - 1).Trim()
                s = s.Substring(0, leftStart) & "ifnull(" & left & ",'') || ifnull(" & right & ",'')" & s.Substring(rightEnd)
            Loop
        End Function

        Private Shared Function IsNameChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c
        End Function

        Private Shared Function OperandStart(ByVal s As String, ByVal m As String, ByVal from As Integer) As Integer
            Dim i As Integer = from
            While i >= 0 AndAlso Char.IsWhiteSpace(m(i))
                i -= 1
            End While
            If i < 0 Then Return -1
            If m(i) = ")"c Then
                i = MatchParenBack(m, i)
                If i < 0 Then Return -1
                While i > 0 AndAlso IsNameChar(m(i - 1))
                    i -= 1
                End While
                Return i
            End If
            If m(i) = "'"c OrElse m(i) = "]"c OrElse m(i) = """"c Then
                Dim opener As Char = If(m(i) = "]"c, "["c, m(i))
                i -= 1
                While i >= 0 AndAlso m(i) <> opener
                    i -= 1
                End While
                Return i
            End If
            While i > 0 AndAlso IsNameChar(m(i - 1))
                i -= 1
            End While
            Return If(IsNameChar(m(i)), i, -1)
        End Function

        Private Shared Function OperandEnd(ByVal s As String, ByVal m As String, ByVal from As Integer) As Integer
            Dim i As Integer = from
            While i < m.Length AndAlso Char.IsWhiteSpace(m(i))
                i += 1
            End While
            If i >= m.Length Then Return -1
            If m(i) = "("c Then
                Dim close As Integer = MatchParen(m, i)
                Return If(close < 0, -1, close + 1)
            End If
            If m(i) = "'"c OrElse m(i) = "["c OrElse m(i) = """"c Then
                Return SkipQuoted(s, i)
            End If
            Dim start As Integer = i
            While i < m.Length AndAlso IsNameChar(m(i))
                i += 1
            End While
            If i = start Then Return -1
            Dim j As Integer = i
            While j < m.Length AndAlso Char.IsWhiteSpace(m(j))
                j += 1
            End While
            If j < m.Length AndAlso m(j) = "("c Then
                Dim close As Integer = MatchParen(m, j)
                Return If(close < 0, -1, close + 1)
            End If
            Return i
        End Function

        ' 'lit' + x, x + 'lit' -> ||  (SQLite's + adds numbers; Jet's + joins text)
        Private Shared Function RewritePlus(ByVal sql As String) As String
            Dim s As String = sql
            Dim m As String = Mask(s)
            For i As Integer = m.Length - 1 To 0 Step -1
                If m(i) <> "+"c Then Continue For
                Dim l As Integer = i - 1
                While l >= 0 AndAlso Char.IsWhiteSpace(m(l))
                    l -= 1
                End While
                Dim r As Integer = i + 1
                While r < m.Length AndAlso Char.IsWhiteSpace(m(r))
                    r += 1
                End While
                If (l >= 0 AndAlso m(l) = "'"c) OrElse (r < m.Length AndAlso m(r) = "'"c) Then
                    ' Only a + with a quoted literal on one side or the other becomes ||. A +
                    ' between two text columns or parameters stays SQLite's numeric addition,
                    ' while Jet joins the two texts.
                    s = s.Substring(0, i) & "||" & s.Substring(i + 1)
                End If
            Next
            Return s
        End Function

        ' FROM A a, B b, a INNER JOIN b ON (...), a LEFT JOIN c ON (...)
        '   -> FROM A AS a INNER JOIN B AS b ON (...) LEFT JOIN C AS c ON (...)
        ' Jet reads the aliases named again after the comma list as the join of those sources.
        Private Shared Function RewriteJoins(ByVal sql As String) As String
            Dim s As String = sql
            ' the sub-queries first
            Dim m As String = Mask(s)
            Dim i As Integer = m.Length - 1
            While i >= 0
                If m(i) = ")"c Then
                    Dim open As Integer = MatchParenBack(m, i)
                    If open < 0 Then Exit While
                    If Regex.IsMatch(m.Substring(open + 1), "^\s*SELECT\b", Opt) Then
                        Dim inner As String = RewriteJoins(s.Substring(open + 1, i - open - 1))
                        s = s.Substring(0, open + 1) & inner & s.Substring(i)
                        i = open - 1
                    Else
                        i -= 1
                    End If
                Else
                    i -= 1
                End If
            End While
            ' then each FROM clause of this level
            m = Mask(s)
            Dim froms As List(Of Match) = TopLevel(m, "\bFROM\b", 0)
            For k As Integer = froms.Count - 1 To 0 Step -1
                Dim st As Integer = froms(k).Index + froms(k).Length
                Dim en As Integer = ClauseEnd(m, st)
                Dim clause As String = s.Substring(st, en - st)
                Dim rewritten As String = RewriteFrom(clause)
                If rewritten IsNot Nothing Then
                    s = s.Substring(0, st) & rewritten & s.Substring(en)
                    m = Mask(s)
                End If
            Next
            Return s
        End Function

        ''' <summary>FROM句の終わり(深さ0のWHERE/GROUP BY/ORDER BY/HAVING/UNION/LIMITか文の終わり)</summary>
        Private Shared Function ClauseEnd(ByVal m As String, ByVal start As Integer) As Integer
            Dim ends As List(Of Match) = TopLevel(m, "\b(WHERE|GROUP\s+BY|ORDER\s+BY|HAVING|UNION|LIMIT)\b", start)
            If ends.Count = 0 Then Return m.Length
            Return ends(0).Index
        End Function

        Private Shared ReadOnly SourceItem As New Regex("^\s*(?<src>\(.*\)|[\w\[\]]+)(?:\s+(?:AS\s+)?(?<al>\w+))?\s*$", Opt)
        Private Shared ReadOnly AliasJoin As New Regex("^\s*(?<a>\w+)\s+(?<kind>INNER|LEFT(?:\s+OUTER)?|RIGHT(?:\s+OUTER)?)\s+JOIN\s+(?<b>\w+)\s+ON\b(?<on>.*)$", Opt)

        ''' <summary>別名を並べ直した結合を1つの結合の連なりにする。当てはまらなければNothing</summary>
        Private Shared Function RewriteFrom(ByVal clause As String) As String
            Dim sources As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim order As New List(Of String)
            Dim joins As New List(Of Match)
            For Each item As String In SplitTop(clause)
                Dim j As Match = AliasJoin.Match(item)
                If j.Success Then
                    joins.Add(j)
                    Continue For
                End If
                Dim src As Match = SourceItem.Match(item)
                If Not src.Success OrElse TopLevel(Mask(item), "\bJOIN\b", 0).Count > 0 Then Return Nothing
                Dim name As String = If(src.Groups("al").Success, src.Groups("al").Value, src.Groups("src").Value)
                If sources.ContainsKey(name) Then Return Nothing
                sources.Add(name, src.Groups("src").Value & " AS " & name)
                order.Add(name)
            Next
            If joins.Count = 0 Then Return Nothing
            Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim chain As New StringBuilder
            For Each j As Match In joins
                Dim a As String = j.Groups("a").Value
                Dim b As String = j.Groups("b").Value
                If Not sources.ContainsKey(a) OrElse Not sources.ContainsKey(b) Then Return Nothing
                If chain.Length = 0 Then
                    chain.Append(sources(a))
                    used.Add(a)
                End If
                If Not used.Contains(a) OrElse used.Contains(b) Then Return Nothing
                chain.Append(" ").Append(Regex.Replace(j.Groups("kind").Value.ToUpperInvariant(), "\s+", " "))
                chain.Append(" JOIN ").Append(sources(b)).Append(" ON").Append(j.Groups("on").Value.TrimEnd())
                used.Add(b)
            Next
            For Each name As String In order
                If Not used.Contains(name) Then chain.Append(", ").Append(sources(name))
            Next
            Return " " & chain.ToString() & " "
        End Function

#End Region

#Region " 特別な文 "

        Private Shared ReadOnly SelectInto As New Regex("^\s*SELECT\s+(?<list>.+?)\s+INTO\s+(?<new>[\w\[\]]+)\s+FROM\s+(?<rest>.*)$", Opt)
        Private Shared ReadOnly SingleTableRest As New Regex("^\s*(?<src>[\w\[\]]+)(?:\s+WHERE\b.*)?\s*$", Opt)
        Private Shared ReadOnly AddPrimaryKey As New Regex("^\s*ALTER\s+TABLE\s+(?<t>[\w\[\]]+)\s+ADD\s+(?:CONSTRAINT\s+[\w\[\]]+\s+)?PRIMARY\s+KEY\s*\((?<cols>[^)]*)\)\s*;?\s*$", Opt)

        ''' <summary>SELECT ... INTO new FROM rest を分ける。当てはまらなければFalse</summary>
        Friend Shared Function IsSelectInto(ByVal sql As String, ByRef list As String, ByRef newTable As String, ByRef rest As String, ByRef sourceTable As String) As Boolean
            Dim m As Match = SelectInto.Match(Mask(sql))
            If Not m.Success Then Return False
            list = sql.Substring(m.Groups("list").Index, m.Groups("list").Length)
            newTable = sql.Substring(m.Groups("new").Index, m.Groups("new").Length)
            rest = sql.Substring(m.Groups("rest").Index)
            Dim oneTable As Match = SingleTableRest.Match(Mask(rest))
            sourceTable = If(oneTable.Success AndAlso list.Trim() = "*", rest.Substring(oneTable.Groups("src").Index, oneTable.Groups("src").Length), Nothing)
            Return True
        End Function

        ''' <summary>ALTER TABLE t ADD PRIMARY KEY (cols) を一意インデックスの作成にする。当てはまらなければNothing</summary>
        Friend Shared Function TranslateAddPrimaryKey(ByVal sql As String) As String
            Dim m As Match = AddPrimaryKey.Match(sql)
            If Not m.Success Then Return Nothing
            Dim table As String = m.Groups("t").Value.Trim("["c, "]"c)
            ' A unique index rejects duplicate keys as Jet's primary key does, but SQLite lets its
            ' key columns hold Null, and more than one row may hold it. Jet's primary key allows
            ' no Null at all.
            Return "CREATE UNIQUE INDEX IF NOT EXISTS [PK_" & table & "] ON [" & table & "] (" & m.Groups("cols").Value & ")"
        End Function

        ''' <summary>CREATE TABLE文の表名を付け替える</summary>
        Friend Shared Function RenameCreateTable(ByVal ddl As String, ByVal newTable As String) As String
            Return Regex.Replace(ddl, "^\s*CREATE\s+TABLE\s+(""[^""]*""|\[[^\]]*\]|'[^']*'|\w+)", "CREATE TABLE " & newTable, Opt)
        End Function

        ''' <summary>文の最初の語(大文字)</summary>
        Friend Shared Function FirstWord(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "^[\s(]*(\w+)", Opt)
            Return If(m.Success, m.Groups(1).Value.ToUpperInvariant(), String.Empty)
        End Function

#End Region

#Region " 列名 "

        ''' <summary>
        ''' SELECT文の出力列ごとに、その列の元(FROM句の別名か表名)を返す。分からない列はNothing。
        ''' 選択リストが分からなければNothingを返す。
        ''' </summary>
        ''' <param name="columnCount">表の列数を返す関数</param>
        Friend Shared Function ColumnOwners(ByVal sql As String, ByVal columnCount As Func(Of String, Integer)) As List(Of String)
            Dim m As String = Mask(sql)
            Dim sel As Match = Regex.Match(m, "^\s*SELECT\s+(?:(?:DISTINCT|ALL)\s+)?", Opt)
            If Not sel.Success Then Return Nothing
            Dim froms As List(Of Match) = TopLevel(m, "\bFROM\b", sel.Length)
            If froms.Count = 0 Then Return Nothing
            Dim list As String = sql.Substring(sel.Length, froms(0).Index - sel.Length)
            Dim st As Integer = froms(0).Index + froms(0).Length
            Dim clause As String = sql.Substring(st, ClauseEnd(m, st) - st)

            ' sources of the FROM clause, in order
            Dim names As New List(Of String)
            Dim counts As New List(Of Integer)
            For Each item As String In SplitTop(clause)
                Dim im As String = Mask(item)
                Dim cuts As New List(Of Integer) From {0}
                For Each j As Match In TopLevel(im, "\b(?:(?:INNER|CROSS|LEFT(?:\s+OUTER)?|RIGHT(?:\s+OUTER)?|FULL(?:\s+OUTER)?)\s+)?JOIN\b", 0)
                    cuts.Add(j.Index)
                    cuts.Add(j.Index + j.Length)
                Next
                cuts.Add(item.Length)
                For c As Integer = 0 To cuts.Count - 1 Step 2
                    Dim piece As String = item.Substring(cuts(c), cuts(c + 1) - cuts(c))
                    Dim ons As List(Of Match) = TopLevel(Mask(piece), "\bON\b", 0)
                    If ons.Count > 0 Then piece = piece.Substring(0, ons(0).Index)
                    Dim src As Match = SourceItem.Match(piece)
                    If Not src.Success Then Return Nothing
                    Dim source As String = src.Groups("src").Value
                    names.Add(If(src.Groups("al").Success, src.Groups("al").Value, source.Trim("["c, "]"c)))
                    Dim n As Integer
                    If source.StartsWith("(") Then
                        Dim inner As List(Of String) = ColumnOwners(source.Substring(1, source.Length - 2), columnCount)
                        n = If(inner Is Nothing, -1, inner.Count)
                    Else
                        n = columnCount(source.Trim("["c, "]"c))
                    End If
                    If n < 0 Then Return Nothing
                    counts.Add(n)
                Next
            Next

            Dim owners As New List(Of String)
            For Each item As String In SplitTop(list)
                Dim t As String = item.Trim()
                If t = "*" Then
                    For k As Integer = 0 To names.Count - 1
                        For c As Integer = 1 To counts(k)
                            owners.Add(names(k))
                        Next
                    Next
                    Continue For
                End If
                Dim star As Match = Regex.Match(t, "^(\w+)\.\*$")
                If star.Success Then
                    Dim k As Integer = names.FindIndex(Function(x) String.Equals(x, star.Groups(1).Value, StringComparison.OrdinalIgnoreCase))
                    If k < 0 Then Return Nothing
                    For c As Integer = 1 To counts(k)
                        owners.Add(names(k))
                    Next
                    Continue For
                End If
                Dim col As Match = Regex.Match(t, "^(\w+)\.\w+$")
                owners.Add(If(col.Success, col.Groups(1).Value, Nothing))
            Next
            Return owners
        End Function

#End Region

    End Class

End Namespace
