' Prepares report output data. exeReportPre maps the selected pattern in pPattern to a single SQL
' identifier and hands it to GetPrtDat. GetPrtDat loads that statement into the shared clsDB
' through setSQL and runs it as a non-query, so preparation changes data in the database instead
' of returning rows to the caller. GetPrtDatCnt reads one COUNTER value from a query that takes
' the host name constant as its parameter. Each method writes a start log entry first and rethrows
' any exception unchanged, so failures reach the caller that owns db.
Imports XCM
Imports XSP
Partial Public Class MAX020R020
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject

#Region "exeReportPre"
    ''' <summary>
    ''' 帳票出力用データ準備
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Friend Function exeReportPre(ByRef db As clsDB) As Boolean
        ' The start entry is written before the pattern is checked, so the log records the call
        ' even when the pattern is not recognised and nothing runs.
        clsSysMst.logEx(clsSysMst.logLevel.logNML _
                        , Me.GetType.Assembly.GetName.Name _
                        , Me.GetType.Name _
                        , "exeReportPre" _
                        , CST_LOG_PRODUCT _
                        , CST_LOG_CLASS _
                        , "帳票出力用データ準備処理 Start")

        ' The Try block adds no handling of its own. An error from setSQL or from executing the
        ' statement inside GetPrtDat ends preparation at once, and it does not fall through to the
        ' Return True.
        Try
            ' Select Case runs only the first Case whose constant equals pPattern, and each Case
            ' makes exactly one GetPrtDat call. For example, if pPattern equals sBTN_PTN_2_3, only
            ' SQLID_MTI_DISEASE_CHK3 is executed. If two sBTN_PTN constants ever shared a value,
            ' the earlier Case would take it.
            Select Case pPattern
                Case sBTN_PTN_1_1
                    ' 1-1口腔機能向上サービス計画およびその実施状況
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK1)
                Case sBTN_PTN_1_2
                    '1-2口腔機能向上
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK2)
                Case sBTN_PTN_1_3
                    '1-3口腔機能の向上重度者用
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK3)
                Case sBTN_PTN_1_4
                    '1-4口腔機能向上サービス(月２回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK4)
                Case sBTN_PTN_1_5
                    '1-5口腔機能向上サービス(週１回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK5)
                Case sBTN_PTN_1_6
                    '1-6口腔機能の向上重度者用
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK6)
                Case sBTN_PTN_1_7
                    '1-7誤嚥防止食事（経口）加算(その他)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK7)
                Case sBTN_PTN_1_8
                    '1-8誤嚥防止食事（経口）加算(すりつぶし食)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK8)
                Case sBTN_PTN_1_9
                    '1-9誤嚥防止食事（経管）加算(その他)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK9)
                ' The label here is the same as for 1-9, but this Case passes SQLID_MTI_CH_CHK10.
                ' The two patterns therefore still run different statement identifiers.
                Case sBTN_PTN_1_10
                    '1-10誤嚥防止食事（経管）加算(その他)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK10)
                Case sBTN_PTN_1_11
                    '1-11栄養状態の维持・改善
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK11)
                Case sBTN_PTN_1_12
                    '1-12栄養スクリーニング加算
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK12)
                Case sBTN_PTN_1_13
                    '1-13栄養改善加算
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK13)
                Case sBTN_PTN_1_14
                    '1-14誤嚥防止食事（経腸栄養）加算(その他)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK14)
                    'ーーー
                Case sBTN_PTN_2_1
                    ' 2-1栄養改善サービス計画書およびその実施状況
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK1)
                Case sBTN_PTN_2_2
                    '2-2低栄養状態と診断される予防給付利用者
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK2)
                Case sBTN_PTN_2_3
                    '2-3糖尿病
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK3)
                Case sBTN_PTN_2_4
                    '2-4糖尿病（血糖３００ｍｇ／ｄｌ以上）
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK4)
                Case sBTN_PTN_2_5
                    '2-5透析
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK5)
                Case sBTN_PTN_2_6
                    '2-6在宅
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK6)
                Case sBTN_PTN_2_7
                    '2-7脳血管疾患，パーキンソン病（生活機能低下）
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK7)
                Case sBTN_PTN_2_8
                    '2-8脳血管疾患，パーキンソン病（生活機能低下）（認知症）
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK8)
                Case sBTN_PTN_2_9
                    '2-9骨折（生活機能低下）
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK9)
                Case sBTN_PTN_2_10
                    '2-10骨折（生活機能低下）（認知症）
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK10)
                Case sBTN_PTN_2_11
                    '2-11心不全（生活機能低下）
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK11)
                Case sBTN_PTN_2_12
                    '2-12心不全（生活機能低下）(認知症）
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK12)
                Case sBTN_PTN_2_13
                    '2-13認知症
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK13)
                Case sBTN_PTN_2_14
                    '2-14要支援者またはチェックリスト判定結果が事業対象者に該当した者
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK14)
                Case sBTN_PTN_2_15
                    '2-15その他（生活機能低下）
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DISEASE_CHK15)
                    'ーーー
                Case sBTN_PTN_3_1
                    '運動器機能向上サービス
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK1)
                Case sBTN_PTN_3_2
                    '運動器機能向上サービス(要支援２)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK2)
                Case sBTN_PTN_3_3
                    '運動器機能向上サービス(要支援１)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK3)
                Case sBTN_PTN_3_4
                    '運動器機能向上サービス(事業対象者)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK4)
                Case sBTN_PTN_3_5
                    '運動器機能向上サービス(月２回主治医が認めた者)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK5)
                Case sBTN_PTN_3_6
                    '運動器機能向上サービス(週１回主治医が認めた者)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK6)
                Case sBTN_PTN_3_7
                    '運動器機能向上サービス(３月に１回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK7)
                Case sBTN_PTN_3_8
                    '運動器機能向上サービス(特別な状態にある者)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK8)
                Case sBTN_PTN_3_9
                    '栄養改善サービス(選定期間３月に１回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK9)
                Case sBTN_PTN_3_10
                    '栄養改善サービス(選定期間月２回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK10)
                Case sBTN_PTN_3_11
                    '栄養改善サービス(週１回主治医が認めた者)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK11)
                ' The 3-12 to 3-14 labels repeat those of 3-9 to 3-11, and 3-19 and 3-20 repeat
                ' each other. The SQL identifiers still differ, so a change must be made to the
                ' Case that holds the right identifier, not to the label.
                Case sBTN_PTN_3_12
                    '栄養改善サービス(選定期間３月に１回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK12)
                Case sBTN_PTN_3_13
                    '栄養改善サービス(選定期間月２回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK13)
                Case sBTN_PTN_3_14
                    '栄養改善サービス(週１回主治医が認めた者)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK14)
                Case sBTN_PTN_3_15
                    '栄養改善サービス(生活機能を維持するために特に必要)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK15)
                Case sBTN_PTN_3_16
                    '栄養改善サービス(３月に１回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK16)
                Case sBTN_PTN_3_17
                    '栄養改善サービス(月２回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK17)
                Case sBTN_PTN_3_18
                    '栄養改善サービス(週１回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK18)
                Case sBTN_PTN_3_19
                    '栄養改善サービス(３月に１回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK19)
                Case sBTN_PTN_3_20
                    '栄養改善サービス(３月に１回)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK20)
                Case sBTN_PTN_4_1
                    '運動器機能向上サービス(HOPE・あしすと) 
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CARE_CHK1)
                Case sBTN_PTN_4_2
                    '運動器機能向上サービス(栄養機能向上複合） 
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CARE_CHK2)
                Case sBTN_PTN_4_3
                    'ハイリスク
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CARE_CHK3)
                Case sBTN_PTN_4_4
                    'ハイリスクDM要介護重度
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CARE_CHK4)
                Case sBTN_PTN_4_5
                    '食形態の配慮
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CARE_CHK5)
                ' Patterns 4-5, 4-6 and 4-7 share one label but map to CARE_CHK5, 6 and 7.
                ' Patterns 5-6 and 5-7 below work the same way.
                Case sBTN_PTN_4_6
                    '食形態の配慮
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CARE_CHK6)
                Case sBTN_PTN_4_7
                    '食形態の配慮
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_CARE_CHK7)
                Case sBTN_PTN_5_1
                    '認知機能の検査
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_TEST_CHK1)
                Case sBTN_PTN_5_2
                    '認知症状の有無
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_TEST_CHK2)
                Case sBTN_PTN_5_3
                    '認知機能低下
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_TEST_CHK3)
                Case sBTN_PTN_5_4
                    '活動がやや低下
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_TEST_CHK4)
                Case sBTN_PTN_5_5
                    '退院時に認知機能の低下
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_TEST_CHK5)
                Case sBTN_PTN_5_6
                    '介護相談窓口のパンフレット
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_TEST_CHK6)
                Case sBTN_PTN_5_7
                    '介護相談窓口のパンフレット
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_TEST_CHK7)
                    'ーーー
                Case sBTN_PTN_6_1
                    '機能訓練(要支援１)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CNL_CHK1)
                Case sBTN_PTN_6_2
                    '機能訓練(要支援２)
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CNL_CHK2)
                Case sBTN_PTN_6_3
                    '身体機能訓練 入院
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CNL_CHK3)
                Case sBTN_PTN_6_4
                    '同上 翌月初
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CNL_CHK4)
                Case sBTN_PTN_6_5
                    '身体機能訓練 退院・入替
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CNL_CHK5)
                Case sBTN_PTN_6_6
                    '同上 月中
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CNL_CHK6)

                ' An unrecognised pattern returns False without touching the database. False is
                ' the only way this method reports that no statement was run.
                Case Else
                    Return False

            End Select

            ' True means only that the chosen statement finished without an exception. The
            ' affected-row count is never read, so a statement that changed nothing still returns
            ' True.
            Return True

        Catch ex As Exception
            ' The bare Throw keeps the original stack trace. No rollback or extra logging happens
            ' here.
            Throw

        End Try
    End Function
#End Region

#Region "GetPrtDatCnt"
    ''' <summary>
    ''' 帳票出力用データ件数取得
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Private Function GetPrtDatCnt(ByRef db As clsDB) As Integer

        ' Writes the start entry before the query runs, the same way as the other methods in this
        ' class.
        clsSysMst.logEx(clsSysMst.logLevel.logNML _
                        , Me.GetType.Assembly.GetName.Name _
                        , Me.GetType.Name _
                        , "GetPrtDatCnt" _
                        , CST_LOG_PRODUCT _
                        , CST_LOG_CLASS _
                        , "帳票出力用データ件数の確認 Start")

        ' 0 is the result if the query returns no rows. The loop below only overwrites it when at
        ' least one row exists.
        GetPrtDatCnt = 0

        Try
            ' The DataTable is filled by execQueryDa and is disposed when the Using block ends, so
            ' it is never used outside the block.
            Dim dat As New DataTable
            Dim r As DataRow

            Using dat
                ' The statement is loaded first. Its parameter is then declared with setParamDa
                ' and given a value with setValDa, and only after that is the query executed.
                setSQL(db, Nothing, Enum_SQLID.SQLID_SEL_MTW_CHK_CH_OBJECT)

                'Output
                db.setParamDa("@HOST_NM", clsDB.Enum_dbType.STRING)
                ' The host name from clsConst.CST_HOST_NM is the only value bound, so the count
                ' depends on that constant and not on any argument to this method.
                db.setValDa("@HOST_NM", clsConst.CST_HOST_NM)
                db.execQueryDa(dat)

                'カウンターから取得する
                For Each r In dat.Rows
                    ' Only the first row's COUNTER is used, and Exit For skips the rest. For
                    ' example, rows with COUNTER 12 and 5 give 12. CInt throws if COUNTER is
                    ' DBNull or not numeric, and that error is rethrown to the caller.
                    GetPrtDatCnt = CInt(r("COUNTER"))
                    Exit For
                Next r
            End Using

            ' Exit Function returns the value last assigned to GetPrtDatCnt, which is either 0 or
            ' the first row's COUNTER.
            Exit Function

        Catch ex As Exception
            ' Rethrows with the original stack, so a failed query never looks like a count of 0.
            Throw

        End Try
    End Function
#End Region

#Region "GetPrtDat"
    ''' <summary>
    ''' 件数の取得（１回のSQL発行で件数が取得できるもの用）
    ''' </summary>
    ''' <param name="db"></param>
    ''' <remarks>SQL文を毎回定数に入れてもいいのだが、プログラムが読みづらくなるためにSQL文は設定箇所を変えない</remarks>
    Private Sub GetPrtDat(ByRef db As clsDB, ByVal tbltyp As Enum_SQLID)
        ' Written before every statement, so the log shows one start entry for each pattern that
        ' exeReportPre dispatches.
        clsSysMst.logEx(clsSysMst.logLevel.logNML _
                        , Me.GetType.Assembly.GetName.Name _
                        , Me.GetType.Name _
                        , "GetPrtDat" _
                        , CST_LOG_PRODUCT _
                        , CST_LOG_CLASS _
                        , "件数の取得（１回のSQL発行で件数が取得できるもの用） Start")

        Try
            ' setSQL gets Nothing as its second argument, and no parameters are bound before
            ' execNonQuery. The statement for tbltyp must therefore be complete as loaded.
            setSQL(db, Nothing, tbltyp)
            'Output
            db.execNonQuery()

        Catch ex As Exception
            ' Errors from loading or executing the statement go back to exeReportPre unchanged,
            ' and from there they go on to its caller.
            Throw

        End Try
    End Sub
#End Region

End Class
