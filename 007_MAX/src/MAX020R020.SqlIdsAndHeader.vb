' Supplies two helpers and the SQL identifier set for a report class. setSubSql fills a
' caller-supplied SQL template with search conditions and binds their parameters on a database
' object. getHeaderData builds the heading record for the printed report. setSubSql reads the
' search object and table code held in the class's fields, so those must be set before it runs,
' and it must place the statement text on the database object before binding the matching
' parameters. Enum_SQLID gives each query a numeric ID, grouped in bands by the area it checks.
Partial Public Class MAX020R020
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    '******************************************************************************
    '*                              定数定義                                     **
    '******************************************************************************

    '******************************************************************************
    '*                             変数定義                                      **
    '******************************************************************************
    '--------------------------------------------------------------------------
#Region "SQL文の設定「setBldDgvSelectSQL」"
    '******************************************************************************
    '* process      : 一覧ビルド用SQLの設定
    '* argument     : db：DBオブジェクト
    '*              : sql：SQL文
    '*              : addTblCd：追加テーブルコード
    '* return       :              「なし」
    '******************************************************************************
    Private Sub setSubSql(ByRef db As XCM.clsDB, ByVal sql As String, Optional ByVal addTblCd As String = Nothing)

        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, [GetType].Assembly.GetName().Name, [GetType].Name, "setSubSql", CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")

        Dim strWhere As String = Nothing
        Try
            ' The template's single {0} placeholder receives the WHERE fragment for the main table
            ' code. When addTblCd is given, the second table's fragment is appended directly after
            ' it, so for tables A and B the inserted text is fragment A followed by fragment B.
            strWhere = Me.pCliSearch.getSqlWhere(Me.pTblCd, False)
            If addTblCd IsNot Nothing Then
                strWhere = strWhere & Me.pCliSearch.getSqlWhere(addTblCd, False)
            End If

            ' String.Format treats braces as placeholders, so any literal brace in the template
            ' must be doubled. A Nothing fragment is inserted as empty text. The SQL is set before
            ' any parameter is bound so the bindings attach to this statement.
            db.setSQL(String.Format(sql, strWhere), False)
            ' The formatted SQL, after substitution, goes to the debug output only while a
            ' debugger is attached.
            If System.Diagnostics.Debugger.IsAttached = True Then
                Debug.Print(String.Format(sql, strWhere))
            End If
            ' Parameters are bound in the same order the fragments were appended, main table first
            ' and then the extra table, so each fragment's placeholders get their values.
            Me.pCliSearch.setDbParam(db, Me.pTblCd)
            If addTblCd IsNot Nothing Then
                Me.pCliSearch.setDbParam(db, addTblCd)
            End If

        Catch ex As Exception
            ' Rethrow keeps the original stack trace and leaves handling to the caller.
            Throw

        Finally
            strWhere = Nothing
        End Try

    End Sub

#End Region

#Region "ヘッダ情報編集「getHeaderData」"
    '******************************************************************************
    '* process      : ヘッダ情報編集を行うメソッド
    '* argument     : なし
    '* return       : 変数に設定した内容の一覧
    '******************************************************************************
    Protected Function getHeaderData() As XSP.datHeader
        'ログ出力
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, [GetType].Assembly.GetName().Name, [GetType].Name, "getHeaderData", CST_LOG_PRODUCT, CST_LOG_CLASS, "ヘッダ情報編集 START")

        Dim datHeader As XSP.datHeader
        Try
            datHeader = New XSP.datHeader

            With datHeader
                ' PRT_ID takes the runtime class name, so the report ID follows the concrete class
                ' rather than a fixed string.
                .PRT_ID = Me.GetType().Name    '帳票ID
                .TITLE_NM = pTitle    '見出し名①
                .STR1 = pSubTitle    '見出し名②
                .STR2 = pCondition    '見出し名③
                ' The hospital name comes from the environment settings, not from a field of this
                ' class.
                .STR3 = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.ENV_HSPNAME)    '院名
            End With

            ' The Finally below clears only the local variable. The reference being returned has
            ' already been evaluated, so the caller still receives the filled record.
            Return datHeader

        Catch ex As Exception
            Throw
        Finally
            datHeader = Nothing
        End Try

    End Function

#End Region

#Region "IDisposable Support"

    ''' <summary>
    ''' IDs are fixed explicitly and grouped in bands with gaps: 1-14, 20-34, 40-59, 70-76, 80-86,
    ''' 90-95, and 100 for the work-table selection. A member can be added inside a band's gap
    ''' without renumbering the others, and reordering members does not change any value.
    ''' </summary>
    Private Enum Enum_SQLID As Integer
        SQLID_MTI_CH_CHK1 = 1   '検諸事項
        SQLID_MTI_CH_CHK2 = 2   '入院(外来)診療経過記録
        SQLID_MTI_CH_CHK3 = 3   '入院診療計画書-１．初回診療計画書
        SQLID_MTI_CH_CHK4 = 4   '入院診療計画書-２．初回以降診療計画書
        SQLID_MTI_CH_CHK5 = 5   '入院診療計画書-急性期一般入院料４用診療計画書
        SQLID_MTI_CH_CHK6 = 6   '入院診療計画書-地域一般用診療計画書
        SQLID_MTI_CH_CHK7 = 7   '入院診療計画書-障害者施設等入院基本料用診療計画書
        SQLID_MTI_CH_CHK8 = 8   '入院診療計画書-地域包括ケア入院医療管理料用の診療計画書
        SQLID_MTI_CH_CHK9 = 9   '入院診療計画書-回復期リハ用地域包括ケア入院医療管理料用の診療計画書
        SQLID_MTI_CH_CHK10 = 10 '入院診療計画書-回復期リハ用診療計画書
        SQLID_MTI_CH_CHK11 = 11 '入院診療計画書-地域包括ケア入院医療管理料用の診療計画書（回復期リハ）
        SQLID_MTI_CH_CHK12 = 12 '入院診療計画書-地域包括ケア病棟用計画書
        SQLID_MTI_CH_CHK13 = 13 '特定入院料総括表１
        SQLID_MTI_CH_CHK14 = 14 '特定入院料総括表２

        ''' <summary>
        ''' This band reuses most document types of the previous band under its own range, so one
        ''' document type can carry a different ID in each band.
        ''' </summary>
        SQLID_MTI_DISEASE_CHK1 = 20 '入院(外来)診療経過記録
        SQLID_MTI_DISEASE_CHK2 = 21 '入院診療計画書-１．初回診療計画書
        SQLID_MTI_DISEASE_CHK3 = 22 '入院診療計画書-２．初回以降診療計画書
        SQLID_MTI_DISEASE_CHK4 = 23 '入院診療計画書-急性期一般入院料４用診療計画書
        SQLID_MTI_DISEASE_CHK5 = 24 '入院診療計画書-地域一般用診療計画書
        SQLID_MTI_DISEASE_CHK6 = 25 '入院診療計画書-障害者施設等入院基本料用診療計画書
        SQLID_MTI_DISEASE_CHK7 = 26 '入院診療計画書-地域包括ケア入院医療管理料用の診療計画書
        SQLID_MTI_DISEASE_CHK8 = 27 '入院診療計画書-回復期リハ用地域包括ケア入院医療管理料用の診療計画書
        SQLID_MTI_DISEASE_CHK9 = 28 '入院診療計画書-回復期リハ用診療計画書
        SQLID_MTI_DISEASE_CHK10 = 29 '入院診療計画書-地域包括ケア入院医療管理料用の診療計画書（回復期リハ）
        SQLID_MTI_DISEASE_CHK11 = 30 '入院診療計画書-地域包括ケア病棟用計画書
        SQLID_MTI_DISEASE_CHK12 = 31 '特定入院料総括表１
        SQLID_MTI_DISEASE_CHK13 = 32 '特定入院料総括表２
        SQLID_MTI_DISEASE_CHK14 = 33 '入院診療計画書　患者用（地域包括ケア許可用）
        SQLID_MTI_DISEASE_CHK15 = 34  '退院時前後訪問指導料

        SQLID_MTI_OPE_CHK1 = 40  '入院(外来)診療経過記録
        SQLID_MTI_OPE_CHK2 = 41  '入院診療計画書-１．初回診療計画書
        SQLID_MTI_OPE_CHK3 = 42  '入院診療計画書-２．初回以降診療計画書
        SQLID_MTI_OPE_CHK4 = 43  '入院診療計画書-急性期一般入院料４用診療計画書
        SQLID_MTI_OPE_CHK5 = 44  '入院診療計画書-地域一般用診療計画書
        SQLID_MTI_OPE_CHK6 = 45  '入院診療計画書-障害者施設等入院基本料用診療計画書
        SQLID_MTI_OPE_CHK7 = 46  '入院診療計画書-地域包括ケア入院医療管理料用の診療計画書
        SQLID_MTI_OPE_CHK8 = 47  '入院診療計画書-回復期リハ用地域包括ケア入院医療管理料用の診療計画書
        SQLID_MTI_OPE_CHK9 = 48  '入院診療計画書-回復期リハ用診療計画書
        SQLID_MTI_OPE_CHK10 = 49  '入院診療計画書-地域包括ケア入院医療管理料用の診療計画書（回復期リハ）
        SQLID_MTI_OPE_CHK11 = 50  '入院診療計画書-地域包括ケア病棟用計画書
        SQLID_MTI_OPE_CHK12 = 51  '特定入院料総括表１
        SQLID_MTI_OPE_CHK13 = 52 '特定入院料総括表２
        SQLID_MTI_OPE_CHK14 = 53 '入院診療計画書　患者用（地域包括ケア許可用）
        SQLID_MTI_OPE_CHK15 = 54 '退院時前後訪問指導料
        SQLID_MTI_OPE_CHK16 = 55 '入院調整シート
        SQLID_MTI_OPE_CHK17 = 56 '入院中リハビリテーション計画書
        SQLID_MTI_OPE_CHK18 = 57 '退院(出院)計画書
        SQLID_MTI_OPE_CHK19 = 58 '介護保険対応地域包括ケア病棟連携計画書
        SQLID_MTI_OPE_CHK20 = 59 '入退院支援計画書

        SQLID_MTI_CARE_CHK1 = 70  'CAPD・在宅血液透析・腹膜灌流用
        SQLID_MTI_CARE_CHK2 = 71  '褥瘡スコア
        SQLID_MTI_CARE_CHK3 = 72  '経腸・経口栄養用
        SQLID_MTI_CARE_CHK4 = 73  '栄養スコア
        SQLID_MTI_CARE_CHK5 = 74  '看護記録スタンダード
        SQLID_MTI_CARE_CHK6 = 75  '自宅復帰支援計画書（脊髄損傷）
        SQLID_MTI_CARE_CHK7 = 76 '看護記録総括 

        SQLID_MTI_TEST_CHK1 = 80  '検査・部位別検査記録
        ''' <summary>
        ''' Members 81 to 85 split one sheet into column ranges of 32 each: 1-32, 33-64, 65-96,
        ''' 97-128 and 129-160, one ID per range.
        ''' </summary>
        SQLID_MTI_TEST_CHK2 = 81  'フリーマークシート｜列数32
        SQLID_MTI_TEST_CHK3 = 82  'フリーマークシート｜列数33-64
        SQLID_MTI_TEST_CHK4 = 83  'フリーマークシート｜列数65-96
        SQLID_MTI_TEST_CHK5 = 84  'フリーマークシート｜列数97-128
        SQLID_MTI_TEST_CHK6 = 85  'フリーマークシート｜列数129-160
        SQLID_MTI_TEST_CHK7 = 86  '検査・一覧・グラフ

        SQLID_MTI_HSP_CNL_CHK1 = 90 '院内関連
        SQLID_MTI_HSP_CNL_CHK2 = 91 '所見・結果
        SQLID_MTI_HSP_CNL_CHK3 = 92 '診断
        SQLID_MTI_HSP_CNL_CHK4 = 93 '診療報酬
        SQLID_MTI_HSP_CNL_CHK5 = 94 '入院診療
        SQLID_MTI_HSP_CNL_CHK6 = 95 '更新・操作

        ''' <summary>
        ''' Placed at 100, above every check band.
        ''' </summary>
        SQLID_SEL_MTW_CHK_CH_OBJECT = 100
    End Enum

#End Region
End Class
