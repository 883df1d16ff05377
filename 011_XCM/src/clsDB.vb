Imports System.Reflection

''' <summary>
''' SQL Server（System.Data.SqlClient）の接続1本に、通常系コマンド（setSQL, setParam, setVal, execQuery,
''' execNonQuery）とデータアダプタ（setSQLDa, setParamDa, setValDa, execQueryDa）を持ちます。
''' setSQL → setParam（パラメータごと）→ setVal → execQuery / execNonQuery の順に呼びます。
''' 接続は Dispose または再試行（retryFlg）まで開いたままです。接続先は環境定義ファイルの設定から作ります。
''' SqlException は加工せずに呼出し元へ返します（ログ出力のみ行います）。
''' </summary>
Public Class clsDB
    Implements IDisposable

#Region "列挙"
    ''' <summary>
    ''' パラメータのデータ型
    ''' </summary>
    Public Enum Enum_dbType
        ''' <summary>
        ''' The values skip 1 and 4. makeParam switches on these members, so only these four receive
        ''' an explicit SqlDbType.
        ''' </summary>
        [INTEGER] = 0   '整数
        [DATE] = 2      '日付時刻
        NUMBER = 3      '数値（小数あり）
        [STRING] = 5    '文字列
    End Enum

    ''' <summary>
    ''' トランザクション制御
    ''' </summary>
    Public Enum Enum_TranCtl
        tranStart = 0       '開始
        tranCom = 1         'コミット
        tranRollBack = 2    'ロールバック
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' chkCmd and chkDa throw this message when the connection or the matching command has not been
    ''' created yet.
    ''' </summary>
    Private Const NOTCONNECT As String = "接続が確立していません"
    ''' <summary>
    ''' この語句（更新ロックのヒント）を含む SELECT を execQuery(autoTran=True) で実行すると、
    ''' トランザクションを開始し、次の execNonQuery がまとめてコミットします。
    ''' </summary>
    Public Const forupdate As String = "UPDLOCK"
#End Region

#Region "変数"
    Private connStr As String = Nothing
    ''' <summary>
    ''' The default is 30 seconds; the constructor replaces it only with a DBTimeout greater than 0
    ''' from the configuration.
    ''' </summary>
    Private cmdTimeout As Integer = 30
    ''' <summary>
    ''' One connection is shared by the normal command and the adapter's SELECT. Because prepare
    ''' attaches tran to both, they run inside the same transaction.
    ''' </summary>
    Private con As SqlConnection = Nothing
    Private sqlCmd As SqlCommand = Nothing
    Private sqlDa As SqlDataAdapter = Nothing
    ''' <summary>
    ''' This is the current transaction, or Nothing when none is active. statTran reports it, and
    ''' endTran is the single place that clears it while the connection stays.
    ''' </summary>
    Private tran As SqlTransaction = Nothing
    '更新ロック付き SELECT で開始したトランザクションなら True
    Private forUpdTran As Boolean = False
    ''' <summary>
    ''' Set after the first Dispose, so any later Dispose call does nothing.
    ''' </summary>
    Protected disposed As Boolean = False
#End Region

#Region "コンストラクタ・デストラクタ"
    ''' <summary>
    ''' clsSysMst.ctlConfigData の設定で接続します（接続は最初の SQL 設定時）。
    ''' </summary>
    Public Sub New()
        ' This uses the shared configuration held by clsSysMst. The connection opens later, at the
        ' first setSQL, setSQLDa, ctlTran or execute.
        Me.New(clsSysMst.ctlConfigData, False)
    End Sub

    Public Sub New(ByVal cfg As datConfig)
        Me.New(cfg, False)
    End Sub

    ''' <summary>
    ''' openNow が True の場合はこの場で接続を開きます（接続できなければ例外）。False の場合は最初の SQL 設定時に開きます。
    ''' </summary>
    Public Sub New(ByVal cfg As datConfig, ByVal openNow As Boolean)
        ' A Nothing argument falls back to the shared configuration. Construction fails only when
        ' that is also Nothing.
        If cfg Is Nothing Then
            cfg = clsSysMst.ctlConfigData
        End If
        If cfg Is Nothing Then
            Throw New Exception("環境定義ファイルの設定がありません")
        End If
        connStr = getConnectionString(cfg)
        ' Zero or negative values keep the 30-second default. For example, DBTimeout 60 sets both
        ' this command timeout and the connect timeout in getConnectionString to 60.
        If cfg.DBTimeout > 0 Then
            cmdTimeout = cfg.DBTimeout
        End If
        If openNow Then
            openCon()
        End If
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The order matters here. The pending transaction is rolled back while the connection is
        ' still open, and only then are the adapter, the command and the connection released.
        ' Errors from the rollback are swallowed so the release still happens.
        If Not Me.disposed Then
            Try
                '未確定のトランザクションはロールバック
                endTran(False)
            Catch ex As Exception
                'ignore
            End Try
            initDa()
            initCmd()
            initCon()
        End If
        Me.disposed = True
    End Sub
#End Region

#Region "接続"
    Private Shared Function getConnectionString(ByVal cfg As datConfig) As String
        ' The builder escapes each value, so a server, database, user or password containing ; or
        ' = cannot break the connection string format.
        Dim sb As New SqlConnectionStringBuilder
        sb.DataSource = cfg.DBServer
        sb.InitialCatalog = cfg.DBName
        sb.UserID = cfg.DBUser
        sb.Password = cfg.DBPassword
        ' This uses SQL Server authentication with the configured user and password, not Windows
        ' login.
        sb.IntegratedSecurity = False
        If cfg.DBTimeout > 0 Then
            sb.ConnectTimeout = cfg.DBTimeout
        End If
        Return sb.ConnectionString
    End Function

    Private Sub openCon()
        ' A connection is created and opened only when con is Nothing. Calling initCon first is
        ' what forces a fresh connection.
        If con Is Nothing Then
            con = New SqlConnection(connStr)
            con.Open()
        End If
    End Sub

    Private Sub initCon()
        If con IsNot Nothing Then
            Try
                con.Dispose()
            Catch ex As Exception
                'ignore
            Finally
                ' Disposing the connection ends its transaction too, so tran and the lock flag are
                ' reset along with con.
                con = Nothing
                tran = Nothing
                forUpdTran = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 更新ロック付き SELECT で開始したトランザクションは、コマンドを捨てる前にロールバックします。
    ''' </summary>
    Private Sub initCmd()
        If sqlCmd IsNot Nothing Then
            Try
                ' A transaction started by an UPDLOCK query has no caller managing it, so it is
                ' rolled back before the command is dropped. A transaction from ctlTran is left
                ' for its caller.
                If forUpdTran Then
                    endTran(False)
                End If
                sqlCmd.Dispose()
            Catch ex As Exception
                'ignore
            Finally
                sqlCmd = Nothing
                forUpdTran = False
            End Try
        End If
    End Sub

    Private Sub initDa()
        If sqlDa IsNot Nothing Then
            Try
                If sqlDa.SelectCommand IsNot Nothing Then
                    sqlDa.SelectCommand.Dispose()
                End If
                sqlDa.Dispose()
            Catch ex As Exception
                'ignore
            Finally
                sqlDa = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' 実行前に、コマンドへ現在の接続とトランザクションを付けます。
    ''' </summary>
    Private Sub prepare(ByVal cmd As SqlCommand)
        ' Every execution passes through here. A connection discarded by a retry is reopened, and
        ' the current tran (or Nothing) is attached just before running.
        openCon()
        cmd.Connection = con
        ' SqlClient rejects a command on a connection with a pending local transaction unless the
        ' command carries that transaction, so tran is copied on every execution.
        cmd.Transaction = tran
        cmd.CommandTimeout = cmdTimeout
    End Sub
#End Region

#Region "SQL設定"
    Public Sub setSQL(ByVal str As String)
        setSQL(str, False)
    End Sub

    ''' <summary>
    ''' 通常系の SQL を設定します。前の SQL のパラメータは消えます。
    ''' retryFlg が True の場合はコマンドと接続を捨てて接続し直します。
    ''' </summary>
    Public Sub setSQL(ByVal str As String, ByVal retryFlg As Boolean)
        Try
            ' A retry discards the command (rolling back an UPDLOCK transaction) and the
            ' connection. Disposing the connection also drops any ctlTran transaction without
            ' committing it.
            If retryFlg Then
                initCmd()
                initCon()
            End If
            openCon()
            ' The same command object is reused across statements; only its text changes and its
            ' parameters are cleared. setParam must therefore follow each setSQL.
            If sqlCmd Is Nothing Then
                sqlCmd = New SqlCommand(str, con)
            Else
                sqlCmd.CommandText = str
                sqlCmd.Parameters.Clear()
            End If
        Catch ex As Exception
            ' The SQL text is passed explicitly because sqlCmd may still hold the previous
            ' statement, or may not exist yet, when this fails.
            putLog(str)
            Throw
        End Try
    End Sub

    Public Sub setSQLDa(ByVal str As String)
        setSQLDa(str, False)
    End Sub

    ''' <summary>
    ''' データアダプタの SELECT を設定します（通常系と同じ接続で実行）。
    ''' </summary>
    Public Sub setSQLDa(ByVal str As String, ByVal retryFlg As Boolean)
        Try
            If retryFlg Then
                ' A retry here discards the adapter and the connection but keeps sqlCmd. The next
                ' prepare rebinds the command to the new connection.
                initDa()
                initCon()
            End If
            openCon()
            If sqlDa Is Nothing Then
                sqlDa = New SqlDataAdapter()
                ' The command is created on con, but prepare attaches the current connection and
                ' transaction again before each Fill.
                sqlDa.SelectCommand = New SqlCommand(str, con)
            Else
                sqlDa.SelectCommand.CommandText = str
                sqlDa.SelectCommand.Parameters.Clear()
            End If
        Catch ex As Exception
            putLog(str)
            Throw
        End Try
    End Sub
#End Region

#Region "パラメータ定義"
    ''' <summary>
    ''' 型を指定しないパラメータ（型は設定値から決まります）
    ''' </summary>
    Public Sub setParam(ByVal str As String)
        chkCmd()
        ' The parameter has no SqlDbType; SqlClient infers the type from the value assigned later
        ' by setVal.
        sqlCmd.Parameters.Add(New SqlParameter() With {.ParameterName = str})
    End Sub

    Public Sub setParam(ByVal str As String, ByVal dbType As Enum_dbType)
        chkCmd()
        ' The name must match the placeholder in the SQL, because setVal later finds the parameter
        ' by exactly this name.
        sqlCmd.Parameters.Add(makeParam(str, dbType))
    End Sub

    Public Sub setParamDa(ByVal str As String)
        chkDa()
        sqlDa.SelectCommand.Parameters.Add(New SqlParameter() With {.ParameterName = str})
    End Sub

    Public Sub setParamDa(ByVal str As String, ByVal dbType As Enum_dbType)
        chkDa()
        sqlDa.SelectCommand.Parameters.Add(makeParam(str, dbType))
    End Sub

    Private Shared Function makeParam(ByVal str As String, ByVal dbType As Enum_dbType) As SqlParameter
        ' NUMBER is sent as decimal with precision 18 and scale 4, and STRING as nvarchar(4000).
        ' Any other numeric value of Enum_dbType gets no explicit type.
        Dim prm As New SqlParameter() With {.ParameterName = str}
        Select Case dbType
            Case Enum_dbType.INTEGER
                prm.SqlDbType = SqlDbType.Int
            Case Enum_dbType.DATE
                prm.SqlDbType = SqlDbType.DateTime
            Case Enum_dbType.NUMBER
                prm.SqlDbType = SqlDbType.Decimal
                prm.Precision = 18
                prm.Scale = 4
            Case Enum_dbType.STRING
                prm.SqlDbType = SqlDbType.NVarChar
                prm.Size = 4000
            Case Else
                '型は設定値から決める
        End Select
        Return prm
    End Function

    Private Sub chkCmd()
        ' Both objects must exist, so calling setParam or setVal before any setSQL throws
        ' NOTCONNECT.
        If con Is Nothing OrElse sqlCmd Is Nothing Then
            Throw New Exception(NOTCONNECT)
        End If
    End Sub

    Private Sub chkDa()
        If con Is Nothing OrElse sqlDa Is Nothing Then
            Throw New Exception(NOTCONNECT)
        End If
    End Sub
#End Region

#Region "パラメータ設定（通常系）"
    ''' <summary>
    ''' NULL を設定します。
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String)
        chkCmd()
        ' Indexing by a name never added with setParam throws, because Parameters(name) finds no
        ' such parameter.
        sqlCmd.Parameters(strPrm).Value = DBNull.Value
    End Sub

    ''' <summary>
    ''' Nothing と空文字は NULL になります。
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String, ByVal strVal As String)
        ' Nothing and the empty string both become NULL. To send an empty string instead, use the
        ' overload with nullFlg False.
        setVal(strPrm, strVal, String.IsNullOrEmpty(strVal))
    End Sub

    ''' <summary>
    ''' nullFlg が True なら値に関係なく NULL。
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String, ByVal strVal As String, ByVal nullFlg As Boolean)
        chkCmd()
        sqlCmd.Parameters(strPrm).Value = toDbValue(strVal, nullFlg)
    End Sub

    ''' <summary>
    ''' 0 は NULL になります。0 を送る場合は nullFlg=False の形を使います。
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String, ByVal intVal As Integer)
        ' For example, setVal(name, 0) sends NULL, while setVal(name, 0, False) sends 0.
        setVal(strPrm, intVal, intVal = 0)
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal intVal As Integer, ByVal nullFlg As Boolean)
        chkCmd()
        sqlCmd.Parameters(strPrm).Value = toDbValue(intVal, nullFlg)
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal numericVal As Decimal)
        setVal(strPrm, numericVal, numericVal = 0)
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal numericVal As Decimal, ByVal nullFlg As Boolean)
        chkCmd()
        sqlCmd.Parameters(strPrm).Value = toDbValue(numericVal, nullFlg)
    End Sub

    ''' <summary>
    ''' Decimal に変換して送ります。0 は NULL になります。
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String, ByVal dblVal As Double)
        ' CDec throws OverflowException for a Double beyond the Decimal range, such as 1E30, and
        ' for NaN.
        setVal(strPrm, CDec(dblVal), dblVal = 0)
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal dblVal As Double, ByVal nullFlg As Boolean)
        setVal(strPrm, CDec(dblVal), nullFlg)
    End Sub

    ''' <summary>
    ''' Nothing（Date.MinValue）は NULL になります。
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String, ByVal dtVal As DateTime)
        ' dtVal = Nothing compares against Date.MinValue (0001-01-01 00:00:00), so only that exact
        ' value becomes NULL.
        setVal(strPrm, dtVal, dtVal = Nothing)
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal dtVal As DateTime, ByVal nullFlg As Boolean)
        chkCmd()
        ' Dates are sent as given. A parameter typed DATE is DateTime on the server side, whose
        ' range starts in 1753, so earlier dates fail when the command runs.
        sqlCmd.Parameters(strPrm).Value = toDbValue(dtVal, nullFlg)
    End Sub
#End Region

#Region "パラメータ設定（DA）"
    Public Sub setValDa(ByVal strPrm As String)
        chkDa()
        sqlDa.SelectCommand.Parameters(strPrm).Value = DBNull.Value
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal strVal As String)
        ' The same null rules as setVal apply, but to the parameters of the adapter's SELECT,
        ' which setParamDa must have added.
        setValDa(strPrm, strVal, String.IsNullOrEmpty(strVal))
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal strVal As String, ByVal nullFlg As Boolean)
        chkDa()
        sqlDa.SelectCommand.Parameters(strPrm).Value = toDbValue(strVal, nullFlg)
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal intVal As Integer)
        ' As with setVal, 0 becomes NULL here; use the nullFlg False overload to send 0.
        setValDa(strPrm, intVal, intVal = 0)
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal intVal As Integer, ByVal nullFlg As Boolean)
        chkDa()
        sqlDa.SelectCommand.Parameters(strPrm).Value = toDbValue(intVal, nullFlg)
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal numericVal As Decimal)
        setValDa(strPrm, numericVal, numericVal = 0)
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal numericVal As Decimal, ByVal nullFlg As Boolean)
        chkDa()
        sqlDa.SelectCommand.Parameters(strPrm).Value = toDbValue(numericVal, nullFlg)
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal dblVal As Double)
        setValDa(strPrm, CDec(dblVal), dblVal = 0)
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal dblVal As Double, ByVal nullFlg As Boolean)
        setValDa(strPrm, CDec(dblVal), nullFlg)
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal dtVal As DateTime)
        ' Date.MinValue becomes NULL, and any other date is sent as given.
        setValDa(strPrm, dtVal, dtVal = Nothing)
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal dtVal As DateTime, ByVal nullFlg As Boolean)
        chkDa()
        sqlDa.SelectCommand.Parameters(strPrm).Value = toDbValue(dtVal, nullFlg)
    End Sub

    Private Shared Function toDbValue(ByVal val As Object, ByVal nullFlg As Boolean) As Object
        ' nullFlg takes priority over the value, and a value of Nothing also becomes NULL whatever
        ' the flag says.
        If nullFlg OrElse val Is Nothing Then
            Return DBNull.Value
        End If
        Return val
    End Function
#End Region

#Region "クエリ実行"
    Public Function execQuery(ByVal t As Type, ByRef ar As ArrayList) As Integer
        ' autoTran defaults to True, so a SELECT containing UPDLOCK opens a transaction that the
        ' next execNonQuery commits.
        Return execQuery(t, ar, True)
    End Function

    ''' <summary>
    ''' 結果の各行を t の新しいインスタンスにして ar に追加し、追加した件数を返します（ar はクリアしません）。
    ''' t で宣言された Public なフィールドに、同じ名前の列の値を入れます（NULL は既定値のまま）。
    ''' autoTran が True で、SQL が更新ロック（UPDLOCK）付きでトランザクションが無い場合は、ここでトランザクションを開始します。
    ''' </summary>
    Public Function execQuery(ByVal t As Type, ByRef ar As ArrayList, ByVal autoTran As Boolean) As Integer
        Dim cnt As Integer = 0
        ' Only public instance fields declared on t itself are filled. Inherited fields and
        ' properties are ignored.
        Dim finfos As FieldInfo() = t.GetFields(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
        Dim started As Boolean = False
        Try
            chkCmd()
            If autoTran AndAlso tran Is Nothing AndAlso
               sqlCmd.CommandText.IndexOf(forupdate, StringComparison.OrdinalIgnoreCase) >= 0 Then
                tran = con.BeginTransaction()
                ' The flag marks the transaction as belonging to this class. execNonQuery(True)
                ' then commits it, and initCmd rolls it back if no update follows.
                forUpdTran = True
                started = True
            End If
            prepare(sqlCmd)

            Using reader As SqlDataReader = sqlCmd.ExecuteReader()
                ' One ordinal is looked up per field, once, before any row is read. GetOrdinal
                ' falls back to a case-insensitive match, and it fails even when the query returns
                ' no rows.
                Dim ords(finfos.Length - 1) As Integer
                For i As Integer = 0 To finfos.Length - 1
                    '列が無い場合は例外
                    ords(i) = reader.GetOrdinal(finfos(i).Name)
                Next
                Do While reader.Read()
                    ' t needs a public parameterless constructor; without one,
                    ' Activator.CreateInstance throws.
                    Dim obj As Object = Activator.CreateInstance(t)
                    For i As Integer = 0 To finfos.Length - 1
                        ' A NULL column leaves the field at the value the constructor set, for
                        ' example 0 for Integer or Nothing for String.
                        If Not reader.IsDBNull(ords(i)) Then
                            finfos(i).SetValue(obj, convValue(reader.GetValue(ords(i)), finfos(i).FieldType))
                        End If
                    Next
                    ' Rows are appended, so when ar already held items, cnt is less than ar.Count.
                    ' ar must not be Nothing.
                    ar.Add(obj)
                    cnt += 1
                Loop
            End Using

        Catch ex As Exception
            'ここで開始したトランザクションだけを戻す
            If started Then
                Try
                    ' Only a transaction started in this call is rolled back. One from ctlTran or
                    ' an earlier UPDLOCK query stays open, and a failure of the rollback itself is
                    ' swallowed.
                    endTran(False)
                Catch
                End Try
            End If
            ' The command's current SQL and parameters are logged, then the original exception is
            ' rethrown.
            putLog()
            Throw
        End Try

        Return cnt
    End Function

    ''' <summary>
    ''' 列の値をフィールドの型に合わせます。
    ''' </summary>
    Private Shared Function convValue(ByVal val As Object, ByVal fType As Type) As Object
        ' A Nullable field converts to its underlying type; for example, an Integer? field
        ' receives an Integer.
        Dim target As Type = If(Nullable.GetUnderlyingType(fType), fType)
        ' A value already of the target type, or any value for an Object field, is stored
        ' unchanged.
        If target.IsInstanceOfType(val) OrElse target Is GetType(Object) Then
            Return val
        End If
        If target.IsEnum Then
            ' Enums are converted through their underlying type without checking members. For
            ' example, a smallint 7 stored into an Integer-based enum becomes value 7 even if no
            ' member has it.
            Return [Enum].ToObject(target, Convert.ChangeType(val, [Enum].GetUnderlyingType(target), Globalization.CultureInfo.InvariantCulture))
        End If
        If target Is GetType(String) Then
            If TypeOf val Is DateTime Then
                ' In this custom format, / and : are the culture's date and time separators, so
                ' the text follows the current culture's separators.
                Return CType(val, DateTime).ToString("yyyy/MM/dd HH:mm:ss")
            End If
            ' Other values use invariant formatting, so a decimal 1.5 becomes "1.5" whatever the
            ' current culture.
            Return Convert.ToString(val, Globalization.CultureInfo.InvariantCulture)
        End If
        ' Every remaining case goes through Convert.ChangeType, which throws for incompatible
        ' data, for example non-numeric text into an Integer field.
        Return Convert.ChangeType(val, target, Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function execNonQuery() As Integer
        ' With autoTran True, each call commits on its own unless ctlTran has already started a
        ' transaction.
        Return execNonQuery(True)
    End Function

    ''' <summary>
    ''' 更新系の SQL を実行し、件数を返します。
    ''' autoTran が True の場合：トランザクションが無ければ開始してコミットします。更新ロック付き SELECT で
    ''' 開始したトランザクションはここでコミットします。ctlTran で開始したトランザクションはそのまま残します。
    ''' autoTran が False の場合：開始もコミットもしません（現在のトランザクション内で実行）。
    ''' エラー時、ここで開始したトランザクションと更新ロックのトランザクションはロールバックして例外を返します。
    ''' </summary>
    Public Function execNonQuery(ByVal autoTran As Boolean) As Integer
        Dim recNum As Integer = 0
        Dim ownTran As Boolean = False
        Try
            chkCmd()
            If autoTran Then
                ' There are three cases. With no transaction, this call starts one and commits it.
                ' With an UPDLOCK transaction, this call commits it, completing the
                ' read-then-update. With a ctlTran transaction (forUpdTran False), ownTran stays
                ' False and the caller ends it.
                If tran Is Nothing Then
                    tran = con.BeginTransaction()
                    ownTran = True
                ElseIf forUpdTran Then
                    ownTran = True
                End If
            End If
            prepare(sqlCmd)

            ' This is the number of rows affected, which SQL Server reports as -1 when SET NOCOUNT
            ' ON is in effect.
            recNum = sqlCmd.ExecuteNonQuery()

            If ownTran Then
                endTran(True)
            End If

        Catch ex As Exception
            recNum = -1
            If ownTran Then
                ' A failure of the rollback is swallowed, so the caller receives the original
                ' exception.
                Try
                    endTran(False)
                Catch
                End Try
            End If
            putLog()
            Throw
        Finally
            ' The flag is cleared on every exit. After execNonQuery(False) inside an UPDLOCK
            ' transaction, that transaction stays open but is no longer committed automatically,
            ' so ctlTran or Dispose has to end it.
            forUpdTran = False
        End Try

        Return recNum
    End Function

    ''' <summary>
    ''' データアダプタの SELECT を実行して tbl に行を追加します。
    ''' </summary>
    Public Sub execQueryDa(ByVal tbl As DataTable)
        Try
            chkDa()
            ' The adapter's SELECT runs on the shared connection inside the current transaction,
            ' so it sees that transaction's uncommitted changes.
            prepare(sqlDa.SelectCommand)
            ' Fill appends rows to tbl. Existing rows remain, except where tbl has a primary key
            ' matching incoming rows, in which case those rows are updated.
            sqlDa.Fill(tbl)
        Catch ex As Exception
            putLogDa()
            Throw
        End Try
    End Sub
#End Region

#Region "トランザクション制御"
    Public Sub ctlTran(ByVal mode As Enum_TranCtl)
        ctlTran(mode, False)
    End Sub

    ''' <summary>
    ''' tranStart でトランザクションを開始し（開始済みなら引き継ぎ）、tranCom / tranRollBack で終了します。
    ''' トランザクションが無い場合のコミット・ロールバックは何もしません。
    ''' retryFlg が True の場合は、先にコマンドと接続を捨てて接続し直します。
    ''' </summary>
    Public Sub ctlTran(ByVal mode As Enum_TranCtl, ByVal retryFlg As Boolean)
        If retryFlg Then
            initCmd()
            initCon()
        End If
        ' The connection opens first so that tranStart can begin a transaction even before any
        ' setSQL.
        openCon()
        Select Case mode
            Case Enum_TranCtl.tranStart
                ' Nested starts reuse the existing transaction without counting, so the first
                ' tranCom or tranRollBack ends the whole unit.
                If tran Is Nothing Then
                    tran = con.BeginTransaction()
                End If
                '以降は呼出し元が終了する
                forUpdTran = False
            Case Enum_TranCtl.tranCom
                ' This commits and clears tran; with no transaction, endTran does nothing.
                endTran(True)
            Case Enum_TranCtl.tranRollBack
                endTran(False)
        End Select
    End Sub

    ''' <summary>
    ''' トランザクション中なら True
    ''' </summary>
    Public Function statTran() As Boolean
        Return tran IsNot Nothing
    End Function

    Private Sub endTran(ByVal commit As Boolean)
        If tran Is Nothing Then
            Exit Sub
        End If
        ' tran and the flag are cleared before Commit or Rollback, so even if those throw,
        ' statTran no longer reports an active transaction.
        Dim t As SqlTransaction = tran
        tran = Nothing
        forUpdTran = False
        ' The ended transaction is detached from both commands, so neither keeps a reference to a
        ' disposed transaction.
        If sqlCmd IsNot Nothing Then sqlCmd.Transaction = Nothing
        If sqlDa IsNot Nothing AndAlso sqlDa.SelectCommand IsNot Nothing Then sqlDa.SelectCommand.Transaction = Nothing
        Try
            ' A failed Commit propagates to the caller after Finally disposes the transaction
            ' object.
            If commit Then
                t.Commit()
            ElseIf t.Connection IsNot Nothing Then
                'サーバ側で既に終了したトランザクションは戻さない
                t.Rollback()
            End If
        Finally
            t.Dispose()
        End Try
    End Sub
#End Region

#Region "ログ"
    ''' <summary>
    ''' SQL とパラメータ（名前=値, ...）をエラーログに書き込みます（1024 バイトごと）。ログの失敗は無視します。
    ''' </summary>
    Private Sub putLog(Optional ByVal str As String = Nothing)
        Try
            ' After a failed execution, no text is passed and the command's current SQL is logged.
            ' setSQL passes its own text instead.
            If str Is Nothing AndAlso sqlCmd IsNot Nothing Then
                str = sqlCmd.CommandText
            End If
            putLogText(str)
            If sqlCmd IsNot Nothing Then
                putLogText(getParamText(sqlCmd))
            End If
        Catch ex As Exception
            'ignore
        End Try
    End Sub

    Private Sub putLogDa()
        Try
            If sqlDa IsNot Nothing AndAlso sqlDa.SelectCommand IsNot Nothing Then
                putLogText(sqlDa.SelectCommand.CommandText)
                putLogText(getParamText(sqlDa.SelectCommand))
            End If
        Catch ex As Exception
            'ignore
        End Try
    End Sub

    Private Shared Function getParamText(ByVal cmd As SqlCommand) As String
        Dim sb As New StringBuilder
        For Each p As SqlParameter In cmd.Parameters
            If sb.Length > 0 Then sb.Append(",")
            sb.Append(p.ParameterName).Append("=")
            ' A value of DBNull prints as nothing, so a NULL parameter appears as name= in the
            ' comma-separated list.
            If p.Value IsNot Nothing Then sb.Append(p.Value.ToString)
        Next
        Return sb.ToString
    End Function

    Private Sub putLogText(ByVal outstr As String)
        Dim buf As String
        If outstr Is Nothing Then Exit Sub
        Do While outstr.Length > 0
            ' Each pass logs the chunk clsMisc.fMidB returns from position 0 with length 1024,
            ' then removes that many characters from outstr.
            buf = clsMisc.fMidB(outstr, 0, 1024)
            ' If fMidB returns an empty chunk, one character is taken instead, so outstr always
            ' gets shorter and the loop ends.
            If buf.Length = 0 Then buf = outstr.Substring(0, 1)
            ' Each chunk is written at error level, with the assembly and type names of the
            ' runtime class, as a separate log entry.
            clsSysMst.logEx(clsSysMst.logLevel.logERR, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "-", "-", "-", buf)
            outstr = outstr.Substring(buf.Length)
        Loop
    End Sub
#End Region

End Class
