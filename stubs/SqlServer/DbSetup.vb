' SQL Server の代役(スタンドイン)です。本物の SQL Server の代わりに TDS で応答し、T-SQL を
' PostgreSQL 用に書き換えて私設の PostgreSQL クラスタで実行します。
' このファイル: データベースの作成(T-SQL の関数・演算子を PostgreSQL に用意する)、
' database/*.sql(GO 区切りの T-SQL)の読み込み、表と列の型の読み出し。
Imports Npgsql

Public Module DbSetup

    ''' <summary>データベース作成時に作る、T-SQL の関数・演算子の PostgreSQL 版</summary>
    Private Const CompatSql As String = "
CREATE SCHEMA IF NOT EXISTS dbo;

-- ISNULL(a, b)
CREATE FUNCTION public.isnull(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE AS 'SELECT COALESCE($1, $2)';

-- STR(n): 10 桁右寄せ、小数なし
CREATE FUNCTION public.str(numeric) RETURNS text
    LANGUAGE sql IMMUTABLE AS 'SELECT lpad(round($1)::text, 10)';

-- GETDATE()
CREATE FUNCTION public.getdate() RETURNS timestamp(3)
    LANGUAGE sql STABLE AS 'SELECT statement_timestamp()::timestamp(3)';

-- 文字列の + (NULL を含めば NULL)
CREATE FUNCTION public.tsql_plus(text, text) RETURNS text
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 || $2';
CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = public.tsql_plus);

-- CONVERT(VARCHAR, x [, 様式])
CREATE FUNCTION public.convert_varchar(timestamp, integer) RETURNS text
    LANGUAGE sql IMMUTABLE AS $$
    SELECT CASE $2
        WHEN 111 THEN to_char($1, 'YYYY/MM/DD')
        WHEN 112 THEN to_char($1, 'YYYYMMDD')
        WHEN 11 THEN to_char($1, 'YY/MM/DD')
        WHEN 12 THEN to_char($1, 'YYMMDD')
        WHEN 101 THEN to_char($1, 'MM/DD/YYYY')
        WHEN 103 THEN to_char($1, 'DD/MM/YYYY')
        WHEN 23 THEN to_char($1, 'YYYY-MM-DD')
        WHEN 108 THEN to_char($1, 'HH24:MI:SS')
        WHEN 120 THEN to_char($1, 'YYYY-MM-DD HH24:MI:SS')
        WHEN 20 THEN to_char($1, 'YYYY-MM-DD HH24:MI:SS')
        WHEN 121 THEN to_char($1, 'YYYY-MM-DD HH24:MI:SS.MS')
        WHEN 21 THEN to_char($1, 'YYYY-MM-DD HH24:MI:SS.MS')
        ELSE $1::text END $$;
CREATE FUNCTION public.convert_varchar(text, integer) RETURNS text
    LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE FUNCTION public.convert_varchar(anyelement) RETURNS text
    LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE FUNCTION public.convert_varchar(text) RETURNS text
    LANGUAGE sql IMMUTABLE AS 'SELECT $1';

-- DATEADD(部分, n, 日時)
CREATE FUNCTION public.dateadd(text, numeric, timestamp) RETURNS timestamp
    LANGUAGE sql IMMUTABLE AS $$
    SELECT $3 + CASE lower($1)
        WHEN 'dd' THEN make_interval(days => trunc($2)::int)
        WHEN 'd' THEN make_interval(days => trunc($2)::int)
        WHEN 'day' THEN make_interval(days => trunc($2)::int)
        WHEN 'dy' THEN make_interval(days => trunc($2)::int)
        WHEN 'y' THEN make_interval(days => trunc($2)::int)
        WHEN 'dayofyear' THEN make_interval(days => trunc($2)::int)
        WHEN 'wk' THEN make_interval(weeks => trunc($2)::int)
        WHEN 'ww' THEN make_interval(weeks => trunc($2)::int)
        WHEN 'week' THEN make_interval(weeks => trunc($2)::int)
        WHEN 'mm' THEN make_interval(months => trunc($2)::int)
        WHEN 'm' THEN make_interval(months => trunc($2)::int)
        WHEN 'month' THEN make_interval(months => trunc($2)::int)
        WHEN 'qq' THEN make_interval(months => 3 * trunc($2)::int)
        WHEN 'quarter' THEN make_interval(months => 3 * trunc($2)::int)
        WHEN 'yy' THEN make_interval(years => trunc($2)::int)
        WHEN 'yyyy' THEN make_interval(years => trunc($2)::int)
        WHEN 'year' THEN make_interval(years => trunc($2)::int)
        WHEN 'hh' THEN make_interval(hours => trunc($2)::int)
        WHEN 'hour' THEN make_interval(hours => trunc($2)::int)
        WHEN 'mi' THEN make_interval(mins => trunc($2)::int)
        WHEN 'n' THEN make_interval(mins => trunc($2)::int)
        WHEN 'minute' THEN make_interval(mins => trunc($2)::int)
        WHEN 'ss' THEN make_interval(secs => trunc($2))
        WHEN 's' THEN make_interval(secs => trunc($2))
        WHEN 'second' THEN make_interval(secs => trunc($2))
        WHEN 'ms' THEN make_interval(secs => trunc($2) / 1000)
        WHEN 'millisecond' THEN make_interval(secs => trunc($2) / 1000)
        END $$;

-- DATEDIFF(部分, a, b): 境界を越えた数(T-SQL と同じ)
CREATE FUNCTION public.datediff(text, timestamp, timestamp) RETURNS integer
    LANGUAGE sql IMMUTABLE AS $$
    SELECT CASE lower($1)
        WHEN 'dd' THEN $3::date - $2::date
        WHEN 'd' THEN $3::date - $2::date
        WHEN 'day' THEN $3::date - $2::date
        WHEN 'dy' THEN $3::date - $2::date
        WHEN 'y' THEN $3::date - $2::date
        WHEN 'wk' THEN (date_trunc('week', $3 + interval '1 day')::date - date_trunc('week', $2 + interval '1 day')::date) / 7
        WHEN 'mm' THEN ((extract(year FROM $3) - extract(year FROM $2)) * 12 + extract(month FROM $3) - extract(month FROM $2))::int
        WHEN 'm' THEN ((extract(year FROM $3) - extract(year FROM $2)) * 12 + extract(month FROM $3) - extract(month FROM $2))::int
        WHEN 'month' THEN ((extract(year FROM $3) - extract(year FROM $2)) * 12 + extract(month FROM $3) - extract(month FROM $2))::int
        WHEN 'yy' THEN (extract(year FROM $3) - extract(year FROM $2))::int
        WHEN 'yyyy' THEN (extract(year FROM $3) - extract(year FROM $2))::int
        WHEN 'year' THEN (extract(year FROM $3) - extract(year FROM $2))::int
        WHEN 'hh' THEN (extract(epoch FROM date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600)::int
        WHEN 'hour' THEN (extract(epoch FROM date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600)::int
        WHEN 'mi' THEN (extract(epoch FROM date_trunc('minute', $3) - date_trunc('minute', $2)) / 60)::int
        WHEN 'n' THEN (extract(epoch FROM date_trunc('minute', $3) - date_trunc('minute', $2)) / 60)::int
        WHEN 'minute' THEN (extract(epoch FROM date_trunc('minute', $3) - date_trunc('minute', $2)) / 60)::int
        WHEN 'ss' THEN extract(epoch FROM date_trunc('second', $3) - date_trunc('second', $2))::int
        WHEN 's' THEN extract(epoch FROM date_trunc('second', $3) - date_trunc('second', $2))::int
        WHEN 'second' THEN extract(epoch FROM date_trunc('second', $3) - date_trunc('second', $2))::int
        END $$;

-- 日時と数値の + / -(SQL Server の datetime ± 日数)
CREATE FUNCTION public.tsql_ts_plus_days(timestamp, numeric) RETURNS timestamp
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 + $2 * interval ''1 day''';
CREATE FUNCTION public.tsql_ts_minus_days(timestamp, numeric) RETURNS timestamp
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 - $2 * interval ''1 day''';
CREATE OPERATOR public.+ (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = public.tsql_ts_plus_days);
CREATE OPERATOR public.- (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = public.tsql_ts_minus_days);

-- 文字列と数値の = / <>(SQL Server は文字列を数値にして比べる: DIV1_CD IN (81,82) など。空文字列は 0)
CREATE FUNCTION public.tsql_text_eq_num(text, numeric) RETURNS boolean
    LANGUAGE sql IMMUTABLE STRICT AS $$
    SELECT CASE WHEN $1 ~ '^\s*$' THEN 0 = $2
                WHEN $1 ~ '^\s*[-+]?([0-9]+\.?[0-9]*|\.[0-9]+)\s*$' THEN $1::numeric = $2 ELSE false END $$;
CREATE FUNCTION public.tsql_num_eq_text(numeric, text) RETURNS boolean
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT public.tsql_text_eq_num($2, $1)';
CREATE FUNCTION public.tsql_text_ne_num(text, numeric) RETURNS boolean
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT NOT public.tsql_text_eq_num($1, $2)';
CREATE FUNCTION public.tsql_num_ne_text(numeric, text) RETURNS boolean
    LANGUAGE sql IMMUTABLE STRICT AS 'SELECT NOT public.tsql_text_eq_num($2, $1)';
CREATE OPERATOR public.= (LEFTARG = text, RIGHTARG = numeric, FUNCTION = public.tsql_text_eq_num);
CREATE OPERATOR public.= (LEFTARG = numeric, RIGHTARG = text, FUNCTION = public.tsql_num_eq_text);
CREATE OPERATOR public.<> (LEFTARG = text, RIGHTARG = numeric, FUNCTION = public.tsql_text_ne_num);
CREATE OPERATOR public.<> (LEFTARG = numeric, RIGHTARG = text, FUNCTION = public.tsql_num_ne_text);
"

    ''' <summary>データベースを作り直し、スクリプトを流す。</summary>
    Public Function Init(cfg As Settings, scriptDir As String) As Boolean
        Using c As New NpgsqlConnection(cfg.PgConnectionString("postgres"))
            c.Open()
            Dim exists As Boolean
            Using cmd As New NpgsqlCommand("SELECT count(*) FROM pg_database WHERE datname = @n", c)
                cmd.Parameters.AddWithValue("n", cfg.Database)
                exists = CLng(cmd.ExecuteScalar()) > 0
            End Using
            Dim q = """" & cfg.Database.Replace("""", """""") & """"
            If exists Then Exec(c, "DROP DATABASE " & q)
            ' With LC_COLLATE 'C', 'a' = 'A' is false and text sorts by code point, so results
            ' differ wherever SQL Server uses a case-insensitive collation.
            Exec(c, "CREATE DATABASE " & q & " ENCODING 'UTF8' LC_COLLATE 'C' LC_CTYPE 'C' TEMPLATE template0")
            Exec(c, "ALTER DATABASE " & q & " SET search_path = dbo, public")
            Exec(c, "ALTER DATABASE " & q & " SET DateStyle = 'ISO, MDY'")
        End Using
        Program.Log("database " & cfg.Database & " created")
        Using c As New NpgsqlConnection(cfg.PgConnectionString(cfg.Database))
            c.Open()
            ' These T-SQL look-alikes differ from SQL Server in several ways. ISNULL returns the
            ' common type of both arguments, not the type of the first. STR has only the
            ' one-argument form, and it truncates instead of giving asterisks when the number
            ' needs more than 10 characters. CONVERT to VARCHAR with an unlisted or no style gives
            ' PostgreSQL's ISO text, not 'mon dd yyyy hh:miAM', and is never cut to 30 characters.
            ' DATEADD and DATEDIFF give NULL for unlisted date parts, and DATEDIFF lacks ww, week,
            ' quarter and millisecond. Comparing non-numeric text with a number gives false, where
            ' SQL Server raises a conversion error.
            Exec(c, CompatSql)
            If Not IO.Directory.Exists(scriptDir) Then
                Program.Log("no script folder " & scriptDir)
                Return True
            End If
            Dim files = IO.Directory.GetFiles(scriptDir, "*.sql").OrderBy(Function(x) IO.Path.GetFileName(x), StringComparer.Ordinal).ToList()
            Dim cat = LoadCatalog(c)
            For Each file In files
                Dim text = IO.File.ReadAllText(file)
                Dim batches = SplitGo(text)
                Program.Log("loading " & IO.Path.GetFileName(file) & " (" & batches.Count & " batches)")
                Exec(c, "BEGIN")
                For b = 0 To batches.Count - 1
                    For Each st In Rewriter.Rewrite(batches(b), Nothing, cat)
                        If st.Sql = "" Then Continue For
                        Try
                            Exec(c, st.Sql)
                        Catch ex As PostgresException
                            Console.Error.WriteLine(String.Format("{0}: batch {1}: {2}{3}  T-SQL: {4}{3}  PostgreSQL: {5}",
                                                                  IO.Path.GetFileName(file), b + 1, ex.Message, vbLf, st.Original, st.Sql))
                            Return False
                        End Try
                        If st.Verb = "CREATE" OrElse st.Verb = "ALTER" OrElse st.Verb = "DROP" Then cat = LoadCatalog(c)
                    Next
                Next
                Exec(c, "COMMIT")
            Next
            Return True
        End Using
    End Function

    ''' <summary>GO だけの行でバッチに分ける。</summary>
    Public Function SplitGo(text As String) As List(Of String)
        Dim r As New List(Of String)
        Dim sb As New System.Text.StringBuilder
        For Each line In text.Replace(vbCrLf, vbLf).Split(ChrW(10))
            ' A line such as GO 5 is not a separator here, unlike sqlcmd, where GO takes an
            ' optional repeat count.
            If line.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                If sb.ToString().Trim() <> "" Then r.Add(sb.ToString())
                sb.Clear()
            Else
                sb.Append(line).Append(vbLf)
            End If
        Next
        If sb.ToString().Trim() <> "" Then r.Add(sb.ToString())
        Return r
    End Function

    Private Sub Exec(c As NpgsqlConnection, sql As String)
        Using cmd As New NpgsqlCommand(sql, c)
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>dbo スキーマの表と列の型を読む。</summary>
    Public Function LoadCatalog(c As NpgsqlConnection) As Catalog
        Dim cat As New Catalog
        Using cmd As New NpgsqlCommand("SELECT cl.relname, a.attname, format_type(a.atttypid, NULL) FROM pg_attribute a " &
                                       "JOIN pg_class cl ON cl.oid = a.attrelid JOIN pg_namespace n ON n.oid = cl.relnamespace " &
                                       "WHERE n.nspname = 'dbo' AND cl.relkind IN ('r', 'v', 'p') AND a.attnum > 0 AND NOT a.attisdropped " &
                                       "ORDER BY cl.relname, a.attnum", c)
            Using r = cmd.ExecuteReader()
                While r.Read()
                    cat.Add(r.GetString(0), r.GetString(1), r.GetString(2))
                End While
            End Using
        End Using
        Return cat
    End Function
End Module
