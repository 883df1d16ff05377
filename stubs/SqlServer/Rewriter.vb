' SQL Server の代役(スタンドイン)です。本物の SQL Server の代わりに TDS で応答し、T-SQL を
' PostgreSQL 用に書き換えて私設の PostgreSQL クラスタで実行します。
' このファイル: T-SQL → PostgreSQL の書き換え器。製品のコードが送る T-SQL の部分集合
' (CONVERT、TOP、WITH(UPDLOCK,ROWLOCK,NOWAIT)、DELETE/UPDATE … FROM … JOIN、[名前]、DDL の型 …)を
' 字句単位で書き換える。ISNULL、STR、文字列の +、GETDATE、DATEADD/DATEDIFF、dbo. は
' データベース作成時に作る関数・演算子・スキーマ(DbSetup)で動く。
Imports System.Text

Public Enum TokKind
    Ws      ' 空白・コメント
    Word    ' 識別子・キーワード
    QIdent  ' "名前"
    Str     ' '文字列'
    Num     ' 数値
    Param   ' @名前
    Op      ' 記号
End Enum

Public Class Tok
    Public Kind As TokKind
    Public Text As String
    ''' <summary>[名前] の中身など、元の綴り(列名の対応づけ用)</summary>
    Public Orig As String

    Public Sub New(kind As TokKind, text As String, Optional orig As String = Nothing)
        Me.Kind = kind
        Me.Text = text
        Me.Orig = orig
    End Sub

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>書き換え後の 1 文</summary>
Public Class RewrittenStatement
    ''' <summary>元の T-SQL</summary>
    Public Original As String
    ''' <summary>PostgreSQL の SQL(空なら実行しない文)</summary>
    Public Sql As String
    ''' <summary>先頭のキーワード(SELECT/INSERT/UPDATE/DELETE/CREATE …)</summary>
    Public Verb As String
    ''' <summary>元の SQL に現れた識別子: 小文字 → 元の綴り</summary>
    Public Names As New Dictionary(Of String, String)(StringComparer.Ordinal)
    ''' <summary>元の SQL で関数名としてだけ現れた名前(小文字)</summary>
    Public FuncNames As New HashSet(Of String)(StringComparer.Ordinal)
End Class

''' <summary>表と列の型(書き換えで型が要るところに使う)。dbo スキーマから読む。</summary>
Public Class Catalog
    ''' <summary>表名(小文字) → 列(名前小文字, 型)の並び</summary>
    Public Tables As New Dictionary(Of String, List(Of KeyValuePair(Of String, String)))(StringComparer.OrdinalIgnoreCase)
    ''' <summary>列名(小文字) → 種類(int/num/dt/str、表によって違えば mixed)</summary>
    Public ColumnKinds As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub Add(table As String, column As String, pgType As String)
        Dim cols As List(Of KeyValuePair(Of String, String)) = Nothing
        If Not Tables.TryGetValue(table, cols) Then
            cols = New List(Of KeyValuePair(Of String, String))
            Tables(table) = cols
        End If
        cols.Add(New KeyValuePair(Of String, String)(column.ToLowerInvariant(), pgType))
        Dim k = KindOfType(pgType)
        Dim old As String = Nothing
        If ColumnKinds.TryGetValue(column, old) Then
            If old <> k Then ColumnKinds(column) = "mixed"
        Else
            ColumnKinds(column) = k
        End If
    End Sub

    Public Shared Function KindOfType(pgType As String) As String
        Dim t = pgType.ToLowerInvariant()
        If t.StartsWith("timestamp") OrElse t = "date" Then Return "dt"
        If t = "integer" OrElse t = "smallint" OrElse t = "bigint" Then Return "int"
        If t.StartsWith("numeric") OrElse t = "real" OrElse t = "double precision" Then Return "num"
        Return "str"
    End Function

    Public Function KindOfColumn(col As String) As String
        Dim k As String = Nothing
        If ColumnKinds.TryGetValue(col, k) AndAlso k <> "mixed" Then Return k
        Return Nothing
    End Function

    ''' <summary>表の i 番目(0 起点)または名前の列の型。分からなければ Nothing。</summary>
    Public Function ColumnType(table As String, column As String, index As Integer) As String
        Dim cols As List(Of KeyValuePair(Of String, String)) = Nothing
        If Not Tables.TryGetValue(table, cols) Then Return Nothing
        If column Is Nothing Then
            If index < cols.Count Then Return cols(index).Value
            Return Nothing
        End If
        For Each c In cols
            If String.Equals(c.Key, column, StringComparison.OrdinalIgnoreCase) Then Return c.Value
        Next
        Return Nothing
    End Function
End Class

Public Class Rewriter

    Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "JOIN", "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "ON", "AND", "OR", "NOT",
        "GROUP", "ORDER", "BY", "HAVING", "UNION", "ALL", "SET", "WITH", "AS", "INTO", "VALUES", "CASE", "WHEN", "THEN",
        "ELSE", "END", "IS", "NULL", "IN", "EXISTS", "BETWEEN", "LIKE", "DISTINCT", "TOP", "FOR", "OPTION", "EXCEPT",
        "INTERSECT", "LIMIT", "UPDATE", "DELETE", "INSERT", "OUTPUT", "USING"}

    Private Shared ReadOnly LockHints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "UPDLOCK", "ROWLOCK", "NOWAIT", "NOLOCK", "HOLDLOCK", "READPAST", "XLOCK", "PAGLOCK", "TABLOCK", "TABLOCKX",
        "READCOMMITTED", "READUNCOMMITTED", "REPEATABLEREAD", "SERIALIZABLE", "NOEXPAND"}

    Private Shared ReadOnly StringTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "TEXT", "NTEXT"}

    ''' <summary>文の区切りになる先頭キーワード(深さ 0 に現れたとき)</summary>
    Private Shared ReadOnly StatementStarts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "TRUNCATE", "USE", "PRINT", "DECLARE", "EXEC", "EXECUTE", "GRANT"}

    ' ================================================================ 字句解析

    Public Shared Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        Dim n = sql.Length
        While i < n
            Dim c = sql(i)
            Dim nx = If(i + 1 < n, sql(i + 1), ChrW(0))
            Dim j = i
            If Char.IsWhiteSpace(c) Then
                While j < n AndAlso Char.IsWhiteSpace(sql(j))
                    j += 1
                End While
                r.Add(New Tok(TokKind.Ws, sql.Substring(i, j - i)))
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While j < n AndAlso sql(j) <> vbLf
                    j += 1
                End While
                r.Add(New Tok(TokKind.Ws, sql.Substring(i, j - i)))
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim depth = 0
                While j < n
                    If j + 1 < n AndAlso sql(j) = "/"c AndAlso sql(j + 1) = "*"c Then
                        depth += 1
                        j += 2
                    ElseIf j + 1 < n AndAlso sql(j) = "*"c AndAlso sql(j + 1) = "/"c Then
                        depth -= 1
                        j += 2
                        If depth = 0 Then Exit While
                    Else
                        j += 1
                    End If
                End While
                r.Add(New Tok(TokKind.Ws, sql.Substring(i, j - i)))
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                ' N'…' は ' … ' にする(PostgreSQL の N'…' は char 型になるため)
                Dim start = If(c = "'"c, i, i + 1)
                j = start + 1
                While j < n
                    If sql(j) = "'"c Then
                        If j + 1 < n AndAlso sql(j + 1) = "'"c Then
                            j += 2
                        Else
                            j += 1
                            Exit While
                        End If
                    Else
                        j += 1
                    End If
                End While
                r.Add(New Tok(TokKind.Str, sql.Substring(start, j - start)))
            ElseIf c = "["c Then
                Dim sb As New StringBuilder
                j = i + 1
                While j < n
                    If sql(j) = "]"c Then
                        If j + 1 < n AndAlso sql(j + 1) = "]"c Then
                            sb.Append("]"c)
                            j += 2
                        Else
                            j += 1
                            Exit While
                        End If
                    Else
                        sb.Append(sql(j))
                        j += 1
                    End If
                End While
                r.Add(QuotedIdent(sb.ToString()))
            ElseIf c = """"c Then
                Dim sb As New StringBuilder
                j = i + 1
                While j < n
                    If sql(j) = """"c Then
                        If j + 1 < n AndAlso sql(j + 1) = """"c Then
                            sb.Append(""""c)
                            j += 2
                        Else
                            j += 1
                            Exit While
                        End If
                    Else
                        sb.Append(sql(j))
                        j += 1
                    End If
                End While
                r.Add(QuotedIdent(sb.ToString()))
            ElseIf c = "@"c Then
                j = i + 1
                While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "@"c OrElse sql(j) = "#"c OrElse sql(j) = "$"c)
                    j += 1
                End While
                r.Add(New Tok(TokKind.Param, sql.Substring(i, j - i)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c)
                    j += 1
                End While
                If j < n AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(sql(j + 1)) OrElse ((sql(j + 1) = "+"c OrElse sql(j + 1) = "-"c) AndAlso j + 2 < n AndAlso Char.IsDigit(sql(j + 2)))) Then
                    j += 2
                    While j < n AndAlso Char.IsDigit(sql(j))
                        j += 1
                    End While
                End If
                r.Add(New Tok(TokKind.Num, sql.Substring(i, j - i)))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "#"c OrElse sql(j) = "$"c)
                    j += 1
                End While
                r.Add(New Tok(TokKind.Word, sql.Substring(i, j - i)))
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "||" OrElse two = "::" OrElse two = "!<" OrElse two = "!>" Then
                    If two = "!<" Then two = ">="
                    If two = "!>" Then two = "<="
                    r.Add(New Tok(TokKind.Op, two))
                    j = i + 2
                Else
                    r.Add(New Tok(TokKind.Op, c.ToString()))
                    j = i + 1
                End If
            End If
            i = j
        End While
        Return r
    End Function

    ''' <summary>[名前]・"名前" を PostgreSQL の引用識別子にする(英字は小文字に: 引用なしの名前と揃える)</summary>
    Private Shared Function QuotedIdent(name As String) As Tok
        Dim sb As New StringBuilder
        For Each ch In name
            If ch >= "A"c AndAlso ch <= "Z"c Then sb.Append(Char.ToLowerInvariant(ch)) Else sb.Append(ch)
        Next
        Return New Tok(TokKind.QIdent, """" & sb.ToString().Replace("""", """""") & """", name)
    End Function

    ' ================================================================ 補助

    Private Shared Function IsKw(toks As List(Of Tok), i As Integer, ParamArray words As String()) As Boolean
        If i < 0 OrElse i >= toks.Count Then Return False
        Dim t = toks(i)
        If t.Kind <> TokKind.Word Then Return False
        For Each word In words
            If String.Equals(t.Text, word, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Private Shared Function IsOp(toks As List(Of Tok), i As Integer, s As String) As Boolean
        Return i >= 0 AndAlso i < toks.Count AndAlso toks(i).Kind = TokKind.Op AndAlso toks(i).Text = s
    End Function

    Private Shared Function IsName(toks As List(Of Tok), i As Integer) As Boolean
        Return i >= 0 AndAlso i < toks.Count AndAlso (toks(i).Kind = TokKind.QIdent OrElse (toks(i).Kind = TokKind.Word AndAlso Not Keywords.Contains(toks(i).Text)))
    End Function

    Private Shared Function NextSig(toks As List(Of Tok), i As Integer) As Integer
        Dim j = i + 1
        While j < toks.Count AndAlso toks(j).Kind = TokKind.Ws
            j += 1
        End While
        Return j
    End Function

    Private Shared Function PrevSig(toks As List(Of Tok), i As Integer) As Integer
        Dim j = i - 1
        While j >= 0 AndAlso toks(j).Kind = TokKind.Ws
            j -= 1
        End While
        Return j
    End Function

    Private Shared Function FirstSig(toks As List(Of Tok)) As Integer
        Return NextSig(toks, -1)
    End Function

    ''' <summary>i の "(" に対応する ")" の位置(なければ -1)</summary>
    Private Shared Function MatchParen(toks As List(Of Tok), i As Integer) As Integer
        Dim depth = 0
        For j = i To toks.Count - 1
            If IsOp(toks, j, "(") Then
                depth += 1
            ElseIf IsOp(toks, j, ")") Then
                depth -= 1
                If depth = 0 Then Return j
            End If
        Next
        Return -1
    End Function

    ''' <summary>i を含む括弧の深さの終わり(対応のない ")" の位置、なければ末尾)</summary>
    Private Shared Function LevelEnd(toks As List(Of Tok), i As Integer) As Integer
        Dim depth = 0
        For j = i To toks.Count - 1
            If IsOp(toks, j, "(") Then
                depth += 1
            ElseIf IsOp(toks, j, ")") Then
                depth -= 1
                If depth < 0 Then Return j
            End If
        Next
        Return toks.Count
    End Function

    ''' <summary>i を含む括弧の開き "(" の位置(最上位なら -1)</summary>
    Private Shared Function LevelOpen(toks As List(Of Tok), i As Integer) As Integer
        Dim depth = 0
        For j = i - 1 To 0 Step -1
            If IsOp(toks, j, ")") Then
                depth += 1
            ElseIf IsOp(toks, j, "(") Then
                depth -= 1
                If depth < 0 Then Return j
            End If
        Next
        Return -1
    End Function

    ''' <summary>from 以降、同じ深さで最初に現れるキーワードの位置(深さを抜けたら -1)</summary>
    Private Shared Function FindAtLevel(toks As List(Of Tok), from As Integer, endExcl As Integer, ParamArray words As String()) As Integer
        Dim depth = 0
        For j = from To Math.Min(endExcl, toks.Count) - 1
            If IsOp(toks, j, "(") Then
                depth += 1
            ElseIf IsOp(toks, j, ")") Then
                depth -= 1
                If depth < 0 Then Return -1
            ElseIf depth = 0 AndAlso IsKw(toks, j, words) Then
                Return j
            End If
        Next
        Return -1
    End Function

    Private Shared Function TextOf(toks As List(Of Tok), a As Integer, b As Integer) As String
        Dim sb As New StringBuilder
        For j = Math.Max(a, 0) To Math.Min(b, toks.Count) - 1
            sb.Append(toks(j).Text)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>a から b(含まない)まで、同じ深さのカンマで区切った範囲</summary>
    Private Shared Function SplitComma(toks As List(Of Tok), a As Integer, b As Integer) As List(Of Integer())
        Dim r As New List(Of Integer())
        Dim depth = 0
        Dim start = a
        For j = a To b - 1
            If IsOp(toks, j, "(") Then
                depth += 1
            ElseIf IsOp(toks, j, ")") Then
                depth -= 1
            ElseIf depth = 0 AndAlso IsOp(toks, j, ",") Then
                r.Add(New Integer() {start, j})
                start = j + 1
            End If
        Next
        r.Add(New Integer() {start, b})
        Return r
    End Function

    ''' <summary>範囲内の空白以外の位置</summary>
    Private Shared Function SigIn(toks As List(Of Tok), a As Integer, b As Integer) As List(Of Integer)
        Dim r As New List(Of Integer)
        For j = a To b - 1
            If toks(j).Kind <> TokKind.Ws Then r.Add(j)
        Next
        Return r
    End Function

    Private Shared Function W(text As String) As Tok
        Return New Tok(TokKind.Word, text)
    End Function

    Private Shared Function O(text As String) As Tok
        Return New Tok(TokKind.Op, text)
    End Function

    Private Shared Function Sp() As Tok
        Return New Tok(TokKind.Ws, " ")
    End Function

    ''' <summary>CAST( 範囲 AS 型 ) で包む</summary>
    Private Shared Sub WrapCast(toks As List(Of Tok), first As Integer, last As Integer, pgType As String)
        toks.InsertRange(last + 1, {Sp(), W("AS"), Sp(), W(pgType), O(")")})
        toks.InsertRange(first, {W("CAST"), O("(")})
    End Sub

    ''' <summary>T-SQL の型(CONVERT/CREATE TABLE)を PostgreSQL の型にする。</summary>
    Public Shared Function MapType(name As String, args As String) As String
        Dim a = If(args, "").Trim()
        Select Case name.ToUpperInvariant()
            ' timestamp(3) keeps every millisecond, while SQL Server's DATETIME rounds to steps of
            ' .000, .003 and .007 seconds; likewise SMALLDATETIME below keeps seconds, though SQL
            ' Server keeps only whole minutes.
            Case "DATETIME" : Return "timestamp(3)"
            Case "SMALLDATETIME" : Return "timestamp(0)"
            Case "DATETIME2" : Return "timestamp"
            Case "DATETIMEOFFSET" : Return "timestamptz"
            Case "DATE" : Return "date"
            Case "TIME" : Return "time"
            Case "VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "CHARACTER"
                If a.ToUpperInvariant() = "MAX" Then Return "text"
                Return "varchar(" & If(a = "", "1", a) & ")"
            Case "TEXT", "NTEXT", "SYSNAME" : Return "text"
            Case "INT", "INTEGER" : Return "integer"
            Case "BIGINT" : Return "bigint"
            ' TINYINT accepts negatives and values over 255 here, and BIT keeps any integer as
            ' given, whereas SQL Server limits TINYINT to 0–255 and stores every nonzero BIT value
            ' as 1.
            Case "SMALLINT", "TINYINT", "BIT" : Return "smallint"
            Case "DECIMAL", "NUMERIC", "DEC" : Return "numeric" & If(a = "", "(18,0)", "(" & a & ")")
            Case "MONEY" : Return "numeric(19,4)"
            Case "SMALLMONEY" : Return "numeric(10,4)"
            ' FLOAT(n) maps to double precision for every n, while SQL Server treats FLOAT(1) to
            ' FLOAT(24) as REAL.
            Case "FLOAT" : Return "double precision"
            Case "REAL" : Return "real"
            Case "UNIQUEIDENTIFIER" : Return "uuid"
            Case "VARBINARY", "BINARY", "IMAGE" : Return "bytea"
            Case Else : Return name & If(a = "", "", "(" & a & ")")
        End Select
    End Function

    ' ================================================================ 入口

    ''' <summary>
    ''' T-SQL のバッチを文に分け、それぞれを PostgreSQL 用に書き換える。
    ''' untyped: 型を決めずに渡す(文字列の)パラメーター名。cat: 表と列の型(なければ Nothing)。
    ''' </summary>
    Public Shared Function Rewrite(sql As String, untyped As ICollection(Of String), cat As Catalog) As List(Of RewrittenStatement)
        Dim result As New List(Of RewrittenStatement)
        If untyped Is Nothing Then untyped = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        If cat Is Nothing Then cat = New Catalog
        For Each st In SplitStatements(Tokenize(sql))
            Dim rs As New RewrittenStatement
            rs.Original = TextOf(st, 0, st.Count).Trim()
            Dim f = FirstSig(st)
            rs.Verb = If(f < st.Count, st(f).Text.ToUpperInvariant(), "")
            For k = 0 To st.Count - 1
                Dim t = st(k)
                If t.Kind = TokKind.Word OrElse t.Kind = TokKind.QIdent Then
                    Dim spelled = If(t.Orig, t.Text)
                    Dim low = spelled.ToLowerInvariant()
                    If t.Kind = TokKind.Word AndAlso IsOp(st, NextSig(st, k), "(") Then
                        If Not rs.Names.ContainsKey(low) Then rs.FuncNames.Add(low)
                    Else
                        rs.FuncNames.Remove(low)
                        If Not rs.Names.ContainsKey(low) Then rs.Names(low) = spelled
                    End If
                End If
            Next
            rs.Sql = RewriteStatement(st, untyped, cat)
            result.Add(rs)
        Next
        Return result
    End Function

    ''' <summary>";" と、深さ 0 の文頭キーワードで文に分ける。</summary>
    Private Shared Function SplitStatements(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0
        Dim firstWord As String = Nothing
        Dim querySeen = False   ' INSERT の後の SELECT/VALUES を見たか
        Dim prevSig As Tok = Nothing
        For Each t In toks
            Dim startNew = False
            If t.Kind = TokKind.Op AndAlso t.Text = "(" Then
                depth += 1
            ElseIf t.Kind = TokKind.Op AndAlso t.Text = ")" Then
                depth -= 1
            ElseIf depth = 0 AndAlso t.Kind = TokKind.Op AndAlso t.Text = ";" Then
                r.Add(cur)
                cur = New List(Of Tok)
                firstWord = Nothing
                querySeen = False
                prevSig = Nothing
                Continue For
            ElseIf depth = 0 AndAlso t.Kind = TokKind.Word AndAlso firstWord IsNot Nothing Then
                Dim u = t.Text.ToUpperInvariant()
                Dim p = If(prevSig Is Nothing, "", prevSig.Text.ToUpperInvariant())
                If StatementStarts.Contains(u) Then
                    startNew = Not (p = "ON" OrElse p = "FOR" OrElse p = "OF")
                ElseIf u = "SET" Then
                    startNew = (firstWord <> "UPDATE")
                ElseIf u = "SELECT" Then
                    If p = "UNION" OrElse p = "ALL" OrElse p = "EXCEPT" OrElse p = "INTERSECT" OrElse p = "(" OrElse p = "AS" Then
                        startNew = False
                    ElseIf firstWord = "INSERT" AndAlso Not querySeen Then
                        startNew = False
                    Else
                        startNew = True
                    End If
                End If
                If u = "SELECT" OrElse u = "VALUES" Then querySeen = True
            End If
            If startNew Then
                r.Add(cur)
                cur = New List(Of Tok)
                firstWord = Nothing
                querySeen = False
            End If
            If t.Kind <> TokKind.Ws AndAlso firstWord Is Nothing Then
                firstWord = t.Text.ToUpperInvariant()
            End If
            cur.Add(t)
            If t.Kind <> TokKind.Ws Then prevSig = t
        Next
        r.Add(cur)
        r.RemoveAll(Function(s) s.TrueForAll(Function(x) x.Kind = TokKind.Ws))
        Return r
    End Function

    Private Shared Function RewriteStatement(toks As List(Of Tok), untyped As ICollection(Of String), cat As Catalog) As String
        Dim f = FirstSig(toks)
        If f >= toks.Count Then Return ""
        Dim verb = toks(f).Text.ToUpperInvariant()
        ' 接続の設定・USE・PRINT は PostgreSQL では意味がないので実行しない
        If verb = "USE" OrElse verb = "PRINT" Then Return ""
        ' Dropped options have no effect here. SET DATEFORMAT dmy still leaves date strings read
        ' month-first under the DateStyle that DbSetup gives the database, and SET ANSI_NULLS OFF
        ' does not make x = NULL true for a NULL x as it does in SQL Server.
        If verb = "SET" AndAlso IsKw(toks, NextSig(toks, f), "NOCOUNT", "ANSI_NULLS", "QUOTED_IDENTIFIER", "ANSI_PADDING", "ANSI_WARNINGS",
                                       "ARITHABORT", "XACT_ABORT", "DATEFORMAT", "LANGUAGE", "CONCAT_NULL_YIELDS_NULL", "NUMERIC_ROUNDABORT", "ANSI_NULL_DFLT_ON") Then Return ""
        If verb = "CREATE" OrElse verb = "ALTER" Then RewriteDdl(toks)
        RewriteOrderByNulls(toks)
        RewriteCaseTypes(toks, cat)
        RewriteIsnullConvert(toks)
        RewriteConvert(toks)
        RewriteDateParts(toks)
        RewriteTop(toks)
        RewriteHints(toks, verb = "SELECT" OrElse verb = "INSERT")
        If verb = "INSERT" Then CastInsertSelectParams(toks, untyped, cat)
        CastSelectListParams(toks, untyped)
        If verb = "UPDATE" Then Return RewriteUpdate(toks)
        If verb = "DELETE" Then Return RewriteDelete(toks)
        Return TextOf(toks, 0, toks.Count).Trim()
    End Function

    ' ================================================================ DDL

    Private Shared Sub RewriteDdl(toks As List(Of Tok))
        ' CLUSTERED/NONCLUSTERED と ON [PRIMARY]、TEXTIMAGE_ON は PostgreSQL にない
        For j = toks.Count - 1 To 0 Step -1
            If IsKw(toks, j, "CLUSTERED", "NONCLUSTERED") Then
                toks.RemoveAt(j)
            ElseIf IsKw(toks, j, "ON", "TEXTIMAGE_ON") Then
                Dim n = NextSig(toks, j)
                If n < toks.Count AndAlso toks(n).Text.Trim(""""c).ToUpperInvariant() = "PRIMARY" AndAlso Not IsOp(toks, NextSig(toks, n), "(") Then
                    toks.RemoveRange(j, n - j + 1)
                End If
            End If
        Next
        Dim f = FirstSig(toks)
        If Not IsKw(toks, NextSig(toks, f), "TABLE") Then Return
        Dim open = -1
        For j = f To toks.Count - 1
            If IsOp(toks, j, "(") Then
                open = j
                Exit For
            End If
        Next
        If open < 0 Then Return
        Dim close = MatchParen(toks, open)
        If close < 0 Then Return
        ' 閉じ括弧の後ろ(WITH (…) など)は捨てる
        toks.RemoveRange(close + 1, toks.Count - close - 1)
        Dim parts = SplitComma(toks, open + 1, close)
        For p = parts.Count - 1 To 0 Step -1
            Dim a = parts(p)(0)
            Dim b = parts(p)(1)
            Dim sig = SigIn(toks, a, b)
            If sig.Count = 0 Then Continue For
            If IsKw(toks, sig(0), "CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") Then
                ' 制約: 列の並びの ASC/DESC と WITH (…) を外す
                For j = b - 1 To a Step -1
                    If IsKw(toks, j, "ASC", "DESC") Then
                        toks.RemoveAt(j)
                    ElseIf IsKw(toks, j, "WITH") AndAlso IsOp(toks, NextSig(toks, j), "(") Then
                        Dim m = MatchParen(toks, NextSig(toks, j))
                        If m > 0 Then toks.RemoveRange(j, m - j + 1)
                    End If
                Next
                Continue For
            End If
            If sig.Count < 2 OrElse (toks(sig(1)).Kind <> TokKind.Word AndAlso toks(sig(1)).Kind <> TokKind.QIdent) Then Continue For
            ' 列定義の後ろから: IDENTITY、ROWGUIDCOL、COLLATE
            For j = b - 1 To sig(1) + 1 Step -1
                If IsKw(toks, j, "IDENTITY") Then
                    Dim e = j
                    If IsOp(toks, NextSig(toks, j), "(") Then e = MatchParen(toks, NextSig(toks, j))
                    toks.RemoveRange(j, e - j + 1)
                    ' The seed and increment of IDENTITY(seed, increment) are discarded, so
                    ' numbering starts at 1 and steps by 1. BY DEFAULT also accepts explicit
                    ' values in inserts, which SQL Server refuses unless IDENTITY_INSERT is ON.
                    toks.Insert(j, W("GENERATED BY DEFAULT AS IDENTITY"))
                ElseIf IsKw(toks, j, "ROWGUIDCOL") Then
                    toks.RemoveAt(j)
                ElseIf IsKw(toks, j, "COLLATE") Then
                    ' A column's COLLATE is dropped, so the column compares under the database's C
                    ' collation (case-sensitive, by code point) even where SQL Server was given a
                    ' case-insensitive one.
                    toks.RemoveRange(j, NextSig(toks, j) - j + 1)
                End If
            Next
            ' 型
            Dim ti = sig(1)
            Dim typeEnd = ti
            Dim args As String = Nothing
            Dim nx = NextSig(toks, ti)
            If IsOp(toks, nx, "(") Then
                typeEnd = MatchParen(toks, nx)
                args = TextOf(toks, nx + 1, typeEnd)
            End If
            Dim mapped = MapType(If(toks(ti).Orig, toks(ti).Text), args)
            toks.RemoveRange(ti, typeEnd - ti + 1)
            toks.Insert(ti, W(mapped))
        Next
    End Sub

    ' ================================================================ ORDER BY の NULL の位置

    ''' <summary>SQL Server は NULL を最小として並べる: ASC → NULLS FIRST、DESC → NULLS LAST</summary>
    Private Shared Sub RewriteOrderByNulls(toks As List(Of Tok))
        For j = toks.Count - 1 To 0 Step -1
            If Not (IsKw(toks, j, "ORDER") AndAlso IsKw(toks, NextSig(toks, j), "BY")) Then Continue For
            Dim start = NextSig(toks, j) + 1
            ' 句の終わり
            Dim depth = 0
            Dim e = toks.Count
            For k = start To toks.Count - 1
                If IsOp(toks, k, "(") Then
                    depth += 1
                ElseIf IsOp(toks, k, ")") Then
                    depth -= 1
                    If depth < 0 Then
                        e = k
                        Exit For
                    End If
                ElseIf depth = 0 AndAlso (IsKw(toks, k, "LIMIT", "OFFSET", "FOR", "FETCH", "UNION", "EXCEPT", "INTERSECT", "OPTION") OrElse IsOp(toks, k, ";")) Then
                    e = k
                    Exit For
                End If
            Next
            Dim items = SplitComma(toks, start, e)
            For p = items.Count - 1 To 0 Step -1
                Dim sig = SigIn(toks, items(p)(0), items(p)(1))
                If sig.Count = 0 Then Continue For
                If sig.Exists(Function(x) IsKw(toks, x, "NULLS")) Then Continue For
                Dim last = sig(sig.Count - 1)
                Dim nulls = If(IsKw(toks, last, "DESC"), "NULLS LAST", "NULLS FIRST")
                toks.InsertRange(last + 1, {Sp(), W(nulls)})
            Next
        Next
    End Sub

    ' ================================================================ CASE の型

    ''' <summary>
    ''' CASE の分岐に CONVERT(文字列型, …) と日時・数値が混ざると、SQL Server は優先順位の高い型
    ''' (日時 > 数値 > 文字列)に揃えるが、PostgreSQL はエラーにする。文字列の分岐を CAST で揃える。
    ''' </summary>
    Private Shared Sub RewriteCaseTypes(toks As List(Of Tok), cat As Catalog)
        For c = toks.Count - 1 To 0 Step -1
            If Not IsKw(toks, c, "CASE") Then Continue For
            Dim branches As New List(Of Integer())
            Dim depth = 0
            Dim nest = 0
            Dim bStart = -1
            For j = c + 1 To toks.Count - 1
                If toks(j).Kind = TokKind.Ws Then Continue For
                If IsOp(toks, j, "(") Then
                    depth += 1
                ElseIf IsOp(toks, j, ")") Then
                    depth -= 1
                    If depth < 0 Then Exit For
                ElseIf depth = 0 AndAlso IsKw(toks, j, "CASE") Then
                    nest += 1
                ElseIf depth = 0 AndAlso IsKw(toks, j, "END") AndAlso nest > 0 Then
                    nest -= 1
                ElseIf depth = 0 AndAlso nest = 0 AndAlso IsKw(toks, j, "WHEN", "ELSE", "END", "THEN") Then
                    If bStart >= 0 Then
                        branches.Add(New Integer() {bStart, PrevSig(toks, j)})
                        bStart = -1
                    End If
                    If IsKw(toks, j, "THEN", "ELSE") Then bStart = NextSig(toks, j)
                    If IsKw(toks, j, "END") Then Exit For
                End If
            Next
            Dim kinds As New List(Of String)
            For Each b In branches
                kinds.Add(BranchKind(toks, b(0), b(1), cat))
            Next
            ' Only branches that are a CONVERT to a string type get cast. A CASE that mixes a
            ' string column with a number column still fails in PostgreSQL, where SQL Server would
            ' convert the strings.
            If Not kinds.Contains("conv") Then Continue For
            Dim target As String = Nothing
            If kinds.Contains("dt") Then
                target = "timestamp"
            ElseIf kinds.Contains("num") Then
                target = "numeric"
            ElseIf kinds.Contains("int") Then
                target = "integer"
            End If
            If target Is Nothing Then Continue For
            For k = branches.Count - 1 To 0 Step -1
                If kinds(k) = "conv" Then WrapCast(toks, branches(k)(0), branches(k)(1), target)
            Next
        Next
    End Sub

    ''' <summary>CASE の分岐の種類: conv(CONVERT で文字列)、int、num、dt、str、または Nothing(不明)</summary>
    Private Shared Function BranchKind(toks As List(Of Tok), a As Integer, b As Integer, cat As Catalog) As String
        Dim sig = SigIn(toks, a, b + 1)
        If sig.Count = 0 Then Return Nothing
        Dim t0 = toks(sig(0))
        If sig.Count = 1 AndAlso t0.Kind = TokKind.Num Then Return If(t0.Text.Contains("."), "num", "int")
        If sig.Count = 2 AndAlso IsOp(toks, sig(0), "-") AndAlso toks(sig(1)).Kind = TokKind.Num Then Return If(toks(sig(1)).Text.Contains("."), "num", "int")
        If IsKw(toks, sig(0), "CONVERT") AndAlso sig.Count > 2 AndAlso IsOp(toks, sig(1), "(") AndAlso MatchParen(toks, sig(1)) = sig(sig.Count - 1) Then
            If StringTypes.Contains(toks(sig(2)).Text) Then Return "conv"
            Return Catalog.KindOfType(MapType(toks(sig(2)).Text, Nothing))
        End If
        Dim colTok = -1
        If sig.Count = 1 AndAlso IsName(toks, sig(0)) Then colTok = sig(0)
        If sig.Count = 3 AndAlso IsName(toks, sig(0)) AndAlso IsOp(toks, sig(1), ".") AndAlso IsName(toks, sig(2)) Then colTok = sig(2)
        If colTok >= 0 Then
            Return cat.KindOfColumn(If(toks(colTok).Orig, toks(colTok).Text))
        End If
        Return Nothing
    End Function

    ' ================================================================ CONVERT

    ''' <summary>ISNULL(CONVERT(文字列型, x), 数値) → ISNULL(x, 数値)(SQL Server では数値の列に入れると同じ値)</summary>
    Private Shared Sub RewriteIsnullConvert(toks As List(Of Tok))
        For j = toks.Count - 1 To 0 Step -1
            If Not IsKw(toks, j, "ISNULL") Then Continue For
            Dim p = NextSig(toks, j)
            If Not IsOp(toks, p, "(") Then Continue For
            Dim pm = MatchParen(toks, p)
            Dim cv = NextSig(toks, p)
            If pm < 0 OrElse Not IsKw(toks, cv, "CONVERT") Then Continue For
            Dim cp = NextSig(toks, cv)
            If Not IsOp(toks, cp, "(") Then Continue For
            Dim cm = MatchParen(toks, cp)
            If cm < 0 OrElse Not StringTypes.Contains(toks(NextSig(toks, cp)).Text) Then Continue For
            Dim cargs = SplitComma(toks, cp + 1, cm)
            If cargs.Count <> 2 Then Continue For
            Dim iargs = SplitComma(toks, p + 1, pm)
            If iargs.Count <> 2 OrElse iargs(0)(1) <> NextSig(toks, cm) Then Continue For
            Dim second = SigIn(toks, iargs(1)(0), iargs(1)(1))
            If Not second.TrueForAll(Function(x) toks(x).Kind = TokKind.Num OrElse IsOp(toks, x, "-")) Then Continue For
            toks.RemoveAt(cm)
            toks.RemoveRange(cv, cargs(0)(1) - cv + 1)
        Next
    End Sub

    ''' <summary>
    ''' CONVERT(文字列型, x [, 様式]) → convert_varchar(x [, 様式])(DbSetup の関数)、
    ''' CONVERT(その他の型, x) → CAST(x AS 型)
    ''' </summary>
    Private Shared Sub RewriteConvert(toks As List(Of Tok))
        For j = toks.Count - 1 To 0 Step -1
            If Not IsKw(toks, j, "CONVERT") Then Continue For
            Dim p = NextSig(toks, j)
            If Not IsOp(toks, p, "(") Then Continue For
            Dim m = MatchParen(toks, p)
            If m < 0 Then Continue For
            Dim args = SplitComma(toks, p + 1, m)
            If args.Count < 2 Then Continue For
            Dim typeSig = SigIn(toks, args(0)(0), args(0)(1))
            If typeSig.Count = 0 Then Continue For
            Dim typeName = toks(typeSig(0)).Text
            Dim typeArgs As String = Nothing
            If typeSig.Count > 1 AndAlso IsOp(toks, typeSig(1), "(") Then typeArgs = TextOf(toks, typeSig(1) + 1, MatchParen(toks, typeSig(1)))
            Dim repl As New List(Of Tok)
            ' The length in CONVERT(VARCHAR(n), …) is dropped, so nothing is cut.
            ' CONVERT(VARCHAR(10), GETDATE(), 120) gives the full 'yyyy-mm-dd hh:mi:ss' text here,
            ' where SQL Server returns only the 10-character date.
            If StringTypes.Contains(typeName) Then
                repl.Add(W("convert_varchar"))
                repl.Add(O("("))
                repl.AddRange(toks.GetRange(args(1)(0), args(1)(1) - args(1)(0)))
                If args.Count > 2 Then
                    repl.Add(O(","))
                    repl.AddRange(toks.GetRange(args(2)(0), args(2)(1) - args(2)(0)))
                End If
                repl.Add(O(")"))
            Else
                ' A style argument on a non-string CONVERT is dropped. A day-first string given
                ' with style 103 is therefore read under the database's month-first DateStyle, not
                ' day-first as SQL Server would.
                repl.Add(W("CAST"))
                repl.Add(O("("))
                repl.AddRange(toks.GetRange(args(1)(0), args(1)(1) - args(1)(0)))
                repl.AddRange({Sp(), W("AS"), Sp(), W(MapType(typeName, typeArgs)), O(")")})
            End If
            toks.RemoveRange(j, m - j + 1)
            toks.InsertRange(j, repl)
        Next
    End Sub

    ''' <summary>DATEADD(dd, …) → dateadd('dd', …)(日付部分を文字列にして DbSetup の関数へ)</summary>
    Private Shared Sub RewriteDateParts(toks As List(Of Tok))
        For j = 0 To toks.Count - 1
            If Not IsKw(toks, j, "DATEADD", "DATEDIFF", "DATEPART", "DATENAME") Then Continue For
            Dim p = NextSig(toks, j)
            If Not IsOp(toks, p, "(") Then Continue For
            Dim a = NextSig(toks, p)
            If a < toks.Count AndAlso toks(a).Kind = TokKind.Word Then
                toks(a) = New Tok(TokKind.Str, "'" & toks(a).Text.ToLowerInvariant() & "'")
            End If
        Next
    End Sub

    ' ================================================================ TOP、テーブルヒント

    ''' <summary>SELECT [DISTINCT] TOP n … → SELECT [DISTINCT] … LIMIT n(同じ括弧の深さの終わりに)</summary>
    Private Shared Sub RewriteTop(toks As List(Of Tok))
        For j = toks.Count - 1 To 0 Step -1
            If Not IsKw(toks, j, "TOP") Then Continue For
            ' Only a TOP after SELECT, DISTINCT or ALL is rewritten; TOP after UPDATE, DELETE or
            ' INSERT is left as written. PERCENT and WITH TIES are not handled, so TOP 10 PERCENT
            ' becomes LIMIT 10 with PERCENT left in place.
            If Not IsKw(toks, PrevSig(toks, j), "SELECT", "DISTINCT", "ALL") Then Continue For
            Dim n = NextSig(toks, j)
            Dim nEnd = n
            Dim limit As String
            If IsOp(toks, n, "(") Then
                nEnd = MatchParen(toks, n)
                If nEnd < 0 Then Continue For
                limit = "(" & TextOf(toks, n + 1, nEnd) & ")"
            ElseIf n < toks.Count AndAlso (toks(n).Kind = TokKind.Num OrElse toks(n).Kind = TokKind.Param) Then
                limit = toks(n).Text
            Else
                Continue For
            End If
            Dim e = LevelEnd(toks, nEnd + 1)
            ' 末尾の空白の前に入れる
            Dim ins = e
            While ins > nEnd + 1 AndAlso toks(ins - 1).Kind = TokKind.Ws AndAlso Not toks(ins - 1).Text.StartsWith("--")
                ins -= 1
            End While
            toks.InsertRange(ins, {Sp(), W("LIMIT"), Sp(), W(limit)})
            toks.RemoveRange(j, nEnd - j + 1)
            If j < toks.Count AndAlso toks(j).Kind = TokKind.Ws Then toks.RemoveAt(j)
        Next
    End Sub

    ''' <summary>
    ''' 表の後ろの WITH(UPDLOCK,ROWLOCK,NOWAIT) などを外し、UPDLOCK/XLOCK なら同じ SELECT の終わりに
    ''' FOR UPDATE OF 別名 [NOWAIT] を付ける(OF がないと外部結合の NULL 側で PostgreSQL がエラーにする)。
    ''' </summary>
    Private Shared Sub RewriteHints(toks As List(Of Tok), isQuery As Boolean)
        ' 括弧の深さごと(開き括弧のトークン、最上位は top)に FOR UPDATE OF の対象を集める
        Dim top As New Tok(TokKind.Ws, "")
        Dim levels As New List(Of Tok)
        Dim targets As New Dictionary(Of Tok, List(Of String))
        Dim nowaitLv As New HashSet(Of Tok)
        For j = toks.Count - 1 To 0 Step -1
            If Not (IsKw(toks, j, "WITH") AndAlso IsOp(toks, NextSig(toks, j), "(")) Then Continue For
            Dim p = NextSig(toks, j)
            Dim m = MatchParen(toks, p)
            If m < 0 Then Continue For
            Dim sig = SigIn(toks, p + 1, m)
            If sig.Count = 0 Then Continue For
            Dim allHints = True
            Dim upd = False
            Dim nowait = False
            For Each k In sig
                If IsOp(toks, k, ",") Then Continue For
                If toks(k).Kind <> TokKind.Word OrElse Not LockHints.Contains(toks(k).Text) Then
                    allHints = False
                    Exit For
                End If
                If IsKw(toks, k, "UPDLOCK", "XLOCK") Then upd = True
                If IsKw(toks, k, "NOWAIT") Then nowait = True
            Next
            If Not allHints Then Continue For
            Dim target = PrevSig(toks, j)
            Dim lvIdx = LevelOpen(toks, j)
            Dim lv = If(lvIdx < 0, top, toks(lvIdx))
            Dim start = j
            While start > 0 AndAlso toks(start - 1).Kind = TokKind.Ws
                start -= 1
            End While
            If upd AndAlso isQuery AndAlso target >= 0 AndAlso IsName(toks, target) Then
                If Not targets.ContainsKey(lv) Then
                    targets(lv) = New List(Of String)
                    levels.Add(lv)
                End If
                targets(lv).Insert(0, toks(target).Text)
                If nowait Then nowaitLv.Add(lv)
            End If
            ' Of all the hints, only UPDLOCK and XLOCK leave a trace, as FOR UPDATE and only in
            ' SELECT or INSERT statements. NOLOCK no longer reads uncommitted rows, READPAST no
            ' longer skips locked rows, HOLDLOCK and SERIALIZABLE no longer raise isolation, and
            ' TABLOCK or TABLOCKX take no table lock.
            toks.RemoveRange(start, m - start + 1)
            toks.Insert(start, Sp())
        Next
        For Each lv In levels
            Dim e As Integer
            If lv Is top Then
                e = toks.Count
            Else
                e = MatchParen(toks, toks.IndexOf(lv))
            End If
            If e < 0 Then Continue For
            While e > 0 AndAlso toks(e - 1).Kind = TokKind.Ws AndAlso Not toks(e - 1).Text.StartsWith("--")
                e -= 1
            End While
            Dim clause = " FOR UPDATE OF " & String.Join(", ", targets(lv).Distinct(StringComparer.OrdinalIgnoreCase)) & If(nowaitLv.Contains(lv), " NOWAIT", "")
            toks.Insert(e, W(clause))
        Next
    End Sub

    ' ================================================================ パラメーターの型

    ''' <summary>SELECT の選択項目の範囲(SELECT の位置から)</summary>
    Private Shared Function SelectItems(toks As List(Of Tok), sel As Integer) As List(Of Integer())
        Dim a = NextSig(toks, sel)
        While IsKw(toks, a, "DISTINCT", "ALL")
            a = NextSig(toks, a)
        End While
        Dim depth = 0
        Dim e = toks.Count
        For k = a To toks.Count - 1
            If IsOp(toks, k, "(") Then
                depth += 1
            ElseIf IsOp(toks, k, ")") Then
                depth -= 1
                If depth < 0 Then
                    e = k
                    Exit For
                End If
            ElseIf depth = 0 AndAlso IsKw(toks, k, "FROM", "INTO", "WHERE", "GROUP", "HAVING", "ORDER", "UNION", "EXCEPT", "INTERSECT", "LIMIT", "FOR", "OPTION") Then
                e = k
                Exit For
            End If
        Next
        Return SplitComma(toks, a, e)
    End Function

    ''' <summary>選択項目が「@p [AS 別名]」だけで p が型なしなら、@p の位置を返す</summary>
    Private Shared Function BareParam(toks As List(Of Tok), item As Integer(), untyped As ICollection(Of String)) As Integer
        Dim sig = SigIn(toks, item(0), item(1))
        If sig.Count = 0 OrElse toks(sig(0)).Kind <> TokKind.Param Then Return -1
        If Not untyped.Contains(toks(sig(0)).Text) Then Return -1
        If sig.Count = 1 Then Return sig(0)
        If sig.Count = 2 AndAlso IsName(toks, sig(1)) Then Return sig(0)
        If sig.Count = 3 AndAlso IsKw(toks, sig(1), "AS") AndAlso (IsName(toks, sig(2)) OrElse toks(sig(2)).Kind = TokKind.Str) Then Return sig(0)
        Return -1
    End Function

    ''' <summary>
    ''' INSERT INTO T [(列…)] SELECT @p, … の型なしパラメーターを入れ先の列の型で CAST する
    ''' (DISTINCT/GROUP BY があると PostgreSQL は text と決めてしまい、日時・数値の列に入らない)。
    ''' </summary>
    Private Shared Sub CastInsertSelectParams(toks As List(Of Tok), untyped As ICollection(Of String), cat As Catalog)
        If untyped.Count = 0 Then Return
        Dim i = NextSig(toks, FirstSig(toks))
        If IsKw(toks, i, "INTO") Then i = NextSig(toks, i)
        If Not IsName(toks, i) Then Return
        Dim table = If(toks(i).Orig, toks(i).Text)
        While IsOp(toks, NextSig(toks, i), ".") AndAlso IsName(toks, NextSig(toks, NextSig(toks, i)))
            i = NextSig(toks, NextSig(toks, i))
            table = If(toks(i).Orig, toks(i).Text)
        End While
        Dim cols As New List(Of String)
        Dim n = NextSig(toks, i)
        If IsOp(toks, n, "(") AndAlso Not IsKw(toks, NextSig(toks, n), "SELECT") Then
            Dim m = MatchParen(toks, n)
            If m < 0 Then Return
            For Each part In SplitComma(toks, n + 1, m)
                Dim s = SigIn(toks, part(0), part(1))
                If s.Count = 0 Then Return
                cols.Add(If(toks(s(s.Count - 1)).Orig, toks(s(s.Count - 1)).Text))
            Next
            n = NextSig(toks, m)
        End If
        ' 最上位の SELECT(UNION の各枝)
        Dim depth = 0
        For k = n To toks.Count - 1
            If IsOp(toks, k, "(") Then
                depth += 1
            ElseIf IsOp(toks, k, ")") Then
                depth -= 1
            ElseIf depth = 0 AndAlso IsKw(toks, k, "SELECT") Then
                Dim items = SelectItems(toks, k)
                For idx = items.Count - 1 To 0 Step -1
                    Dim pi = BareParam(toks, items(idx), untyped)
                    If pi < 0 Then Continue For
                    Dim pgType As String
                    If cols.Count > 0 Then
                        pgType = If(idx < cols.Count, cat.ColumnType(table, cols(idx), 0), Nothing)
                    Else
                        pgType = cat.ColumnType(table, Nothing, idx)
                    End If
                    WrapCast(toks, pi, pi, If(pgType, "varchar"))
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' 選択項目が型なしのパラメーターだけのとき varchar にする(PostgreSQL は text と決め、同じ
    ''' パラメーターを varchar の列と比べる箇所と食い違う)。
    ''' </summary>
    Private Shared Sub CastSelectListParams(toks As List(Of Tok), untyped As ICollection(Of String))
        If untyped.Count = 0 Then Return
        For k = toks.Count - 1 To 0 Step -1
            If Not IsKw(toks, k, "SELECT") Then Continue For
            Dim items = SelectItems(toks, k)
            For idx = items.Count - 1 To 0 Step -1
                Dim pi = BareParam(toks, items(idx), untyped)
                If pi >= 0 Then WrapCast(toks, pi, pi, "varchar")
            Next
        Next
    End Sub

    ' ================================================================ UPDATE / DELETE

    Private Class FromItem
        Public Name As String       ' 表名(最後の部分)、派生表なら Nothing
        Public NameText As String   ' 書かれたとおりの表名(dbo.T など)
        Public AliasName As String
    End Class

    ''' <summary>名前(a.b.c)を読む。最後の部分の位置を返す。</summary>
    Private Shared Function ReadDotted(toks As List(Of Tok), i As Integer, ByRef text As String, ByRef last As String) As Integer
        text = toks(i).Text
        last = If(toks(i).Orig, toks(i).Text)
        While IsOp(toks, NextSig(toks, i), ".") AndAlso IsName(toks, NextSig(toks, NextSig(toks, i)))
            i = NextSig(toks, NextSig(toks, i))
            text &= "." & toks(i).Text
            last = If(toks(i).Orig, toks(i).Text)
        End While
        Return i
    End Function

    ''' <summary>FROM 句の表(結合を含む)を読む。読めない形なら Nothing。</summary>
    Private Shared Function ParseFrom(toks As List(Of Tok), a As Integer, b As Integer) As List(Of FromItem)
        Dim items As New List(Of FromItem)
        Dim expectItem = True
        Dim i = a
        If toks(i).Kind = TokKind.Ws Then i = NextSig(toks, i)
        While i < b
            If expectItem Then
                Dim it As New FromItem
                If IsOp(toks, i, "(") Then
                    If Not IsKw(toks, NextSig(toks, i), "SELECT") Then Return Nothing
                    i = MatchParen(toks, i)
                    If i < 0 Then Return Nothing
                ElseIf IsName(toks, i) Then
                    Dim t As String = Nothing, l As String = Nothing
                    i = ReadDotted(toks, i, t, l)
                    it.NameText = t
                    it.Name = l
                Else
                    Return Nothing
                End If
                Dim n = NextSig(toks, i)
                If IsKw(toks, n, "AS") Then n = NextSig(toks, n)
                If n < b AndAlso IsName(toks, n) Then
                    it.AliasName = If(toks(n).Orig, toks(n).Text)
                    i = n
                End If
                items.Add(it)
                expectItem = False
            Else
                If IsOp(toks, i, ",") OrElse IsKw(toks, i, "JOIN") Then
                    expectItem = True
                ElseIf IsKw(toks, i, "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS") Then
                    ' 結合の種類
                ElseIf IsKw(toks, i, "ON") Then
                    ' 条件を飛ばす
                    Dim depth = 0
                    Dim k = NextSig(toks, i)
                    While k < b
                        If IsOp(toks, k, "(") Then
                            depth += 1
                        ElseIf IsOp(toks, k, ")") Then
                            depth -= 1
                        ElseIf depth = 0 AndAlso (IsKw(toks, k, "INNER", "LEFT", "RIGHT", "FULL", "CROSS", "JOIN") OrElse IsOp(toks, k, ",")) Then
                            Exit While
                        End If
                        k = NextSig(toks, k)
                    End While
                    i = PrevSig(toks, k)
                Else
                    ' A FROM clause using CROSS APPLY, OUTER APPLY or a table-valued function
                    ' gives Nothing here. The UPDATE or DELETE then goes through unchanged,
                    ' although SQL Server accepts it.
                    Return Nothing
                End If
            End If
            i = NextSig(toks, i)
        End While
        Return items
    End Function

    ''' <summary>UPDATE/DELETE の対象(名前または別名)に当たる FROM の表</summary>
    Private Shared Function FindTarget(items As List(Of FromItem), target As String) As FromItem
        For Each it In items
            If it.AliasName IsNot Nothing AndAlso String.Equals(it.AliasName, target, StringComparison.OrdinalIgnoreCase) Then Return it
        Next
        For Each it In items
            If it.Name IsNot Nothing AndAlso String.Equals(it.Name, target, StringComparison.OrdinalIgnoreCase) Then Return it
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' UPDATE: SET の「表.列 =」の表を外す。UPDATE T SET … FROM T [a] JOIN X ON … [WHERE …] は
    ''' UPDATE T [AS a] SET … FROM (SELECT a.ctid AS tds_ctid, X.* FROM T [a] JOIN X ON …) AS X
    ''' WHERE a.ctid = X.tds_ctid [AND (…)] にする(INNER/LEFT どちらの結合も SQL Server と同じ行になる)。
    ''' </summary>
    Private Shared Function RewriteUpdate(toks As List(Of Tok)) As String
        Dim f = FirstSig(toks)
        Dim ti = NextSig(toks, f)
        If Not IsName(toks, ti) Then Return TextOf(toks, 0, toks.Count).Trim()
        Dim tgtText As String = Nothing, tgt As String = Nothing
        Dim tEnd = ReadDotted(toks, ti, tgtText, tgt)
        Dim setIdx = FindAtLevel(toks, tEnd + 1, toks.Count, "SET")
        If setIdx < 0 Then Return TextOf(toks, 0, toks.Count).Trim()
        Dim fromIdx = FindAtLevel(toks, setIdx + 1, toks.Count, "FROM")
        Dim whereIdx = FindAtLevel(toks, If(fromIdx >= 0, fromIdx, setIdx) + 1, toks.Count, "WHERE")
        Dim setEnd = If(fromIdx >= 0, fromIdx, If(whereIdx >= 0, whereIdx, toks.Count))
        ' SET の「表.列 =」
        Dim parts = SplitComma(toks, setIdx + 1, setEnd)
        For p = parts.Count - 1 To 0 Step -1
            Dim sig = SigIn(toks, parts(p)(0), parts(p)(1))
            Dim eq = sig.FindIndex(Function(x) IsOp(toks, x, "="))
            If eq >= 3 AndAlso IsOp(toks, sig(eq - 2), ".") Then
                toks.RemoveRange(sig(0), sig(eq - 1) - sig(0))
            End If
        Next
        ' 位置を取り直す
        setIdx = FindAtLevel(toks, tEnd + 1, toks.Count, "SET")
        fromIdx = FindAtLevel(toks, setIdx + 1, toks.Count, "FROM")
        If fromIdx < 0 Then Return TextOf(toks, 0, toks.Count).Trim()
        whereIdx = FindAtLevel(toks, fromIdx + 1, toks.Count, "WHERE")
        Dim fromEnd = If(whereIdx >= 0, whereIdx, toks.Count)
        Dim items = ParseFrom(toks, fromIdx + 1, fromEnd)
        If items Is Nothing Then Return TextOf(toks, 0, toks.Count).Trim()
        Dim me_ = FindTarget(items, tgt)
        If me_ Is Nothing OrElse me_.Name Is Nothing Then Return TextOf(toks, 0, toks.Count).Trim()
        Dim q = If(me_.AliasName, me_.Name)
        Dim head = "UPDATE " & me_.NameText & If(me_.AliasName IsNot Nothing, " AS " & me_.AliasName, "")
        Dim setText = TextOf(toks, setIdx, fromIdx).TrimEnd()
        Dim whereText = If(whereIdx >= 0, TextOf(toks, whereIdx + 1, toks.Count).Trim(), Nothing)
        Dim others = items.Where(Function(x) x IsNot me_).ToList()
        If others.Count = 0 Then
            Return head & " " & setText & If(whereText IsNot Nothing, " WHERE " & whereText, "")
        End If
        ' An UPDATE … FROM that joins two or more other tables, or a derived table without an
        ' alias, is passed through unchanged rather than rewritten, although SQL Server accepts
        ' both.
        If others.Count > 1 OrElse others(0).Name Is Nothing AndAlso others(0).AliasName Is Nothing Then
            Return TextOf(toks, 0, toks.Count).Trim()
        End If
        Dim ox = If(others(0).AliasName, others(0).Name)
        Return head & " " & setText &
               " FROM (SELECT " & q & ".ctid AS tds_ctid, " & ox & ".* FROM " & TextOf(toks, fromIdx + 1, fromEnd).Trim() & ") AS " & ox &
               " WHERE " & q & ".ctid = " & ox & ".tds_ctid" & If(whereText IsNot Nothing, " AND (" & whereText & ")", "")
    End Function

    ''' <summary>
    ''' DELETE T WHERE … → DELETE FROM T WHERE …。DELETE [FROM] T FROM … [WHERE …] →
    ''' DELETE FROM T WHERE ctid IN (SELECT a.ctid FROM … [WHERE …])。
    ''' </summary>
    Private Shared Function RewriteDelete(toks As List(Of Tok)) As String
        Dim f = FirstSig(toks)
        Dim ti = NextSig(toks, f)
        If IsKw(toks, ti, "FROM") Then ti = NextSig(toks, ti)
        If Not IsName(toks, ti) Then Return TextOf(toks, 0, toks.Count).Trim()
        Dim tgtText As String = Nothing, tgt As String = Nothing
        Dim tEnd = ReadDotted(toks, ti, tgtText, tgt)
        Dim fromIdx = FindAtLevel(toks, tEnd + 1, toks.Count, "FROM")
        If fromIdx < 0 Then
            Return "DELETE FROM " & TextOf(toks, ti, toks.Count).Trim()
        End If
        Dim whereIdx = FindAtLevel(toks, fromIdx + 1, toks.Count, "WHERE")
        Dim items = ParseFrom(toks, fromIdx + 1, If(whereIdx >= 0, whereIdx, toks.Count))
        If items Is Nothing Then Return TextOf(toks, 0, toks.Count).Trim()
        Dim me_ = FindTarget(items, tgt)
        If me_ Is Nothing OrElse me_.Name Is Nothing Then Return TextOf(toks, 0, toks.Count).Trim()
        Dim q = If(me_.AliasName, me_.Name)
        Return "DELETE FROM " & me_.NameText & " WHERE ctid IN (SELECT " & q & ".ctid FROM " & TextOf(toks, fromIdx + 1, toks.Count).Trim() & ")"
    End Function

    ''' <summary>SQL の中の @パラメーター名(書き換え後の文から、実行時に渡すものを選ぶ)</summary>
    Public Shared Function ParamNames(sql As String) As HashSet(Of String)
        Dim r As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each t In Tokenize(sql)
            If t.Kind = TokKind.Param Then r.Add(t.Text)
        Next
        Return r
    End Function
End Class
