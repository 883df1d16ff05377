' Loads the ODBC connection settings that subclasses use to query the medical system. The
' constructor calls getXMLurl, which opens the .config file of the runtime type's assembly, reads
' its appSettings and returns a datODBCConfig that is kept in ODBCConfig. A missing file, driver
' name or data source throws, so constructing any subclass fails before it can query. Dispose
' clears ODBCConfig and sets the disposed flag that overrides also check. getSubstringEx trims
' fetched text to field lengths without range errors.
Option Strict On
Option Explicit On

Imports System.Configuration
Imports XCM.clsSysMst
'2015/11/16 新製品フレームワーク移行 START

''' <summary>
''' 医事システム連携基底クラス
''' </summary>
''' <remarks>
''' <para>作成情報：2010/10/20</para>
''' <para>更新情報：2012/4/5 ODBC設定方法変更に伴う修正</para>
''' <para>　　　　：2012/07/24 ODBC設定方法変更に伴う修正</para>
''' </remarks>
Public MustInherit Class BasePatientInfoClient
    Implements IDisposable
    'Const
    Private Const CST_NO_CONFIG As String = "Configファイルがありません。（{0}）"
    Private Const CST_NO_ODBC_DRIVER As String = "ODBCドライバー名がありません。（{0}）"
    Private Const CST_NO_DATASOURCE As String = "データソース名がありません。（{0}）"
    Private Const CST_ODBC_DRIVER As String = "ODBCDriver"
    Private Const CST_DATASOURCE_ORACLE As String = "DNQ"
    Private Const CST_DATASOURCE_MICROSOFT As String = "Server"
    Private Const CST_USERID As String = "UID"
    Private Const CST_PASSWORD As String = "PWD"
    ''' <summary>
    ''' Set once by the constructor and cleared by Dispose(True); subclasses pass it to their ODBC
    ''' access.
    ''' </summary>
    Protected Friend ODBCConfig As datODBCConfig

#Region "IDisposable Support"

    ''' <summary>
    ''' Shared with overrides of Dispose(Boolean); only this base method sets it, so an override
    ''' must call MyBase.Dispose after its own steps.
    ''' </summary>
    Protected disposed As Boolean = False

    ''' <summary>
    ''' IDisposable インターフェイス準拠メソッド
    ''' </summary>
    ''' <remarks>
    ''' 本クラスが確実に Dispose されることを保証します。
    ''' </remarks>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Calls the overridable overload, so a subclass override runs first and then chains back
        ' here.
        Me.Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Disposeパターン基底メソッド
    ''' </summary>
    ''' <param name="disposing">True:明示的破棄 False:GC起動破棄</param>
    ''' <remarks>
    ''' GC起動時に UnManagedリソースを破棄する場合に必要となる
    ''' DisposeパターンをVB版に再現します。
    ''' </remarks>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' すでに1度破棄が呼ばれている場合は安全にスキップ
        If Me.disposed = False Then
            Try
                If disposing Then
                    '++++++++++++++++++++++++++++++++++++++++
                    '破棄処理をここに実装してください.
                    Me.ODBCConfig = Nothing
                    '----------------------------------------
                End If
            Finally
                '++++++++++++++++++++++++++++++++++++++++
                'UnManagedリソースは明示的破棄・GC起動破棄
                'に関係なく破棄する必要があります
                '----------------------------------------
            End Try
        End If
        '明示的な破棄・GC起動破棄を問わず、
        'Dispose完了を記録するためフラグをオンにします。
        Me.disposed = True
    End Sub

#End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>
    ''' 作成情報：2010/10/20
    ''' </remarks>
    Sub New()

        '2012/04/05 ODBC設定方法変更に伴う修正　追加　START
        'ODBC設定を取得
        Me.ODBCConfig = Me.getXMLurl
        '2012/04/05 ODBC設定方法変更に伴う修正　追加　END

    End Sub

    ''' <summary>
    ''' XMLからのURL読み込み
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' <para>作成情報：2010/10/20</para>
    ''' <para>更新情報：2012/4/5 ODBC設定方法変更に伴う修正</para>
    ''' <para>　　　　：2012/07/24 ODBC設定方法変更に伴う修正</para>
    ''' </remarks>
    Private Function getXMLurl() As datODBCConfig
        '2012/04/05 ODBC設定方法変更に伴う修正　変更　START
        logEx(logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, System.Reflection.MethodBase.GetCurrentMethod.Name, "医事システム連携", "継承元", "初期値ファイルのURL読み込み Start")
        '2012/04/05 ODBC設定方法変更に伴う修正　変更　END
        Dim config As System.Configuration.Configuration
        Dim filePath As String
        Dim appSettings As AppSettingsSection
        Dim retConfig As datODBCConfig = Nothing
        Dim ODBCDriver As String = Nothing
        Dim DNQ As String = Nothing
        Dim Server As String = Nothing
        Dim UID As String = Nothing
        Dim PWD As String = Nothing
        Dim boolODBC As Boolean = False
        filePath = Nothing
        config = Nothing
        appSettings = Nothing

        Try

            '2012/04/05 ODBC設定方法変更に伴う修正　追加　START
            '実行しているプロジェクトの実行ファイル位置を直接取得する(Requireのアセンブリはロードされない仕様の為)
            filePath = Me.GetType.Assembly.Location
            ' With a path argument this loads that assembly's file with .config appended, not the
            ' host process's own configuration.
            config = System.Configuration.ConfigurationManager.OpenExeConfiguration(filePath)
            '2012/04/05 ODBC設定方法変更に伴う修正　追加　END

            ''コンフィグ設定
            appSettings = config.AppSettings

            'ODBC設定の取得
            If appSettings.Settings.Count = 0 Then
                ' An appSettings section with no entries is reported as a missing config file, and
                ' the message names the file that was looked for.
                Dim message As String = String.Format(CST_NO_CONFIG, config.FilePath)
                Throw New Exception(message)
            Else
                For Each appSetting As KeyValueConfigurationElement In appSettings.Settings

                    ' Keys match case-insensitively, so odbcdriver and ODBCDRIVER both fill
                    ' ODBCDriver; unknown keys are ignored.
                    Select Case appSetting.Key.ToLower
                        Case CST_ODBC_DRIVER.ToLower
                            ODBCDriver = appSetting.Value
                        Case CST_DATASOURCE_ORACLE.ToLower
                            DNQ = appSetting.Value
                        Case CST_DATASOURCE_MICROSOFT.ToLower
                            Server = appSetting.Value
                        Case CST_USERID.ToLower
                            UID = appSetting.Value
                        Case CST_PASSWORD.ToLower
                            PWD = appSettings.Settings(CST_PASSWORD).Value
                        Case Else

                    End Select
                Next
            End If

            '戻り値の作成
            retConfig = New datODBCConfig
            '機関別ODBCドライバー名の取得
            If String.IsNullOrWhiteSpace(ODBCDriver) Then
                ' Only the driver name is required here. UID and PWD may be absent; they are
                ' then set as empty strings below.
                Dim message As String = String.Format(CST_NO_ODBC_DRIVER, config.FilePath)
                Throw New Exception(message)
            End If
            ' boolODBC is False, so a case matches when that value is present, and Oracle is tried
            ' first. With DNQ set, Vendor is ORACLE even if Server is also set; with only Server
            ' set, it is Microsoft; with neither, both cases are True and the exception is thrown.
            Select Case boolODBC
                Case String.IsNullOrWhiteSpace(DNQ)
                    retConfig.Vendor = datODBCConfig.Enum_Vendor.ORACLE
                Case String.IsNullOrWhiteSpace(Server)
                    retConfig.Vendor = datODBCConfig.Enum_Vendor.Microsoft
                Case Else
                    Dim message As String = String.Format(CST_NO_DATASOURCE, config.FilePath)
                    Throw New Exception(message)
            End Select
            ' Both data source values are copied as read, so the one the chosen vendor does not
            ' use may be Nothing.
            retConfig.ODBCDriver = ODBCDriver
            retConfig.OracleDataSource = DNQ
            retConfig.Server = Server
            retConfig.UID = If(UID, String.Empty)  'UID・PWD は省略可（接続文字列では空）
            retConfig.Password = If(PWD, String.Empty)

        Catch ex As Exception
            ' Rethrows the original exception with its stack trace; the Finally block still runs
            ' before the exception leaves the method.
            Throw
        Finally
            'ロードした構成ファイルを多重ロードを避けるため破棄
            config = Nothing
            appSettings = Nothing
        End Try


        Return retConfig
    End Function

    ''' <summary>
    ''' 文字数を振り分ける
    ''' </summary>
    ''' <param name="target"></param>
    ''' <param name="startIndex"></param>
    ''' <param name="length"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' 作成情報：2010/10/20
    ''' </remarks>
    Public Function getSubstringEx(ByVal target As String, ByVal startIndex As Integer, ByVal length As Integer) As String

        Try

            ' For 'ABCDE', (0,20) gives 'ABCDE', (3,20) gives 'DE' and (6,2) gives an empty
            ' string, and a startIndex equal to the length yields empty too. A Nothing target
            ' throws, and negative arguments may throw from the String members; the Catch rethrows
            ' these unchanged.
            If target.Length < startIndex Then
                Return String.Empty
            ElseIf target.Length < (startIndex + length) Then
                Return target.Substring(startIndex)
            Else
                Return target.Substring(startIndex, length)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function
End Class
'2015/11/16 新製品フレームワーク移行 END
