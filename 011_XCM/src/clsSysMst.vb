''' <summary>
''' システム全体の共有情報（環境定義、環境マスタ、ログインユーザ、ログ出力、メッセージ表示）。
''' メニューと、メニューから起動される各業務（同じプロセス内）で共有します。
''' </summary>
Public Module clsSysMst

#Region "列挙"
    ''' <summary>
    ''' ログレベル。環境定義の DBGLOG（ERR=0 / NRM=1 / DBG=2）以下のレベルが出力されます。
    ''' logALL はログモードに関係なく必ず出力します。
    ''' </summary>
    Public Enum logLevel
        logALL = -1     '常に出力
        logERR = 0      'エラー
        logNML = 1      '通常
        logDBG = 2      'デバッグ（詳細）
    End Enum

    ''' <summary>
    ''' 業務機能の使用可否（使用者マスタの ENABLED_FLG* の各桁 "0"/"1"）
    ''' </summary>
    Public Enum Enum_Chk
        NoUse = 0       '使用不可
        Use = 1         '使用可
    End Enum

    ''' <summary>
    ''' メッセージの種類（メッセージIDの先頭文字：S/E=エラー、Q=確認、I=情報、W=警告）
    ''' </summary>
    Public Enum msgBoxKind
        msgError = 0
        msgQuestion = 1
        msgInformation = 2
        msgWarning = 3
    End Enum
#End Region

#Region "共有データ"
    '環境定義ファイルの設定値
    Public ctlConfigData As datConfig = Nothing
    '環境マスタの設定値
    Public ctlEnvData As datEnv = Nothing
    'ログモード（このレベル以下を出力）
    Public logMode As logLevel = logLevel.logNML
#End Region

#Region "メンバ変数"
    'ログ書込み用デリゲート（clsLog.getLogPtr）
    Private _logPtr As [Delegate] = Nothing
    'ログインユーザ
    Private _loginId As String = Nothing
    Private _loginName As String = Nothing
    Private _useFlg As String = Nothing
    Private _lastLoginDt As Date = Nothing
    Private _loginDt As Date = Nothing
    '起動時エラーの詳細
    Private _msgErr As String = Nothing
    Private ReadOnly _lockObj As New Object
#End Region

#Region "ログ"
    ''' <summary>
    ''' ログ書込み用デリゲートを設定します（clsLog.getLogPtr の戻り値）。
    ''' </summary>
    Public Sub setLogPtr(ByVal ptr As [Delegate])
        _logPtr = ptr
    End Sub

    ''' <summary>
    ''' ログを書き込みます。デリゲート未設定の場合は何もしません。ログ出力の失敗は呼出し元へ返しません。
    ''' </summary>
    ''' <param name="level">ログレベル</param>
    ''' <param name="assemblyName">アセンブリ名（グループID）</param>
    ''' <param name="className">クラス名（コマンドID）</param>
    ''' <param name="methodName">メソッド名</param>
    ''' <param name="product">製品・グループ名</param>
    ''' <param name="screen">機能名</param>
    ''' <param name="message">メッセージ</param>
    Public Sub logEx(ByVal level As logLevel, ByVal assemblyName As String, ByVal className As String, ByVal methodName As String,
                     ByVal product As String, ByVal screen As String, ByVal message As String)
        Try
            If _logPtr Is Nothing Then
                Exit Sub
            End If
            _logPtr.DynamicInvoke(level, assemblyName, className, methodName, product, screen, message)
        Catch ex As Exception
            'ignore
        End Try
    End Sub
#End Region

#Region "ログインユーザ"
    ''' <summary>
    ''' ログインユーザを設定します。
    ''' </summary>
    ''' <param name="userId">使用者コード</param>
    ''' <param name="userName">使用者名</param>
    ''' <param name="useFlg">業務機能の使用可否（機能NO順に "0"/"1"）</param>
    ''' <param name="lastLoginDt">前回ログイン日時</param>
    ''' <param name="loginDt">ログイン日時</param>
    Public Sub setLoginUser(ByVal userId As String, ByVal userName As String, ByVal useFlg As String, ByVal lastLoginDt As Date, ByVal loginDt As Date)
        SyncLock _lockObj
            _loginId = userId
            _loginName = userName
            _useFlg = useFlg
            _lastLoginDt = lastLoginDt
            _loginDt = loginDt
        End SyncLock
    End Sub

    ''' <summary>
    ''' ログインユーザをクリアします（ログオフ）。
    ''' </summary>
    Public Sub initLoginUser()
        SyncLock _lockObj
            _loginId = Nothing
            _loginName = Nothing
            _useFlg = Nothing
            _lastLoginDt = Nothing
            _loginDt = Nothing
        End SyncLock
    End Sub

    ''' <summary>
    ''' ログインユーザの使用者コード（未ログインは Nothing）
    ''' </summary>
    Public Function getLoginId() As String
        Return _loginId
    End Function

    ''' <summary>
    ''' ログインユーザの使用者名（未ログインは Nothing）
    ''' </summary>
    Public Function getLoginName() As String
        Return _loginName
    End Function

    ''' <summary>
    ''' 機能（0 始まりの機能NO-1）の使用可否。範囲外・未ログインは NoUse。
    ''' </summary>
    Public Function getUseFlg(ByVal index As Integer) As Enum_Chk
        Dim flg As String = _useFlg
        If flg Is Nothing OrElse index < 0 OrElse index >= flg.Length Then
            Return Enum_Chk.NoUse
        End If
        If flg.Chars(index) = "1"c Then
            Return Enum_Chk.Use
        End If
        Return Enum_Chk.NoUse
    End Function
#End Region

#Region "メッセージ"
    ''' <summary>
    ''' メッセージマスタの文言（{0}… にパラメータを埋め込み）を返します。
    ''' </summary>
    Public Function getMsgEx(ByVal msgId As String, Optional ByVal prm() As String = Nothing) As String
        Return clsMsg.getMessageText(msgId, prm)
    End Function

    ''' <summary>
    ''' メッセージを表示します（アイコンはメッセージIDの種類から）。
    ''' </summary>
    Public Sub showMsgEx(ByVal msgId As String, Optional ByVal prm() As String = Nothing)
        MessageBox.Show(getMsgEx(msgId, prm), clsMsg.CST_MSG_CAPTION, MessageBoxButtons.OK, clsMsg.getMsgIcon(msgId))
    End Sub

    ''' <summary>
    ''' 起動時エラーの詳細（無い場合は Nothing）
    ''' </summary>
    Public Function getMsgErr() As String
        Return _msgErr
    End Function

    ''' <summary>
    ''' 起動時エラーの詳細を記録します。
    ''' </summary>
    Friend Sub setMsgErr(ByVal msg As String)
        _msgErr = msg
    End Sub
#End Region

#Region "フォルダ"
    ''' <summary>
    ''' 雛型ファイルフォルダ（環境定義 TemplateDir）
    ''' </summary>
    Public Function getTemplatePath() As String
        If ctlConfigData Is Nothing Then
            Return Nothing
        End If
        Return ctlConfigData.TemplateDir
    End Function
#End Region

End Module
