' Holds the SQL Server statement text and the parameter and column names for one search's results,
' which are keyed by USER_CD and SEARCH_NO. Rows in the LTW_SEARCH_WORK work table, one per
' matched table, are turned into LTT_RESULT_INFO rows in one of three ways: a plain insert, an
' AND-style delete that narrows the result, or an OR-style insert that widens it. The other
' statements count the hits, record display and search-count rows, list the tabs and lend counts,
' and read patient basic info. There are no methods: callers bind values under the prm names and
' read columns under the itm names. The work table must be filled before any of the three result
' statements run.
Option Strict On
Option Explicit On
Option Compare Binary

Imports LMI
Imports PRINELIN
Imports XCM
Imports XSP


Public Class sqlLSR010F010

    ''' <summary>
    ''' パラメータ定数群
    ''' </summary>
    Public Const itmCTRL_CD As String = "CTRL_CD"
    ''' <summary>
    ''' These column names match LTT_RESULT_DSP2 (CTRL_CD, CTRL_VAL) and LTT_SEARCH_CNT_INFO
    ''' (SQL_SNT). strSqlSel_Search_Cnt_Info returns SQL_SNT together with TABLE_CD, sorted by
    ''' TABLE_CD and then SERIAL_NO, so the rows for one table come back together in the order they
    ''' were written.
    ''' </summary>
    Public Const itmCTRL_VAL As String = "CTRL_VAL"
    Public Const itmSQL_SNT As String = "SQL_SNT"

    ''' <summary>
    ''' パラメータ定数群
    ''' </summary>
    Public Const prmUSER_CD As String = "@USER_CD"
    Public Const prmTABLE_CD As String = "@TABLE_CD"
    Public Const prmSEARCH_NO As String = "@SEARCH_NO"
    Public Const prmTABLE_CD_COUNT As String = "@TABLE_CD_COUNT"
    Public Const prmSTART_DT As String = "@START_DT"
    Public Const prmEND_DT As String = "@END_DT"
    ''' <summary>
    ''' The three RCOUNT queries give 0 when the search has no rows. They count distinct patients,
    ''' distinct patient, item and serial groups with MNGITEM_CD &lt;&gt; '0', and distinct
    ''' four-part keys with LENDSERIAL_NO &lt;&gt; 0. For example, one patient holding two items
    ''' that each have one lend gives 1, 2 and 2.
    ''' </summary>
    Public Const prmPATIENT_NUM As String = "@PATIENT_NUM"
    Public Const prmMNGITEM_NUM As String = "@MNGITEM_NUM"
    Public Const prmLEND_NUM As String = "@LEND_NUM"
    Public Const prmPATIENT_FLG As String = "@PATIENT_FLG"
    Public Const prmMNGITEM_FLG As String = "@MNGITEM_FLG"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
    Public Const prmSERIAL_NO As String = "@SERIAL_NO"
    Public Const prmSCREEN_CD As String = "@SCREEN_CD"
    Public Const prmCTRL_CD As String = "@CTRL_CD"
    Public Const prmCTRL_VAL As String = "@CTRL_VAL"
    Public Const prmSQL_SNT As String = "@SQL_SNT"
    Public Const prmSQL_CNT As String = "@SQL_CNT"

    ''' <summary>
    ''' ヒットした基本情報の件数を取得するSQL文
    ''' </summary>
    Public Const strSqlSel_BasicInfoSu As String = _
        "SELECT ISNULL(COUNT(RI.PATIENT_NO), 0) AS RCOUNT" & _
        " FROM" & _
        " ( SELECT PATIENT_NO" & _
          " FROM LTT_RESULT_INFO" & _
         " WHERE USER_CD = @USER_CD" & _
           "   AND SEARCH_NO = @SEARCH_NO" & _
         " GROUP BY PATIENT_NO" & _
        " ) RI"

    ''' <summary>
    ''' ヒットした管理項目情報の件数を取得するSQL文
    ''' （項目コードが設定されているもの）
    ''' </summary>
    Public Const strSqlSel_MngItemInfoSu As String = _
        "SELECT ISNULL(COUNT(RI.PATIENT_NO), 0) AS RCOUNT" & _
        " FROM" & _
        " ( SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
          " FROM LTT_RESULT_INFO" & _
         " WHERE USER_CD = @USER_CD" & _
           "   AND SEARCH_NO = @SEARCH_NO" & _
           "   AND MNGITEM_CD <> '0'" & _
         " GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
        " ) RI"

    ''' <summary>
    ''' ヒットした貸出情報の件数を取得するSQL文
    ''' （貸出通番が設定されているもの）
    ''' </summary>
    Public Const strSqlSel_LendInfoSu As String = _
        "SELECT ISNULL(COUNT(RI.PATIENT_NO), 0) AS RCOUNT" & _
        " FROM" & _
        " ( SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO" & _
          " FROM LTT_RESULT_INFO" & _
         " WHERE USER_CD = @USER_CD" & _
           "   AND SEARCH_NO = @SEARCH_NO" & _
           "   AND LENDSERIAL_NO <> 0" & _
         " GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO" & _
        " ) RI"

    ''' <summary>
    ''' 表検索作業の書込み情報を削除するSQL文
    ''' 一般探索(拡大条件に一致するレコードを対象)コマンドの実行直後に実行
    ''' </summary>
    Public Const strSqlDel_Search_Work As String = _
        "DELETE FROM LTW_SEARCH_WORK WHERE USER_CD = @USER_CD"

    ''' <summary>
    ''' ヒット結果情報(主体となる情報を記録)を削除するSQL文
    ''' </summary>
    Public Const strSqlDel_Result_Info As String = _
        "DELETE FROM LTT_RESULT_INFO" & _
        " WHERE USER_CD = @USER_CD" & _
        "   AND SEARCH_NO = @SEARCH_NO"

    ''' <summary>
    ''' ヒット結果情報(左ウィンドウの表示データを記録)を削除するSQL文
    ''' </summary>
    Public Const strSqlDel_Result_Dsp As String = _
        "DELETE FROM LTT_RESULT_DSP" & _
        " WHERE USER_CD = @USER_CD" & _
        "   AND SEARCH_NO = @SEARCH_NO"

    ''' <summary>
    ''' ヒット結果情報(左ウィンドウのコンボボックス表示データを記録)を削除するSQL文
    ''' </summary>
    Public Const strSqlDel_Result_Dsp2 As String = _
        "DELETE FROM LTT_RESULT_DSP2" & _
        " WHERE USER_CD = @USER_CD" & _
        "   AND SEARCH_NO = @SEARCH_NO"

    ''' <summary>
    ''' 検索件数管理情報を削除するSQL文
    ''' </summary>
    Public Const strSqlDel_Search_Cnt_Info As String = _
        "DELETE FROM LTT_SEARCH_CNT_INFO" & _
        " WHERE USER_CD = @USER_CD" & _
        "   AND SEARCH_NO = @SEARCH_NO"

    ''' <summary>
    ''' ヒット結果情報(主体となる情報を記録)を追加するSQL文
    ''' </summary>
    Public Const strSqlIns_Result_Info As String = _
        "INSERT INTO LTT_RESULT_INFO (" & _
       "  USER_CD," & _
       "  SEARCH_NO," & _
       "  PATIENT_NO," & _
       "  MNGITEM_CD," & _
       "  SERIAL_NO," & _
       "  LENDSERIAL_NO," & _
       "  LASTUPDUSER_CD," & _
       "  LASTUPD_DT )" & _
       "  SELECT " & _
       "  @USER_CD AS USER_CD, " & _
       "  @SEARCH_NO AS SEARCH_NO, " & _
       "  PATIENT_NO, " & _
       "  MNGITEM_CD, " & _
       "  SERIAL_NO, " & _
       "  LENDSERIAL_NO, " & _
       "  @USER_CD AS LASTUPDUSER_CD, " & _
       "  @LASTUPD_DT AS LASTUPD_DT " & _
       " FROM LTW_SEARCH_WORK " & _
       " WHERE USER_CD = @USER_CD " & _
       " GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO" & _
       "  HAVING COUNT(TABLE_CD) = @TABLE_CD_COUNT"

    ''' <summary>
    ''' ヒット結果情報(主体となる情報を記録)と表検索作業テーブルをAND条件で比較する情報を削除するSQL文
    ''' </summary>
    Public Const strSqlAndDel_Result_Info As String = _
        "DELETE RI" & _
        " FROM LTT_RESULT_INFO RI" & _
        " WHERE RI.USER_CD = @USER_CD" & _
        "   AND RI.SEARCH_NO = @SEARCH_NO" & _
        "   AND NOT EXISTS " & _
        " (   SELECT " & _
        "   PATIENT_NO, " & _
        "   MNGITEM_CD, " & _
        "   SERIAL_NO, " & _
        "   LENDSERIAL_NO " & _
        "  FROM " & _
        "  (    SELECT " & _
        "    USER_CD, " & _
        "    PATIENT_NO, " & _
        "    MNGITEM_CD, " & _
        "    SERIAL_NO, " & _
        "    LENDSERIAL_NO, " & _
        "    COUNT(TABLE_CD) AS TABLE_CD_COUNT" & _
        "    FROM LTW_SEARCH_WORK " & _
        "   WHERE USER_CD = @USER_CD " & _
        "   GROUP BY USER_CD, PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO" & _
        "   ) SW" & _
        "   WHERE RI.PATIENT_NO = SW.PATIENT_NO" & _
        "     AND RI.MNGITEM_CD = SW.MNGITEM_CD" & _
        "     AND RI.SERIAL_NO = SW.SERIAL_NO" & _
        "     AND RI.LENDSERIAL_NO = SW.LENDSERIAL_NO" & _
        "     AND SW.TABLE_CD_COUNT = @TABLE_CD_COUNT" & _
        "   GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO  )"

    ''' <summary>
    ''' ヒット結果情報(主体となる情報を記録)と表検索作業テーブルをOR条件で比較する情報を追加するSQL文
    ''' </summary>
    Public Const strSqlOrIns_Result_Info As String = _
        "INSERT INTO LTT_RESULT_INFO (" & _
       "  USER_CD," & _
       "  SEARCH_NO," & _
       "  PATIENT_NO," & _
       "  MNGITEM_CD," & _
       "  SERIAL_NO," & _
       "  LENDSERIAL_NO," & _
       "  LASTUPDUSER_CD," & _
       "  LASTUPD_DT )" & _
       " SELECT " & _
       " @USER_CD AS USER_CD, " & _
       " @SEARCH_NO AS SEARCH_NO, " & _
       " SW.PATIENT_NO, " & _
       " SW.MNGITEM_CD, " & _
       " SW.SERIAL_NO, " & _
       " SW.LENDSERIAL_NO, " & _
       " @USER_CD AS LASTUPDUSER_CD, " & _
       " @LASTUPD_DT AS LASTUPD_DT" & _
       " FROM " & _
       " (" & _
       "   SELECT " & _
       "   PATIENT_NO, " & _
       "   MNGITEM_CD, " & _
       "   SERIAL_NO, " & _
       "   LENDSERIAL_NO, " & _
       "   COUNT(TABLE_CD) AS TABLE_CD_COUNT" & _
       "   FROM LTW_SEARCH_WORK" & _
       "   WHERE USER_CD = @USER_CD" & _
       "   GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO" & _
       "  ) SW" & _
       " LEFT JOIN " & _
       " (" & _
       "   SELECT " & _
       "   PATIENT_NO, " & _
       "   MNGITEM_CD, " & _
       "   SERIAL_NO, " & _
       "   LENDSERIAL_NO " & _
       "  FROM LTT_RESULT_INFO" & _
       "   WHERE USER_CD = @USER_CD" & _
       "     AND SEARCH_NO = @SEARCH_NO" & _
       "  ) RI" & _
       " ON RI.PATIENT_NO = SW.PATIENT_NO" & _
       " AND RI.MNGITEM_CD = SW.MNGITEM_CD" & _
       " AND RI.SERIAL_NO = SW.SERIAL_NO" & _
       " AND RI.LENDSERIAL_NO = SW.LENDSERIAL_NO" & _
       " WHERE TABLE_CD_COUNT = @TABLE_CD_COUNT" & _
       "   AND RI.PATIENT_NO IS NULL"

    ''' <summary>
    ''' ヒット結果情報(左ウィンドウの表示データを記録)を追加するSQL文
    ''' </summary>
    Public Const strSqlIns_Result_Dsp As String = _
        "INSERT INTO LTT_RESULT_DSP (" & _
       "  USER_CD," & _
       "  SEARCH_NO," & _
       "  START_DT," & _
       "  END_DT," & _
       "  PATIENT_NUM," & _
       "  MNGITEM_NUM," & _
       "  LEND_NUM," & _
       "  PATIENT_FLG," & _
       "  MNGITEM_FLG," & _
       "  LASTUPDUSER_CD," & _
       "  LASTUPD_DT )" & _
       " VALUES (" & _
       " @USER_CD," & _
       " @SEARCH_NO," & _
       " @LASTUPD_DT," & _
       " @LASTUPD_DT," & _
       " @PATIENT_NUM," & _
       " @MNGITEM_NUM," & _
       " @LEND_NUM," & _
       " @PATIENT_FLG," & _
       " @MNGITEM_FLG," & _
       " @LASTUPDUSER_CD," & _
       " @LASTUPD_DT )"

    ''' <summary>
    ''' ヒット結果情報(左ウィンドウの表示データを記録)を更新するSQL文
    ''' </summary>
    Public Const strSqlUpd_Result_Dsp As String = _
        "UPDATE LTT_RESULT_DSP SET" & _
        "  END_DT = @LASTUPD_DT," & _
        "  PATIENT_NUM = @PATIENT_NUM," & _
        "  MNGITEM_NUM = @MNGITEM_NUM," & _
        "  LEND_NUM = @LEND_NUM," & _
        "  PATIENT_FLG = @PATIENT_FLG," & _
        "  MNGITEM_FLG = @MNGITEM_FLG," & _
        "  LASTUPDUSER_CD = @LASTUPDUSER_CD," & _
        "  LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE USER_CD = @USER_CD" & _
        "   AND SEARCH_NO = @SEARCH_NO"

    ''' <summary>
    ''' ヒット結果情報(左ウィンドウのコンボボックス表示データを記録)を追加するSQL文
    ''' </summary>
    Public Const strSqlIns_Result_Dsp2 As String = _
        "INSERT INTO LTT_RESULT_DSP2 (" & _
       "  USER_CD," & _
       "  SEARCH_NO," & _
       "  SERIAL_NO," & _
       "  SCREEN_CD," & _
       "  CTRL_CD," & _
       "  CTRL_VAL," & _
       "  LASTUPDUSER_CD," & _
       "  LASTUPD_DT )" & _
       " VALUES (" & _
       " @USER_CD," & _
       " @SEARCH_NO," & _
       " @SERIAL_NO," & _
       " @SCREEN_CD," & _
       " @CTRL_CD," & _
       " @CTRL_VAL," & _
       " @LASTUPDUSER_CD," & _
       " @LASTUPD_DT )"

    ''' <summary>
    ''' 検索件数管理情報を追加するSQL文
    ''' </summary>
    Public Const strSqlIns_Search_Cnt_Info As String = _
        "INSERT INTO LTT_SEARCH_CNT_INFO (" & _
           "  USER_CD," & _
           "  SEARCH_NO," & _
           "  SERIAL_NO," & _
           "  TABLE_CD," & _
           "  SQL_SNT," & _
           "  SQL_CNT," & _
           "  LASTUPDUSER_CD," & _
           "  LASTUPD_DT )" & _
        " VALUES (" & _
           " @USER_CD," & _
           " @SEARCH_NO," & _
           " @SERIAL_NO," & _
           " @TABLE_CD," & _
           " @SQL_SNT," & _
           " @SQL_CNT," & _
           " @LASTUPDUSER_CD," & _
           " @LASTUPD_DT )"

    ''' <summary>
    ''' 検索件数管理情報を検索するSQL文
    ''' </summary>
    Public Const strSqlSel_Search_Cnt_Info As String = _
        "SELECT " & _
            " TABLE_CD," & _
            "  SQL_SNT" & _
        " FROM LTT_SEARCH_CNT_INFO" & _
        " WHERE USER_CD = @USER_CD" & _
        "   AND SEARCH_NO = @SEARCH_NO" & _
        " ORDER BY TABLE_CD, SERIAL_NO"

End Class

''' <summary>
''' Reads back only the SQL_CNT values that strSqlIns_Search_Cnt_Info wrote for one search. Unlike
''' the select in sqlLSR010F010, it sorts by SERIAL_NO alone and not by TABLE_CD first.
''' </summary>
Public Class sqlLSR010F020

    ''' <summary>
    ''' パラメータ定数群
    ''' </summary>
    Public Const prmUSER_CD As String = "@USER_CD"
    ''' <summary>
    ''' Both parameters must be bound; a SEARCH_NO with no count-info rows returns an empty set.
    ''' </summary>
    Public Const prmSEARCH_NO As String = "@SEARCH_NO"

    ''' <summary>
    ''' 検索件数管理情報を検索するSQL文
    ''' </summary>
    Public Const strSqlSel_Search_Cnt_Info As String = _
        "SELECT " & _
            " SQL_CNT" & _
        " FROM LTT_SEARCH_CNT_INFO" & _
        " WHERE USER_CD = @USER_CD" & _
        "   AND SEARCH_NO = @SEARCH_NO" & _
        " ORDER BY SERIAL_NO"

End Class

''' <summary>
''' The tab query takes each distinct MNGITEM_CD of the result except '0' and left-joins the
''' LTM_MNGITEM master. A code missing from the master still produces a tab, with MNGITEM_NM as an
''' empty string and a null DSPORDER; SQL Server sorts nulls first in ascending order, so such tabs
''' come before the others, and ties are broken by MNGITEM_CD.
''' </summary>
Public Class sqlLSR010F030

    ''' <summary>
    ''' パラメータ定数群
    ''' </summary>
    Public Const prmUSER_CD As String = "@USER_CD"
    ''' <summary>
    ''' strSqlSel_LendAllSu counts rows of an inner join between the result's distinct patient, item
    ''' and serial groups and LTI_LENDINFO. A group with no lend rows adds nothing, and a group with
    ''' 3 lend rows adds 3. The figure can therefore differ from strSqlSel_LendInfoSu, which counts
    ''' result keys with LENDSERIAL_NO &lt;&gt; 0.
    ''' </summary>
    Public Const prmSEARCH_NO As String = "@SEARCH_NO"
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"

    ''' <summary>
    ''' 結果一覧表のタブ情報を取得するSQL文
    ''' </summary>
    Public Const strSqlSel_Result_Info_MI As String = _
        "SELECT " & _
            " RIG.MNGITEM_CD," & _
            "  ISNULL(MI.MNGITEM_NM, '') AS MNGITEM_NM" & _
            " FROM" & _
            " (" & _
            "  (" & _
            "   SELECT    RI.MNGITEM_CD" & _
            "   FROM LTT_RESULT_INFO RI" & _
            "   WHERE RI.USER_CD = @USER_CD" & _
            "     AND RI.SEARCH_NO = @SEARCH_NO" & _
            "     AND RI.MNGITEM_CD <> '0'" & _
            "   GROUP BY RI.MNGITEM_CD" & _
            "  ) RIG" & _
            "  LEFT JOIN LTM_MNGITEM MI" & _
            "  ON " & _
        " RIG.MNGITEM_CD = MI.MNGITEM_CD )" & _
        " ORDER BY DSPORDER, MNGITEM_CD"

    ''' <summary>
    ''' ヒットした貸出情報の件数を取得するSQL文
    ''' （貸出管理対象かつ貸出通番が設定されているもの）
    ''' </summary>
    Public Const strSqlSel_LendAllSu As String = _
        "SELECT ISNULL(COUNT(RI.PATIENT_NO), 0) AS RCOUNT" & _
        " FROM" & _
        " ( SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
          " FROM LTT_RESULT_INFO" & _
         " WHERE USER_CD = @USER_CD" & _
           "   AND SEARCH_NO = @SEARCH_NO" & _
           "   AND MNGITEM_CD <> '0'" & _
         " GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
        " ) RI" & _
        " INNER JOIN LTI_LENDINFO LI" & _
        "  ON " & _
        " LI.PATIENT_NO = RI.PATIENT_NO" & _
        "  AND LI.MNGITEM_CD = RI.MNGITEM_CD" & _
        "  AND LI.SERIAL_NO = RI.SERIAL_NO"

End Class

''' <summary>
''' Lists one row per distinct patient in the result, sorted by PATIENT_NO. The inner join to
''' XTI_BASICINFO drops patients that have no basic-info row. The left join to XTM_GENDER keeps
''' patients whose gender code is not in that table, with a null GENDER_NM.
''' </summary>
Public NotInheritable Class sqlLSR010F040

    ''' <summary>
    ''' 定数定義
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    Public Const itmSELECTED As String = "SELECTED"
    Public Const itmPATIENT_KNM As String = "PATIENT_KNM"
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    Public Const itmPREVIOUS1_NM As String = "PREVIOUS1_NM"
    Public Const itmPREVIOUS1_KNM As String = "PREVIOUS1_KNM"
    Public Const itmPREVIOUS2_NM As String = "PREVIOUS2_NM"
    Public Const itmPREVIOUS2_KNM As String = "PREVIOUS2_KNM"
    Public Const itmGENDER_CD As String = "GENDER_CD"
    Public Const itmGENDER_NM As String = "GENDER_NM"
    Public Const itmBIRTH_DT As String = "BIRTH_DT"
    ''' <summary>
    ''' In the SQL, BIRTH_DT and BIRTH_DT_WST are the same string: BIRTH_DT converted with style
    ''' 111, which gives yyyy/mm/dd text. Any other form of BIRTH_DT_WST has to be produced after
    ''' the query. A null date stays null after CONVERT.
    ''' </summary>
    Public Const itmBIRTH_DT_WST As String = "BIRTH_DT_WST"
    Public Const itmFIRSTHSPVST_DT As String = "FIRSTHSPVST_DT"
    Public Const itmLASTHSPVST_DT As String = "LASTHSPVST_DT"
    Public Const itmLASTLEFTHSP_DT As String = "LASTLEFTHSP_DT"
    Public Const itmREMARKS As String = "REMARKS"

    ''' <summary>
    ''' パラメータ定数群
    ''' </summary>
    Public Const prmUSER_CD As String = "@USER_CD"
    Public Const prmSEARCH_NO As String = "@SEARCH_NO"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    Public Const prmSELECTED As String = "@SELECTED"
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"
    Public Const prmPREVIOUS1_NM As String = "@PREVIOUS1_NM"
    Public Const prmPREVIOUS1_KNM As String = "@PREVIOUS1_KNM"
    Public Const prmPREVIOUS2_NM As String = "@PREVIOUS2_NM"
    Public Const prmPREVIOUS2_KNM As String = "@PREVIOUS2_KNM"
    Public Const prmGENDER_CD As String = "@GENDER_CD"
    Public Const prmGENDER_NM As String = "@GENDER_NM"
    Public Const prmBIRTH_DT As String = "@BIRTH_DT"
    Public Const prmFIRSTHSPVST_DT As String = "@FIRSTHSPVST_DT"
    Public Const prmLASTHSPVST_DT As String = "@LASTHSPVST_DT"
    Public Const prmLASTLEFTHSP_DT As String = "@LASTLEFTHSP_DT"
    Public Const prmREMARKS As String = "@REMARKS"
    Public Const prmCHK As String = "@CHK"

    ''' <summary>
    ''' （検索結果）基本情報一覧表示取得
    ''' </summary>
    Public Const sqlSel_All As String = _
        " SELECT @CHK AS SELECTED, " & _
        "A.PATIENT_NO," & _
              "B.PATIENT_KNM, " & _
              "B.PATIENT_NM," & _
              "B.PREVIOUS1_KNM, " & _
              "B.PREVIOUS1_NM," & _
              "B.PREVIOUS2_KNM," & _
              "B.PREVIOUS2_NM, " & _
              "B.GENDER_CD, " & _
              "C.GENDER_NM, " & _
              "CONVERT(VARCHAR,B.BIRTH_DT,111) AS BIRTH_DT, " & _
              "CONVERT(VARCHAR,B.BIRTH_DT,111) AS BIRTH_DT_WST, " & _
              "CONVERT(VARCHAR,B.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT, " & _
              "CONVERT(VARCHAR,B.LASTHSPVST_DT,111) AS LASTHSPVST_DT, " & _
              "CONVERT(VARCHAR,B.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT, " & _
              "B.REMARKS " & _
       "FROM " & _
              "( SELECT PATIENT_NO FROM LTT_RESULT_INFO WHERE USER_CD =@USER_CD AND SEARCH_NO =@SEARCH_NO GROUP BY PATIENT_NO ) " & _
              "AS A INNER JOIN XTI_BASICINFO AS B ON A.PATIENT_NO = B.PATIENT_NO " & _
              "LEFT JOIN XTM_GENDER AS C ON B.GENDER_CD = C.GENDER_CD " & _
      "ORDER BY A.PATIENT_NO"


End Class
