''' <summary>
''' Holds the SQL text and the column and parameter names used by the launcher menu. The prm
''' constants name the @ placeholders in the statements. The itm constants name result columns; CNT,
''' for example, is the alias that the lend-prepare count produces. The menu queries join functions
''' to products and sort by product display order, then by function display order, so each product's
''' items come out together. The start-status statements add, look up and clear per-host rows in
''' XTI_STARTSTATUS.
''' </summary>
Public NotInheritable Class sqlBT4MenuMenu
    '共通声明部ここから':

    '起動ステータス更新_項目
    Public Const itmENABLED_FLG As String = "ENABLED_FLG"      '起動有給無償FLG
    ''' <summary>
    ''' ENABLED_FLG2 to ENABLED_FLG20 extend the first flag as one numbered series; each value is
    ''' the column name itself, so it must match the table exactly.
    ''' </summary>
    Public Const itmENABLED_FLG2 As String = "ENABLED_FLG2"     '起動有給無償FLG2
    Public Const itmENABLED_FLG3 As String = "ENABLED_FLG3"     '起動有給無償FLG3
    Public Const itmENABLED_FLG4 As String = "ENABLED_FLG4"     '起動有給無償FLG4
    Public Const itmENABLED_FLG5 As String = "ENABLED_FLG5"     '起動有給無償FLG5
    Public Const itmENABLED_FLG6 As String = "ENABLED_FLG6"     '起動有給無償FLG6
    Public Const itmENABLED_FLG7 As String = "ENABLED_FLG7"     '起動有給無償FLG7
    Public Const itmENABLED_FLG8 As String = "ENABLED_FLG8"     '起動有給無償FLG8
    Public Const itmENABLED_FLG9 As String = "ENABLED_FLG9"     '起動有給無償FLG9
    Public Const itmENABLED_FLG10 As String = "ENABLED_FLG10"    '起動有給無償FLG10
    Public Const itmENABLED_FLG11 As String = "ENABLED_FLG11"    '起動有給無償FLG11
    Public Const itmENABLED_FLG12 As String = "ENABLED_FLG12"    '起動有給無償FLG12
    Public Const itmENABLED_FLG13 As String = "ENABLED_FLG13"    '起動有給無償FLG13
    Public Const itmENABLED_FLG14 As String = "ENABLED_FLG14"    '起動有給無償FLG14
    Public Const itmENABLED_FLG15 As String = "ENABLED_FLG15"    '起動有給無償FLG15
    Public Const itmENABLED_FLG16 As String = "ENABLED_FLG16"    '起動有給無償FLG16
    Public Const itmENABLED_FLG17 As String = "ENABLED_FLG17"    '起動有給無償FLG17
    Public Const itmENABLED_FLG18 As String = "ENABLED_FLG18"    '起動有給無償FLG18
    Public Const itmENABLED_FLG19 As String = "ENABLED_FLG19"    '起動有給無償FLG19
    Public Const itmENABLED_FLG20 As String = "ENABLED_FLG20"    '起動有給無償FLG20
    Public Const itmDETAIL_FLG As String = "DETAIL_FLG"      '適用範囲FLG
    Public Const itmHASH_CD As String = "HASH_CD"
    Public Const itmPRD_NO As String = "PRD_NO"          '製品№(PkeyString)
    ''' <summary>
    ''' Matches the CNT alias in sqlSelLendPrepare, so that result's count can be read by this name.
    ''' </summary>
    Public Const itmCNT As String = "CNT"             'カウント数

    '起動ステータス更新_パラメータ
    Public Const prmHOST_NM As String = "@HOST_NM"       'ホスト
    Public Const prmSTART_DT As String = "@START_DT"      'サーバー起動日時
    Public Const prmFNC_CD As String = "@FNC_CD"        '機能コード
    Public Const prmFNC_NM As String = "@FNC_NM"        '機能名
    Public Const prmPRD_NO As String = "@PRD_NO"        '製品番号(PkeyString)
    Public Const prmPRD_NM As String = "@PRD_NM"        '製品名
    Public Const prmUSER_CD As String = "@USER_CD"       'ユーザーコード
    Public Const prmSLIP_CD As String = "@SLIP_CD"       '伝票コード

    '納品機能 実行時チェック
    Public Const sqlDelLendPrepare As String = "DELETE FROM MTI_LENDPREPARE WHERE SLIP_CD <= @SLIP_CD"
    ''' <summary>
    ''' Uses the same WHERE clause as sqlDelLendPrepare, so it counts the rows that delete would
    ''' remove; COUNT(PATIENT_NO) skips rows whose PATIENT_NO is null.
    ''' </summary>
    Public Const sqlSelLendPrepare As String = "SELECT COUNT(PATIENT_NO) AS CNT FROM MTI_LENDPREPARE WHERE SLIP_CD <= @SLIP_CD"

    '共通声明部ここまで':


#Region "select BT4MenuMenu"

    '20111021 フリー版もメニューを表示できるようにメソッドを追加
    '         Private版でSQLが変わる時はこちらのSQLに変更する！
    Public Const selMenu2 As String _
        = "SELECT F.FNC_NO,F.FNC_CD,F.FNC_NM,F.PRD_NO,P.PRD_NM,F.DLL_CD,F.ICON_ID,null as HASH_CD,null as HOST_NM,0 as REQ_ACTIVATION" _
        & " FROM (XTM_FUNCTION F" _
        & " INNER JOIN XTM_PRODUCT P" _
        & " ON F.PRD_NO=P.PRD_NO)" _
        & " ORDER BY P.DSPORDER,P.PRD_NO,F.DSPORDER,F.FNC_NO"
    Public Const selMenu As String _
          = "SELECT F.FNC_NO,F.FNC_CD,F.FNC_NM,F.PRD_NO,P.PRD_NM,F.DLL_CD,F.ICON_ID,A.HASH_CD,A.HOST_NM,P.REQ_ACTIVATION" _
         & " FROM ((XTM_FUNCTION F" _
         & " INNER JOIN XTM_PRODUCT P" _
         & " ON F.PRD_NO=P.PRD_NO)" _
         & " LEFT JOIN XTM_ACTIVATION A" _
         & " ON P.PRD_NO=A.PRD_NO AND P.REQ_ACTIVATION=1 AND A.HOST_NM=@HOST_NM)" _
         & " WHERE NOT(P.REQ_ACTIVATION=1 AND A.HOST_NM IS NULL)" _
         & " ORDER BY P.DSPORDER,P.PRD_NO,F.DSPORDER,F.FNC_NO"

#End Region

#Region "insert StartStatus"
    Public Const insStartStatus As String _
        = "INSERT INTO XTI_STARTSTATUS" _
        & " ( HOST_NM,START_DT,FNC_CD,FNC_NM,PRD_NO,PRD_NM )" _
        & " VALUES" _
        & " ( @HOST_NM, @START_DT, @FNC_CD, @FNC_NM, @PRD_NO, @PRD_NM )"
    ''' <summary>
    ''' Any returned row means the function is already recorded for that host.
    ''' </summary>
    Public Const selStartStatus As String _
        = "SELECT HOST_NM FROM XTI_STARTSTATUS" _
        & " WHERE HOST_NM=@HOST_NM AND FNC_CD=@FNC_CD"
    ''' <summary>
    ''' Clears every function's row for the host at once, not just one FNC_CD.
    ''' </summary>
    Public Const delStartStatus As String _
        = "DELETE FROM XTI_STARTSTATUS WHERE HOST_NM=@HOST_NM"
#End Region

    '無償化対応：貸出台帳登録数チェック
    Public Const sqlSelActivation As String = " SELECT PRD_NO, HASH_CD FROM XTM_ACTIVATION WHERE HOST_NM=@HOST_NM"

    '無償化対応：コピー機能
    Public Const sqlSelChkActPrdInsCnt As String = " SELECT A.PRD_NO FROM XTM_PRODUCT AS A INNER JOIN (SELECT PRD_NO, COUNT(*) AS PRD_CNT FROM XTM_ACTIVATION GROUP BY PRD_NO) AS B ON A.PRD_NO=B.PRD_NO AND A.LIC_NUM<B.PRD_CNT"

End Class
