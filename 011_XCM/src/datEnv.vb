''' <summary>
''' 環境マスタ（XTM_ENV）の設定値（clsSysMst.ctlEnvData）。キーは Enum_ENV のメンバ名（= ENV_ID）です。
''' </summary>
Public Class datEnv

    ''' <summary>
    ''' 環境マスタのキー（メンバ名が XTM_ENV.ENV_ID）
    ''' </summary>
    Public Enum Enum_ENV
        PwdChgTerm              'パスワード有効日数（0 または空は無期限）
        SEARCH_MAXCNT           '検索結果の最大表示件数
        PAGE_UPDOWN_CNT         'ページ送りを行う最大件数
        DISPLAY_FORMAT_FLG      '日付表示（1=和暦、それ以外=西暦）
        VOLUMEKEY_PARENT        '分冊記号（親）
        VOLUMEKEY_CHILD         '分冊記号（子）
        ENV0001                 '帳票ヘッダの病院名（MAX030）
        ENV0005                 '転科元終了日のチェック方法（Enum_ENV0005）
        ENV0012                 '回復期病棟管理区分
        ENV0067                 '術後チェックの基準日（Enum_ENV0067）
        ENV0071                 'CB日付チェックの基準日（Enum_ENV0071）
        ENV0078                 '術前日数の算出方法（Enum_ENV0078）
        ENV0079                 '術後日数の算出方法（Enum_ENV0079）
        ENV_HSPNAME             '帳票ヘッダの病院名（MAX020）
        HOSPITALCODE            '帳票ヘッダの病院名（MAX020R040）
        UserRepoPass            '帳票ヘッダの病院名（MAX020R010）
        KACODE_NM               '診療科コードの見出し
        Env_BCFormat            'バーコード書式（I=患者番号、K=診療科、D=日付）
        Env_DateType            'バーコードの日付（N=入院日、T=退院日）
        Env_PtNoSize            'バーコードの患者番号桁数（1～10）
        THUMB_BARCODE_KBN       'つめバーコード区分（MI / IM / I）
        THUMB_BARCODE_FROM      'つめバーコードの患者番号開始桁
        THUMB_BARCODE_TO        'つめバーコードの患者番号終了桁
        ELMID_09                '病歴番号の見出し
        OWNER                   '病歴番号の見出し（チェックボックス）
        DEBUG                   'デバッグ表示
        REP_ZERO_CHR            '帳票のゼロ表示文字
        LMS_ENV_KIND            'データ型の絞込み（1 / 2 / 3）
        MNGITEM_NM              '管理物の名称
        [NUMBER]                '管理物番号の名称
        MNG_ITEM_NO             '分冊元の表示
        SERIAL_NO               '分冊先の表示
        MONOBANGO               '物番号の見出し
        DIV1_TITLE              '区分１の見出し
        DIV2_TITLE              '区分２の見出し
        PATIENT_NO              '患者番号の見出し
        BARCODE_DIV             '貸出バーコード区分（I=患者番号のみ）
        UseLendBarcode          '貸出券コードの使用（clsConst.Enum_UseLendBarcode）
        DspLendBarcodePrint     '貸出券発行ボタンの表示（clsConst.Enum_DspLendBarcodePrint）
        LctListRequired         '配置場所の必須（1=必須）
        BorrowerListRequired    '借受者の必須（1=必須）
        ExtendedAddPrintSettingType '台帳の部署名出力（1=出力）
        SheetaSerialSign        '分冊記号（親、Excel 出力）
        SheetbSerialSign        '分冊記号（子、Excel 出力）
        ENV_KAISOU_ZUI_ARI      '階層図の記号（子あり）
        ENV_KAISOU_ZUI_NASI     '階層図の記号（分冊）
        ESVFサーバー名称         '帳票コメント（SVF サーバー名称）
        PUT_BIRTHDAY            '生年月日の出力（1=和暦）
        DBFormatTypeTo          '生年月日の出力形式（Enum_ORCA_DBTYPE）
    End Enum

    ''' <summary>
    ''' ENV0005：転科元終了日のチェック方法
    ''' </summary>
    Public Enum Enum_ENV0005
        ToEndDtIsCHEndDt = 0        '転科元終了日＝科歴終了日
        ToEndDtIsCHEndLastDt = 1    '転科元終了日は前日～科歴終了日
    End Enum

    ''' <summary>
    ''' ENV0067：術後チェックの基準日
    ''' </summary>
    Public Enum Enum_ENV0067
        PostOpeCheckAfterOperationEndDt = 0 '科歴開始日
        PostOpeCheckInHospitalDt = 1        '入院日
    End Enum

    ''' <summary>
    ''' ENV0071：CB日付チェックの基準日
    ''' </summary>
    Public Enum Enum_ENV0071
        CheckCBDtIsNotStartCH = 0   '科歴開始日
        CheckCBDtIsNotStartHsp = 1  '入院日
    End Enum

    ''' <summary>
    ''' ENV0078：術前日数の算出方法
    ''' </summary>
    Public Enum Enum_ENV0078
        PreOpeInHospital = 0        '手術日－科歴開始日
        PreOpeInHospitalPlus = 1    '手術日－科歴開始日＋1
    End Enum

    ''' <summary>
    ''' ENV0079：術後日数の算出方法
    ''' </summary>
    Public Enum Enum_ENV0079
        AfterOpeInHspLeftDt = 0     '退院日－手術日
        AfterOpeInHspLeftDtPlus = 1 '退院日－手術日＋1
    End Enum

    ''' <summary>
    ''' DBFormatTypeTo：生年月日の出力形式
    ''' </summary>
    Public Enum Enum_ORCA_DBTYPE
        xml_orca = 1                '和暦
    End Enum

    '設定値（キー = ENV_ID）
    Private _values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' 設定値を返します。登録が無い、または NULL の場合は Nothing。
    ''' </summary>
    Public Function getEnv(ByVal key As Enum_ENV) As String
        Dim val As String = Nothing
        If _values.TryGetValue(key.ToString, val) Then
            Return val
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' 設定値を登録します（clsEnv が使用）。
    ''' </summary>
    Friend Sub setEnv(ByVal envId As String, ByVal value As String)
        _values(envId) = value
    End Sub

End Class
