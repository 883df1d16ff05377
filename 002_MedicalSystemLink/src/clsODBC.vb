' Wraps one ODBC connection for the rest of the program: the constructor turns a datODBCConfig
' into a connection string, and each statement then follows either setSQL, setParam, setVal and
' then execQuery or execNonQuery on a reusable command, or setSQLDa, setParamDa, setValDa and then
' execQueryDa on a data adapter that fills a DataTable. The command and the adapter share the
' connection con, which is opened on demand by setSQL, setSQLDa, ctlTran or execQueryDa and kept
' open across statements until a retry flag, chkConnection or Dispose discards it. Transactions
' are attached to the command: execQuery begins one for SELECTs containing FOR UPDATE and records
' it in forUpdTran so that the next execNonQuery commits both together, while ctlTran lets callers
' begin, commit or roll back explicitly. Failed statements write their SQL and parameter values to
' the error log before the exception is rethrown.
Option Strict On
Imports System.Text
Imports System.Reflection
Imports System.Data.Odbc
Imports XCM

''' <summary>
''' Holds at most one connection, one command and one adapter at a time; the set methods either
''' reuse or replace them.
''' </summary>
Public Class clsODBC
    '	ODBC関連ロジック
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    '------------------------------------------------------------
    '	デストラクタ
    '------------------------------------------------------------
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Releases the adapter, the command and the connection through Dispose(True);
        ' GC.SuppressFinalize keeps the runtime from finalizing the object afterwards.
        Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposed flag makes every Dispose call after the first do nothing.
        If Not Me.disposed Then
            Try
                If disposing Then
                End If
            Finally
                ' Runs in Finally so cleanup happens even if the disposing branch throws; the
                ' adapter and the command are released before the connection they use, and
                ' releasing the command rolls back an open FOR UPDATE transaction.
                Me.initOdbcDa()
                Me.initOdbcCmd()
                Me.initCon()
            End Try
        End If
        Me.disposed = True
    End Sub

    '------------------------------------------------------------
    '	定数定義
    '------------------------------------------------------------
    Private Const NOTCONNECT As String = "接続が確立していません"
    ''' <summary>
    ''' Placeholders are filled in the order driver, data source, user id, password; the
    ''' Vendor.Oracle case names the data source with DBQ.
    ''' </summary>
    Private Const CONNECTION_ORACLE As String = "Driver={0};DBQ={1};UID={2};PWD={3};"
    ''' <summary>
    ''' Used for the Vendor.Microsoft case, which names the target with Server instead of DBQ.
    ''' </summary>
    Private Const CONNECTION_MICROSOFT As String = "Driver={0};Server={1};UID={2};PWD={3};"
    ''' <summary>
    ''' Built once in the constructor and reused for every new OdbcConnection; it stays Nothing when
    ''' the configuration was missing or incomplete.
    ''' </summary>
    Private Url As String = Nothing

    '------------------------------------------------------------
    '	変数定義
    '------------------------------------------------------------
    ' 通常系ODBCオブジェクト 
    Private con As OdbcConnection = Nothing
    ''' <summary>
    ''' Command for plain statements; setSQL reuses it across statements, so a transaction set on it
    ''' carries over to the next statement.
    ''' </summary>
    Private odbcCmd As OdbcCommand = Nothing

    ' DA系ODBCオブジェクト
    Private odbcDa As OdbcDataAdapter = Nothing

    '	更新SELECT時にトランザクション利用でTrue
    Private forUpdTran As Boolean = False
    ''' <summary>
    ''' SELを更新する時は、「FOR UPDATE」を追加してください。
    ''' </summary>
    ''' <remarks></remarks>
    Public Const forupdate As String = " FOR UPDATE "
    Protected disposed As Boolean = False

    ''' <summary>
    ''' Only builds the connection string; no connection is opened until the first setSQL, setSQLDa,
    ''' ctlTran or execQueryDa call.
    ''' </summary>
    Sub New(ByVal ODBCConfig As datODBCConfig)
        Url = getXMLurl(ODBCConfig)
    End Sub

    ''' <summary>
    ''' Picks the format by vendor and fills it from the configuration. Example: driver X, data
    ''' source D, user U and password P in the Vendor.Oracle case give Driver=X;DBQ=D;UID=U;PWD=P;.
    ''' </summary>
    Private Function getXMLurl(ByVal cfg As datODBCConfig) As String
        Dim str As String = Nothing
        Dim strDNQ As String = Nothing
        Dim strDriver As String = Nothing
        Dim strServer As String = Nothing
        Dim strPass As String = Nothing
        Dim strUid As String = Nothing
        Try
            If cfg Is Nothing Then
                Return Nothing
            End If
            Select Case cfg.Vendor
                Case datODBCConfig.Enum_Vendor.Oracle
                    strDriver = cfg.ODBCDriver
                    strDNQ = cfg.OracleDataSource
                    strUid = cfg.UID
                    strPass = cfg.Password
                    ' If any of the four settings is Nothing, str stays Nothing and the instance
                    ' has no connection string; an unrecognized vendor reaches Case Else with the
                    ' same result.
                    If strDriver Is Nothing OrElse _
                        strDNQ Is Nothing OrElse _
                        strUid Is Nothing OrElse _
                        strPass Is Nothing Then
                    Else
                        str = String.Format(CONNECTION_ORACLE, strDriver, strDNQ, strUid, strPass)
                    End If
                Case datODBCConfig.Enum_Vendor.Microsoft
                    strDriver = cfg.ODBCDriver
                    strServer = cfg.Server
                    strUid = cfg.UID
                    strPass = cfg.Password
                    If strDriver Is Nothing OrElse _
                        strServer Is Nothing OrElse _
                        strUid Is Nothing OrElse _
                        strPass Is Nothing Then
                    Else
                        str = String.Format(CONNECTION_MICROSOFT, strDriver, strServer, strUid, strPass)
                    End If
                Case Else
            End Select
            Return str
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Disposes the connection and clears the field; a failure while disposing is swallowed, and
    ''' the field is cleared in Finally either way.
    ''' </summary>
    Private Sub initCon()
        If con Is Nothing Then
        Else
            Try
                con.Dispose()
            Catch ex As Exception
                'ignore
            Finally
                con = Nothing
            End Try
        End If
    End Sub
    Private Sub initOdbcCmd()
        If odbcCmd Is Nothing Then
        Else
            Try
                ' Only a transaction begun by execQuery for FOR UPDATE is rolled back here; a
                ' transaction begun through ctlTran leaves forUpdTran False and is not rolled back
                ' before the command is disposed.
                If forUpdTran AndAlso Not odbcCmd.Transaction Is Nothing Then
                    odbcCmd.Transaction.Rollback()
                End If
                odbcCmd.Dispose()
            Catch ex As Exception
                'ignore
            Finally
                ' forUpdTran is reset together with the command, because the transaction it
                ' tracked belonged to that command.
                odbcCmd = Nothing
                forUpdTran = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same cleanup pattern as initCon, applied to the adapter, whose SelectCommand shares con.
    ''' </summary>
    Private Sub initOdbcDa()
        If odbcDa Is Nothing Then
        Else
            Try
                odbcDa.Dispose()
            Catch ex As Exception
                'ignore
            Finally
                odbcDa = Nothing
            End Try
        End If
    End Sub

    '------------------------------------------------------------
    '	処理名： SQL設定処理・SQL名： setSQL
    '------------------------------------------------------------
    Public Sub setSQL(ByVal str As String)
        Try
            ' Delegates without a retry, so an open connection and command are reused.
            setSQL(str, False)
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    '------------------------------------------------------------
    '	処理名： SQL設定処理・SQL名： setSQL
    '------------------------------------------------------------
    Public Sub setSQL(ByVal str As String, ByVal retryFlg As Boolean)
        ' With retryFlg, the adapter, the command and the connection are discarded first and a new
        ' connection is opened. Discarding the command rolls back a pending FOR UPDATE transaction.
        Try
            If retryFlg Then
                initOdbcDa()
                initOdbcCmd()
                initCon()
            End If
            If con Is Nothing Then  ' odbcCmd=Nothingにもなる 
                ' Because the connection opens here, a bad connection string or an unreachable
                ' server shows up in setSQL rather than in the execute call.
                con = New OdbcConnection(Url)
                con.Open()
                odbcCmd = New OdbcCommand(str, con)
            Else
                ' Reusing the command keeps its Transaction, so statements issued after ctlTran
                ' Begin or after a FOR UPDATE execQuery run in that transaction. Clearing
                ' Parameters means setParam has to be called again for every statement.
                If Not odbcCmd Is Nothing Then
                    odbcCmd.CommandText = str
                    odbcCmd.Parameters.Clear()
                Else
                    odbcCmd = New OdbcCommand(str, con)
                End If
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    Public Sub setSQLDa(ByVal str As String)
        Try
            setSQLDa(str, False)
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as setSQL, applied to the adapter's SelectCommand. That command is a separate
    ''' object from odbcCmd but shares con; with retryFlg, both are discarded along with the
    ''' connection.
    ''' </summary>
    Public Sub setSQLDa(ByVal str As String, ByVal retryFlg As Boolean)
        Try
            If retryFlg Then
                initOdbcDa()
                initOdbcCmd()
                initCon()
            End If
            If con Is Nothing Then  ' odbcCmd=Nothingにもなる 
                con = New OdbcConnection(Url)
                con.Open()
                odbcDa = New OdbcDataAdapter()
                odbcDa.SelectCommand = New OdbcCommand(str, con)
            Else
                If Not odbcDa Is Nothing Then
                    ' An existing adapter keeps its SelectCommand; only the text changes and the
                    ' parameters are cleared, so setParamDa must be repeated for each statement.
                    odbcDa.SelectCommand.CommandText = str
                    odbcDa.SelectCommand.Parameters.Clear()
                Else
                    odbcDa = New OdbcDataAdapter()
                    odbcDa.SelectCommand = New OdbcCommand(str, con)
                End If
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    '------------------------------------------------------------
    '	DB Connotcol
    '------------------------------------------------------------
    Public Function chkConnection() As Boolean
        ' Discards the adapter, the command and the connection, then opens and closes a fresh
        ' connection only to test the settings. con is always Nothing afterwards, so the next
        ' statement opens a new connection.
        Try
            initOdbcDa()
            initOdbcCmd()
            initCon()
            con = New OdbcConnection(Url)
            con.Open()
            con.Close()
            Return True
        Catch ex As Exception
            ' Any failure, including a connection string that is Nothing, is reported as False
            ' without writing to the log.
            Return False
        Finally
            initCon()
        End Try
    End Function

    '------------------------------------------------------------
    '	パラメータ定義
    '------------------------------------------------------------
    Public Sub setParam(ByVal str As String, ByVal dbTypeNo As OdbcType)
        Try
            ' Parameters are only ever added here, never replaced; setSQL clears them, so the
            ' setParam calls for a statement must come after its setSQL.
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            ' OdbcCommand binds parameters by position against the ? markers in the SQL, so the
            ' order of setParam calls must match the order of the markers. The name is only used
            ' by setVal to find the parameter.
            odbcCmd.Parameters.Add(str, dbTypeNo)
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    Public Sub setParamDa(ByVal str As String, ByVal dbTypeNo As OdbcType)
        Try
            If con Is Nothing OrElse odbcDa Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            ' Adapter counterpart of setParam; the same positional order applies to the markers in
            ' the setSQLDa text.
            odbcDa.SelectCommand.Parameters.Add(str, dbTypeNo)
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    '------------------------------------------------------------
    '	パラメータ設定
    '------------------------------------------------------------
#Region "非連番クエリ用"
    Public Sub setVal(ByVal strPrm As String, ByVal strVal As String)
        Try
            ' Both Nothing and an empty string store DBNull; any other text goes through the
            ' three-argument overload.
            If String.IsNullOrEmpty(strVal) Then
                setVal(strPrm)
            Else
                setVal(strPrm, strVal, False)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' nullFlg True stores DBNull whatever strVal holds; otherwise strVal is stored as given.
    ''' Looking up the name throws if setParam added no parameter of that name.
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String, ByVal strVal As String, ByVal nullFlg As Boolean)
        Try
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            If nullFlg Then
                odbcCmd.Parameters(strPrm).Value = DBNull.Value
            Else
                odbcCmd.Parameters(strPrm).Value = strVal
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal intVal As Integer)
        Dim intVal2 As Integer? = intVal
        Try
            ' Zero is treated as NULL: setVal("qty", 0) stores DBNull, while setVal("qty", 5)
            ' stores 5. Use the nullFlg overload to store an actual zero.
            If intVal = 0 Then
                setVal(strPrm)
            Else
                setVal(strPrm, intVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            intVal2 = Nothing
        End Try
    End Sub
    Public Sub setVal(ByVal strPrm As String, ByVal intVal As Integer, ByVal nullFlg As Boolean)
        Dim intVal2 As Integer? = intVal
        Try
            ' Only nullFlg decides NULL here, so setVal(p, 0, False) stores 0.
            If nullFlg Then
                setVal(strPrm)
            Else
                setVal(strPrm, intVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            intVal2 = Nothing
        End Try
    End Sub
    Public Sub setVal(ByVal strPrm As String, ByVal intVal2 As Integer?)
        Try
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            ' Nullable overload that the Integer overloads route to; a value without HasValue
            ' stores DBNull.
            If intVal2.HasValue Then
                odbcCmd.Parameters(strPrm).Value = intVal2.Value
            Else
                odbcCmd.Parameters(strPrm).Value = DBNull.Value
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal numericVal As Decimal)
        Dim numericVal2 As Decimal? = numericVal
        Try
            ' Any Decimal equal to zero, such as 0D or 0.00D, stores DBNull.
            If numericVal = 0 Then
                setVal(strPrm)
            Else
                setVal(strPrm, numericVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            numericVal2 = Nothing
        End Try
    End Sub
    Public Sub setVal(ByVal strPrm As String, ByVal numericVal As Decimal, ByVal nullFlg As Boolean)
        Dim numericVal2 As Decimal? = numericVal
        Try
            ' Only nullFlg decides NULL here, so a zero Decimal with nullFlg False is stored as
            ' zero.
            If nullFlg Then
                setVal(strPrm)
            Else
                setVal(strPrm, numericVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            numericVal2 = Nothing
        End Try
    End Sub
    Public Sub setVal(ByVal strPrm As String, ByVal numericVal2 As Decimal?)
        Try
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            ' Nullable target of the Decimal and Double overloads; no value stores DBNull.
            If numericVal2.HasValue Then
                odbcCmd.Parameters(strPrm).Value = numericVal2.Value
            Else
                odbcCmd.Parameters(strPrm).Value = DBNull.Value
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal dblVal As Double)
        ' CDec runs before the Try, so a Double outside Decimal's range, or NaN, throws
        ' OverflowException before any parameter is touched. The converted value goes to the
        ' Decimal? overload, so the parameter receives a Decimal, e.g. 1.5 becomes 1.5D.
        Dim dblVal2 As Decimal? = CDec(dblVal)
        Try
            ' Zero, positive or negative, stores DBNull.
            If dblVal = 0 Then
                setVal(strPrm)
            Else
                setVal(strPrm, dblVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            dblVal2 = Nothing
        End Try
    End Sub
    Public Sub setVal(ByVal strPrm As String, ByVal dblVal As Double, ByVal nullFlg As Boolean)
        Dim dblVal2 As Decimal? = CDec(dblVal)
        Try
            ' Only nullFlg decides NULL; the value is still converted to Decimal before it is
            ' stored.
            If nullFlg Then
                setVal(strPrm)
            Else
                setVal(strPrm, dblVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            dblVal2 = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Reached only when a caller passes Double? itself; unlike the plain Double overloads, it
    ''' stores the Double without conversion.
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String, ByVal dblVal2 As Double?)
        Try
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            If dblVal2.HasValue Then
                odbcCmd.Parameters(strPrm).Value = dblVal2.Value
            Else
                odbcCmd.Parameters(strPrm).Value = DBNull.Value
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    Public Sub setVal(ByVal strPrm As String, ByVal dtVal As DateTime)
        Dim dtVal2 As DateTime? = dtVal
        Try
            ' Comparing with Nothing tests for the default DateTime, DateTime.MinValue; only that
            ' value is stored as DBNull, and every other date is stored.
            If dtVal = Nothing Then
                setVal(strPrm)
            Else
                setVal(strPrm, dtVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            dtVal2 = Nothing
        End Try
    End Sub
    Public Sub setVal(ByVal strPrm As String, ByVal dtVal As DateTime, ByVal nullFlg As Boolean)
        Dim dtVal2 As DateTime? = dtVal
        Try
            If nullFlg Then
                setVal(strPrm)
            Else
                setVal(strPrm, dtVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            dtVal2 = Nothing
        End Try
    End Sub
    Public Sub setVal(ByVal strPrm As String, ByVal dtVal2 As DateTime?)
        Try
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            ' Nullable target of the DateTime overloads; no value stores DBNull.
            If dtVal2.HasValue Then
                odbcCmd.Parameters(strPrm).Value = dtVal2.Value
            Else
                odbcCmd.Parameters(strPrm).Value = DBNull.Value
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Base case that the other overloads fall back to for NULL; it still needs an open command and
    ''' a parameter of that name.
    ''' </summary>
    Public Sub setVal(ByVal strPrm As String)
        Try
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            odbcCmd.Parameters(strPrm).Value = DBNull.Value
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
#End Region


#Region "連番クエリ用(DA)"
    ''' <summary>
    ''' Same rules as setVal, applied to the parameters that setParamDa added to the adapter's
    ''' SelectCommand: Nothing or empty text becomes DBNull.
    ''' </summary>
    Public Sub setValDa(ByVal strPrm As String, ByVal strVal As String)
        Try
            If String.IsNullOrEmpty(strVal) Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, strVal, False)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    Public Sub setValDa(ByVal strPrm As String, ByVal strVal As String, ByVal nullFlg As Boolean)
        Try
            ' Checks for the adapter rather than odbcCmd, so these overloads work only after
            ' setSQLDa.
            If con Is Nothing OrElse odbcDa Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            If nullFlg Then
                odbcDa.SelectCommand.Parameters(strPrm).Value = DBNull.Value
            Else
                odbcDa.SelectCommand.Parameters(strPrm).Value = strVal
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal intVal As Integer)
        Dim intVal2 As Integer? = intVal
        Try
            ' As with setVal, zero stores DBNull; use the nullFlg overload to store 0.
            If intVal = 0 Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, intVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            intVal2 = Nothing
        End Try
    End Sub
    Public Sub setValDa(ByVal strPrm As String, ByVal intVal As Integer, ByVal nullFlg As Boolean)
        Dim intVal2 As Integer? = intVal
        Try
            ' Only nullFlg decides NULL, so zero is stored as zero.
            If nullFlg Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, intVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            intVal2 = Nothing
        End Try
    End Sub
    Public Sub setValDa(ByVal strPrm As String, ByVal intVal2 As Integer?)
        Try
            If con Is Nothing OrElse odbcDa Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            If intVal2.HasValue Then
                odbcDa.SelectCommand.Parameters(strPrm).Value = intVal2.Value
            Else
                odbcDa.SelectCommand.Parameters(strPrm).Value = DBNull.Value
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal numericVal As Decimal)
        Dim numericVal2 As Decimal? = numericVal
        Try
            ' Any Decimal equal to zero stores DBNull.
            If numericVal = 0 Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, numericVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            numericVal2 = Nothing
        End Try
    End Sub
    Public Sub setValDa(ByVal strPrm As String, ByVal numericVal As Decimal, ByVal nullFlg As Boolean)
        Dim numericVal2 As Decimal? = numericVal
        Try
            If nullFlg Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, numericVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            numericVal2 = Nothing
        End Try
    End Sub
    Public Sub setValDa(ByVal strPrm As String, ByVal numericVal2 As Decimal?)
        Try
            If con Is Nothing OrElse odbcDa Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            If numericVal2.HasValue Then
                odbcDa.SelectCommand.Parameters(strPrm).Value = numericVal2.Value
            Else
                odbcDa.SelectCommand.Parameters(strPrm).Value = DBNull.Value
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal dblVal As Double)
        ' CDec runs before the Try and throws OverflowException for NaN or values outside
        ' Decimal's range; the parameter receives a Decimal.
        Dim dblVal2 As Decimal? = CDec(dblVal)
        Try
            If dblVal = 0 Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, dblVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            dblVal2 = Nothing
        End Try
    End Sub
    Public Sub setValDa(ByVal strPrm As String, ByVal dblVal As Double, ByVal nullFlg As Boolean)
        Dim dblVal2 As Decimal? = CDec(dblVal)
        Try
            If nullFlg Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, dblVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            dblVal2 = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Reached only with an explicit Double?; the Double is stored without conversion to Decimal.
    ''' </summary>
    Public Sub setValDa(ByVal strPrm As String, ByVal dblVal2 As Double?)
        Try
            If con Is Nothing OrElse odbcDa Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            If dblVal2.HasValue Then
                odbcDa.SelectCommand.Parameters(strPrm).Value = dblVal2.Value
            Else
                odbcDa.SelectCommand.Parameters(strPrm).Value = DBNull.Value
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    Public Sub setValDa(ByVal strPrm As String, ByVal dtVal As DateTime)
        Dim dtVal2 As DateTime? = dtVal
        Try
            ' The default DateTime, DateTime.MinValue, is stored as DBNull.
            If dtVal = Nothing Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, dtVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            dtVal2 = Nothing
        End Try
    End Sub
    Public Sub setValDa(ByVal strPrm As String, ByVal dtVal As DateTime, ByVal nullFlg As Boolean)
        Dim dtVal2 As DateTime? = dtVal
        Try
            If nullFlg Then
                setValDa(strPrm)
            Else
                setValDa(strPrm, dtVal2)
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
            dtVal2 = Nothing
        End Try
    End Sub
    Public Sub setValDa(ByVal strPrm As String, ByVal dtVal2 As DateTime?)
        Try
            If con Is Nothing OrElse odbcDa Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            If dtVal2.HasValue Then
                odbcDa.SelectCommand.Parameters(strPrm).Value = dtVal2.Value
            Else
                odbcDa.SelectCommand.Parameters(strPrm).Value = DBNull.Value
            End If
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' NULL base case for the adapter parameters.
    ''' </summary>
    Public Sub setValDa(ByVal strPrm As String)
        Try
            If con Is Nothing OrElse odbcDa Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If
            odbcDa.SelectCommand.Parameters(strPrm).Value = DBNull.Value
            Return
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
#End Region


    '------------------------------------------------------------
    '	クエリ実行（SELECT文）
    '------------------------------------------------------------
    Public Function execQuery(ByVal t As Type, ByRef ar As ArrayList) As Integer
        Try
            ' autoTran True lets a FOR UPDATE query open its own transaction.
            Return execQuery(t, ar, True)
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Function

    Public Function execQuery(ByVal t As Type, ByRef ar As ArrayList, ByVal autoTran As Boolean) As Integer
        Dim colName As String
        Dim sql As String
        Dim forUpd As Boolean = False
        Dim strFldAr As ArrayList = Nothing
        ' Only public instance fields declared directly on t are mapped; properties and inherited
        ' fields are ignored, and each field name must also be a column name in the result.
        Dim finfos As FieldInfo() = t.GetFields(BindingFlags.Public _
                                                Or BindingFlags.Instance _
                                                Or BindingFlags.DeclaredOnly)
        Dim cnt As Integer = 0

        Try
            '---------------------
            '	Setファンダメンタル 
            '---------------------
            strFldAr = New ArrayList
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If

            For Each finfo As FieldInfo In finfos
                strFldAr.Add(finfo.Name)
            Next
            '---------------------
            '	update文 
            '------------------
            sql = odbcCmd.CommandText
            ' Detection is a case-sensitive search for forupdate with its surrounding spaces, at a
            ' position above zero. "SELECT * FROM t WHERE k=? FOR UPDATE " matches; lowercase "for
            ' update", or text ending in "FOR UPDATE" with no trailing space, does not.
            If sql.IndexOf(forupdate) > 0 Then
                forUpd = True
            End If
            ' A transaction is begun only when the command has none, so a FOR UPDATE inside a
            ' ctlTran transaction joins it and forUpdTran stays False. When one is begun here,
            ' forUpdTran passes it on to execNonQuery to commit or to initOdbcCmd to roll back.
            If forUpd AndAlso autoTran AndAlso odbcCmd.Transaction Is Nothing Then
                odbcCmd.Transaction = con.BeginTransaction()
                forUpdTran = True
            End If

            '----------------------------------
            '	クエリ実行
            '----------------------------------
            Using reader = odbcCmd.ExecuteReader()
                Dim obj As Object
                '-----------------
                '	１レコード処理 
                '-----------------
                Do While reader.Read()
                    ' t needs a public parameterless constructor for CreateInstance.
                    obj = Activator.CreateInstance(t)
                    For Each colName In strFldAr
                        ' reader.Item throws if a field has no column of the same name; a DBNull
                        ' column leaves the field at its default value.
                        If Not reader.Item(colName) Is DBNull.Value Then
                            ' The column value goes to the field exactly as the reader returns it,
                            ' so each field's type has to accept that value.
                            obj.GetType().InvokeMember(colName, _
                                                        BindingFlags.SetField Or _
                                                        BindingFlags.Public Or _
                                                        BindingFlags.Instance, _
                                                        Nothing, _
                                                        obj, _
                                                        New Object() {reader.Item(colName)})
                        End If
                    Next

                    ' Rows are appended to the caller's list, which is not cleared first, and ar
                    ' must not be Nothing. Example: a list holding 2 items and a query returning 3
                    ' rows leaves 5 items and returns 3.
                    ar.Add(obj)
                    cnt += 1
                Loop
                reader.Close()
            End Using
        Catch ex As Exception
            ' Only a transaction this class opened for FOR UPDATE is rolled back; one begun
            ' through ctlTran is left to the caller.
            If forUpdTran Then
                odbcCmd.Transaction.Rollback()
                forUpdTran = False
            End If
            ' Logs the SQL and parameters, then rethrows the original exception.
            putLog()
            Throw
        Finally
            If cnt < 0 Then
                ar.Clear()
            End If
        End Try

        strFldAr.Clear()
        Return cnt

    End Function

    '------------------------------------------------------------
    '	コマンド発行（更新系クエリ実行）
    '------------------------------------------------------------
    Public Function execNonQuery() As Integer
        Dim rec_num As Integer = 0

        Try
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If

            '----------------------------------
            '	トランザクション
            '----------------------------------
            If Not forUpdTran Then
                ' When execQuery left a FOR UPDATE transaction open, the statement runs inside it
                ' and the commit below also releases its locks; otherwise each call gets its own
                ' transaction. A transaction begun with ctlTran leaves forUpdTran False, so this
                ' overload calls BeginTransaction again; inside such a transaction, use
                ' execNonQuery(False).
                odbcCmd.Transaction = con.BeginTransaction()
            End If

            rec_num = odbcCmd.ExecuteNonQuery()
            odbcCmd.Transaction.Commit()

        Catch ex As Exception
            rec_num = -1

            ' Rolls back whichever transaction the command holds, including a FOR UPDATE one from
            ' execQuery.
            If Not odbcCmd Is Nothing AndAlso Not odbcCmd.Transaction Is Nothing Then
                odbcCmd.Transaction.Rollback()
            End If
            putLog()
            Throw
        Finally
            ' Cleared on success and on failure, because that transaction has now been committed
            ' or rolled back.
            forUpdTran = False
        End Try

        Return rec_num

    End Function
    ''' <summary>
    ''' With autoTran False, nothing is begun, committed or rolled back here, so the caller controls
    ''' the transaction through ctlTran.
    ''' </summary>
    Public Function execNonQuery(ByVal autoTran As Boolean) As Integer
        Dim rec_num As Integer = 0

        Try
            If con Is Nothing OrElse odbcCmd Is Nothing Then
                Throw New Exception(NOTCONNECT)
            End If

            '----------------------------------
            '	トランザクション
            '----------------------------------
            If Not forUpdTran AndAlso autoTran Then
                ' A FOR UPDATE transaction from execQuery is reused when present instead of
                ' starting a new one.
                odbcCmd.Transaction = con.BeginTransaction()
            End If

            rec_num = odbcCmd.ExecuteNonQuery()
            If autoTran Then
                ' With autoTran True, the commit covers this statement together with any FOR
                ' UPDATE lock taken by execQuery.
                odbcCmd.Transaction.Commit()
            End If

        Catch ex As Exception
            rec_num = -1
            If Not odbcCmd Is Nothing AndAlso Not odbcCmd.Transaction Is Nothing AndAlso autoTran Then
                odbcCmd.Transaction.Rollback()
            End If
            putLog()
            Throw
        Finally
            ' Cleared even when autoTran is False, so a FOR UPDATE transaction still open
            ' afterwards is no longer rolled back by initOdbcCmd and must be finished with ctlTran
            ' Commit or RollBack.
            forUpdTran = False
        End Try

        Return rec_num

    End Function

    '------------------------------------------------------------
    '	クエリ実行（SELECT文)。DA用
    '------------------------------------------------------------
    Public Sub execQueryDa(ByVal tbl As DataTable)
        ' Needs setSQLDa first, because odbcDa is used without a check; the adapter's
        ' SelectCommand supplies the SQL and parameters, and Fill adds the result rows to tbl.
        Try
            If con Is Nothing Then
                con = New OdbcConnection(Url)
                con.Open()
            End If
            odbcDa.Fill(tbl)
        Catch ex As Exception
            ' putLogDa swallows its own failures, so the original exception is the one rethrown.
            putLogDa()
            Throw
        End Try
    End Sub

    '------------------------------------------------------------
    '	トランザクション制御
    '------------------------------------------------------------
    Public Enum Enum_TranMode
        Begin = 0
        Commit
        RollBack
    End Enum

    Public Sub ctlTran(ByVal mode As Enum_TranMode)
        Try
            ' Runs without a retry, keeping the current connection and command.
            ctlTran(mode, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub ctlTran(ByVal mode As Enum_TranMode, ByVal retryFlg As Boolean)
        Try
            ' retryFlg discards everything first, which also rolls back a FOR UPDATE transaction,
            ' so a Begin after a retry starts on a new connection.
            If retryFlg Then
                initOdbcDa()
                initOdbcCmd()
                initCon()
            End If
            If con Is Nothing Then
                con = New OdbcConnection(Url)
                con.Open()
                ' Transactions in this class are always attached to odbcCmd, so a command is
                ' created here only to carry one; setSQL later replaces its text and keeps the
                ' transaction.
                odbcCmd = New OdbcCommand(DBNull.Value.ToString, con)
            Else
                If odbcCmd Is Nothing Then
                    odbcCmd = New OdbcCommand(DBNull.Value.ToString, con)
                End If
            End If

            Select Case mode
                Case Enum_TranMode.Begin
                    ' The new transaction is not recorded in forUpdTran, so execQuery does not
                    ' start another one and initOdbcCmd does not roll it back.
                    odbcCmd.Transaction = con.BeginTransaction()

                Case Enum_TranMode.Commit
                    ' Commit and RollBack need a prior Begin on this same command; without one,
                    ' Transaction is Nothing and the call throws.
                    odbcCmd.Transaction.Commit()

                Case Enum_TranMode.RollBack
                    odbcCmd.Transaction.Rollback()

            End Select
        Catch ex As Exception
            Throw
        End Try

    End Sub
    Public Function statTran() As Boolean
        Try
            ' True while the command holds a transaction object, whether ctlTran or a FOR UPDATE
            ' execQuery began it.
            If odbcCmd Is Nothing OrElse odbcCmd.Transaction Is Nothing Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <remarks>SQL抽出、デバッグしやすい目的に使用</remarks>
    Public Function getSQL() As String
        Try
            ' Returns the text of the plain command only, not the adapter's; Nothing when no
            ' command exists.
            If Not odbcCmd Is Nothing Then
                Return odbcCmd.CommandText
            End If
            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Writes the SQL, then the parameter list, to the error log through clsSysMst.logEx; a str
    ''' argument replaces the command text.
    ''' </summary>
    Private Sub putLog(Optional ByVal str As String = Nothing)
        ' dotNET管理「ライブラリ」が書き込む時のセクションEvents
        Dim sbBuild As New StringBuilder()
        Dim strAssemblyName As String = Me.GetType.Assembly.GetName.Name
        Dim sourceName As String = Me.GetType.Name
        ' Any failure while logging is swallowed, so the caller's rethrow of the original
        ' exception still happens.
        Try
            Dim outstr As String
            Dim buf As String

            If str Is Nothing Then
                outstr = Me.odbcCmd.CommandText
            Else
                outstr = str
            End If
            ' Long text is cut by clsMisc.fMidB with a limit of 1024 and written as one log entry
            ' per piece; the rest after each piece goes into the next round.
            Do While outstr.Length > 0
                buf = clsMisc.fMidB(outstr, 0, 1024)
                clsSysMst.logEx(clsSysMst.logLevel.logERR, strAssemblyName, sourceName, "-", "-", "-", buf)
                outstr = outstr.Substring(buf.Length)
            Loop

            ' Parameters are joined as name=value pairs separated by commas; after the trailing
            ' comma is removed, two parameters give, e.g., p1=10,p2=abc.
            For i As Integer = 0 To Me.odbcCmd.Parameters.Count - 1
                sbBuild.Append(Me.odbcCmd.Parameters(i).ParameterName + "=")
                sbBuild.Append(Me.odbcCmd.Parameters(i).Value.ToString + ",")
            Next
            If sbBuild.Length > 0 Then
                sbBuild.Remove(sbBuild.Length - 1, 1)
                outstr = sbBuild.ToString()
                Do While outstr.Length > 0
                    buf = clsMisc.fMidB(outstr, 0, 1024)
                    clsSysMst.logEx(clsSysMst.logLevel.logERR, strAssemblyName, sourceName, "-", "-", "-", buf)
                    outstr = outstr.Substring(buf.Length)
                Loop
            End If
        Catch ex As Exception
            'ignore
        End Try
    End Sub
    ''' <summary>
    ''' Adapter counterpart of putLog: the text comes from the first of SelectCommand,
    ''' InsertCommand, UpdateCommand and DeleteCommand that is set, pieces are limited to 1000, and
    ''' parameters are always read from SelectCommand.
    ''' </summary>
    Private Sub putLogDa()
        ' dotNET管理「ライブラリ」が書き込む時のセクションEvents
        Dim sbBuild As StringBuilder = Nothing
        Dim strAssemblyName As String = Me.GetType.Assembly.GetName.Name
        Dim sourceName As String = Me.GetType.Name
        ' As in putLog, a failure inside this block is swallowed so that execQueryDa can rethrow
        ' its own exception.
        Try
            sbBuild = New StringBuilder()
            Dim outstr As String
            Dim buf As String

            If Not odbcDa.SelectCommand Is Nothing Then
                outstr = Me.odbcDa.SelectCommand.CommandText
            ElseIf Not odbcDa.InsertCommand Is Nothing Then
                outstr = Me.odbcDa.InsertCommand.CommandText
            ElseIf Not odbcDa.UpdateCommand Is Nothing Then
                outstr = Me.odbcDa.UpdateCommand.CommandText
            ElseIf Not odbcDa.DeleteCommand Is Nothing Then
                outstr = Me.odbcDa.DeleteCommand.CommandText
            Else
                outstr = Nothing
            End If

            Do While outstr.Length > 0
                buf = clsMisc.fMidB(outstr, 0, 1000)
                clsSysMst.logEx(clsSysMst.logLevel.logERR, strAssemblyName, sourceName, "-", "-", "-", buf)
                outstr = outstr.Substring(buf.Length)
            Loop

            For i As Integer = 0 To Me.odbcDa.SelectCommand.Parameters.Count - 1
                sbBuild.Append(Me.odbcDa.SelectCommand.Parameters(i).ParameterName + "=")
                sbBuild.Append(Me.odbcDa.SelectCommand.Parameters(i).Value.ToString + ",")
            Next
            If sbBuild.Length > 0 Then
                sbBuild.Remove(sbBuild.Length - 1, 1)
                outstr = sbBuild.ToString()
                Do While outstr.Length > 0
                    buf = clsMisc.fMidB(outstr, 0, 1000)
                    clsSysMst.logEx(clsSysMst.logLevel.logERR, strAssemblyName, sourceName, "-", "-", "-", buf)
                    outstr = outstr.Substring(buf.Length)
                Loop
            End If
        Catch ex As Exception
            'ignore
        End Try
    End Sub
End Class
