' Holds the column names, parameter names and SQL text for listing items that are lent out and not
' yet returned, and for writing a return-urge date onto one lend row. The list query is built by
' joining strings in order: strSql, then strSql_FromSearch if wanted, then strSql_FixedWhere, then
' any AND fragments, then strSql_FIX_ORDER_1, any of the sort-key fragments, and
' strSql_FIX_ORDER_2 last. Each parameter name is written into the SQL text, so the caller must
' add a SqlParameter of the same name for every one that ends up in the final string.
' strSqlSelLendInfoOneRec reads one lend row with UPDLOCK and NOWAIT, so if another session
' already holds a lock on that row the read fails at once instead of waiting. strUpd then updates
' that same four-part key.
Option Strict On
Option Explicit On

Imports BCP.Sql
Imports System.Data.SqlClient

''' <summary>
''' Holds no state; every member is a Const, read through the class name.
''' </summary>
Public NotInheritable Class sqlPRINELIN020F010

    'データセット項目
    Public Const itmSELECTED As String = "SELECTED"
    ''' <summary>
    ''' The select always returns 0 in this column.
    ''' </summary>
    Public Const itmUPDATED As String = "UPDATED"
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"
    Public Const itmSERIAL_NO As String = "SERIAL_NO"
    Public Const itmLENDSERIAL_NO As String = "LENDSERIAL_NO"
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    Public Const itmDIV1_CD As String = "DIV1_CD"
    ''' <summary>
    ''' Holds the raw DIV1_CD when the item's DIV1TEXT_FLG equals either text-flag parameter, and
    ''' otherwise the name from LTM_DIV1, which is null when no master row matches.
    ''' </summary>
    Public Const itmDIV1_RNM As String = "DIV1_RNM"
    Public Const itmDIV2_CD As String = "DIV2_CD"
    Public Const itmDIV2_RNM As String = "DIV2_RNM"
    ''' <summary>
    ''' DATE1, DATE2, ISSUE_DT, EXPECTBACK_DT and URGEDBACK_DT come back as yyyy/mm/dd strings
    ''' (CONVERT style 111), or as an empty string when the column is null.
    ''' </summary>
    Public Const itmDATE1 As String = "DATE1"
    Public Const itmDATE2 As String = "DATE2"
    Public Const itmISSUE_DT As String = "ISSUE_DT"
    Public Const itmLENDAIM_CD As String = "LENDAIM_CD"
    Public Const itmLENDAIM_RNM As String = "LENDAIM_RNM"
    Public Const itmLCT_CD As String = "LCT_CD"
    Public Const itmLCT_NM As String = "LCT_NM"
    Public Const itmSTAFFDIV_CD As String = "STAFFDIV_CD"
    Public Const itmSTAFFDIV_RNM As String = "STAFFDIV_RNM"
    Public Const itmBORROWER_CD As String = "BORROWER_CD"
    Public Const itmBORROWER_NM As String = "BORROWER_NM"
    ''' <summary>
    ''' A second copy of LI.BORROWER_NM, so sorting can name it without an alias clash.
    ''' </summary>
    Public Const itmBORROWER_NM_SORT As String = "BORROWER_NM_SORT"
    Public Const itmEXPECTBACK_DT As String = "EXPECTBACK_DT"
    Public Const itmURGEDBACK_DT As String = "URGEDBACK_DT"
    Public Const itmMNGSTATUS_CD As String = "MNGSTATUS_CD"
    Public Const itmMNGSTATUS_RNM As String = "MNGSTATUS_RNM"
    Public Const itmPASTDAY As String = "PASTDAY"
    Public Const itmLASTUPD_DT As String = "LASTUPD_DT"
    ''' <summary>
    ''' STD_DSPORDER, STF_DSPORDER and MIL_DSPORDER are display orders from the staff-division,
    ''' staff and location masters. They are null when the left join finds no row, and the ORDER BY
    ''' fragments sort on them.
    ''' </summary>
    Public Const itmSTD_DSPORDER As String = "STD_DSPORDER"
    Public Const itmSTF_DSPORDER As String = "STF_DSPORDER"
    Public Const itmMIL_DSPORDER As String = "MIL_DSPORDER"

    'パラメータ
    Public Const prmSELECTED As String = "@SELECTED"
    Public Const prmSEARCHNO As String = "@SEARCHNO"
    Public Const prmEXPECTBACKDAY As String = "@EXPECTBACKDAY"
    ''' <summary>
    ''' Both ends of the BETWEEN are inclusive.
    ''' </summary>
    Public Const prmISSUE_DT_From As String = "@ISSUE_DT_FROM"
    Public Const prmISSUE_DT_To As String = "@ISSUE_DT_TO"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    Public Const prmSLIP_CD As String = "@SLIP_CD"
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmSERIAL_NO As String = "@SERIAL_NO"
    Public Const prmLENDSERIAL_NO As String = "@LENDSERIAL_NO"
    Public Const prmURGEDBACK_DT As String = "@URGEDBACK_DT"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
    ''' <summary>
    ''' Used both for PASTDAY and for the expect-back filter, so the two agree only when one value
    ''' is bound to both.
    ''' </summary>
    Public Const prmNOW_DT As String = "@NOW_DT"
    ''' <summary>
    ''' The DIV1_RNM and DIV2_RNM CASE expressions compare the item master's text flag against this
    ''' parameter and the next one.
    ''' </summary>
    Public Const prmTEXTDISP_FLG As String = "@TEXT_FLG"
    Public Const prmTEXTDISP_FLG_Date As String = "@TEXT_FLG_DATE"
    Public Const prmUSER_CD As String = "@USER_CD"
    Public Const prmSEARCH_NO As String = "@SEARCH_NO"

    '--------------------------------------------------------------------------
    ' SQL文 : 検索用
    '--------------------------------------------------------------------------
    Public Const strSqlSelLendInfoOneRec As String = _
        "SELECT LI.PATIENT_NO, LI.MNGITEM_CD, LI.SERIAL_NO, LI.LENDSERIAL_NO, LI.SLIP_CD, " & _
        " LI.LENDAIM_CD, LI.LCT_CD, LI.ISSUE_DT, LI.EXPECTBACK_DT, LI.URGEDBACK_DT, " & _
        " LI.BACK_DT, LI.BORROWER_CD, LI.BORROWER_NM, LI.TAKER_CD, LI.TAKER_NM, " & _
        " LI.LENDCLERK_CD, LI.PERSONOFBACK_CD, LI.BACKCLERK_CD, LI.REMARKS, LI.LENDCMB1, " & _
        " LI.LENDCMB2, LI.LENDTEXT1, LI.LENDTEXT2, LI.LENDCHK1, LI.LENDCHK2, " & _
        " LI.LASTUPDUSER_CD, LI.LASTUPD_DT " & _
        "FROM LTI_LENDINFO AS LI " & _
        " WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
        " WHERE PATIENT_NO = " & prmPATIENT_NO & _
        "   AND MNGITEM_CD = " & prmMNGITEM_CD & _
        "   AND SERIAL_NO = " & prmSERIAL_NO & _
        "   AND LENDSERIAL_NO = " & prmLENDSERIAL_NO & ""

    '********************************************************************************
    'SQL文 : 検索用
    'メモ  : テーブル名の変更は「From句」と「選択されていないレコードの削除」と
    '        「更新処理の更新テーブル」と「テーブル描画アクション前処理の値設定テーブル」
    '        を変更する
    '********************************************************************************
    '1.貸出中のレコードを探し出す
    Public Const strSql As String = _
        "SELECT " & _
        prmSELECTED & " AS SELECTED, " & _
        " 0 AS UPDATED,  " & _
        " LI.SERIAL_NO, " & _
        " LI.LENDSERIAL_NO, " & _
        " LI.SLIP_CD, " & _
        " LI.MNGITEM_CD, " & _
        " MI.MNGITEM_RNM, " & _
        " LI.PATIENT_NO, " & _
        " BI.PATIENT_NM, " & _
        " MII.MNGITEM_CD, " & _
        " MII.MNGSTATUS_CD, " & _
        " MIMS.MNGSTATUS_RNM, " & _
        " MII.BYOREKI_NO, " & _
        " MII.DIV1_CD, " & _
        " CASE WHEN MI.DIV1TEXT_FLG = " & prmTEXTDISP_FLG & " OR MI.DIV1TEXT_FLG = " & prmTEXTDISP_FLG_Date & " THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM, " & _
        " MII.DIV2_CD, " & _
        " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, " & _
        " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, " & _
        " CASE WHEN MI.DIV2TEXT_FLG = " & prmTEXTDISP_FLG & " OR MI.DIV2TEXT_FLG = " & prmTEXTDISP_FLG_Date & " THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM, " & _
        " CASE WHEN LI.ISSUE_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.ISSUE_DT, 111) END AS ISSUE_DT, " & _
        " LI.LENDAIM_CD, " & _
        " LA.LENDAIM_RNM, " & _
        " LI.LCT_CD, " & _
        " LI.LCT_NM, " & _
        " MIL.DSPORDER AS MIL_DSPORDER, " & _
        " STD.STAFFDIV_CD, " & _
        " STD.STAFFDIV_RNM, " & _
        " STD.DSPORDER AS STD_DSPORDER, " & _
        " LI.BORROWER_CD, " & _
        " LI.BORROWER_NM, " & _
        " LI.BORROWER_NM AS BORROWER_NM_SORT, " & _
        " STF.DSPORDER AS STF_DSPORDER, " & _
        " CASE WHEN LI.EXPECTBACK_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.EXPECTBACK_DT, 111) END AS EXPECTBACK_DT, " & _
        " CASE WHEN LI.URGEDBACK_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.URGEDBACK_DT, 111) END AS URGEDBACK_DT, " & _
        " CASE WHEN LI.EXPECTBACK_DT IS NULL THEN 0 ELSE CONVERT(varchar, DATEDIFF(dd, LI.EXPECTBACK_DT, " & prmNOW_DT & "))  END AS PASTDAY " & _
        "FROM LTI_LENDINFO LI " & _
        "INNER JOIN XTI_BASICINFO BI " & _
        " ON LI.PATIENT_NO = BI.PATIENT_NO " & _
        "INNER JOIN LTI_MNGITEMINFO MII " & _
        " ON LI.PATIENT_NO = MII.PATIENT_NO " & _
        " AND LI.MNGITEM_CD = MII.MNGITEM_CD " & _
        " AND LI.SERIAL_NO = MII.SERIAL_NO " & _
        "LEFT JOIN LTM_MNGITEM MI " & _
        " ON MII.MNGITEM_CD = MI.MNGITEM_CD " & _
        "LEFT JOIN LTM_LENDAIM LA " & _
        " ON LI.LENDAIM_CD = LA.LENDAIM_CD " & _
        "LEFT JOIN LTM_MNGITEMLCT AS MIL " & _
        " ON LI.LCT_CD = MIL.LCT_CD " & _
        "LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS " & _
        " ON MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD " & _
        " AND MII.MNGITEM_CD = MIMS.MNGITEM_CD " & _
        "LEFT JOIN LTM_DIV1 D1 " & _
        " ON MII.MNGITEM_CD = D1.MNGITEM_CD " & _
        " AND MII.DIV1_CD = D1.DIV1_CD " & _
        "LEFT JOIN LTM_DIV2 D2 " & _
        " ON MII.MNGITEM_CD = D2.MNGITEM_CD " & _
        " AND MII.DIV2_CD = D2.DIV2_CD " & _
        "LEFT JOIN XTM_STAFF STF " & _
        " ON LI.BORROWER_CD = STF.STAFF_CD " & _
        "LEFT JOIN XTM_STAFFDIV STD " & _
        " ON STF.STAFFDIV_CD = STD.STAFFDIV_CD"

    '2.検索マスタに登録されたレコードのみが対象(Fromに追加)
    Public Const strSql_FromSearch As String = _
        " INNER JOIN ( " & _
        " SELECT  " & _
        " USER_CD,  " & _
        " SEARCH_NO,  " & _
        " PATIENT_NO,  " & _
        " MNGITEM_CD,  " & _
        " SERIAL_NO " & _
        "FROM LTT_RESULT_INFO " & _
        "WHERE LENDSERIAL_NO <> 0 " & _
        "GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO " & _
        ") RI " & _
        " ON LI.PATIENT_NO = RI.PATIENT_NO " & _
        " AND LI.MNGITEM_CD = RI.MNGITEM_CD " & _
        " AND LI.SERIAL_NO = RI.SERIAL_NO"


    ''' <summary>
    ''' The only fragment that opens the WHERE clause, so it must follow the FROM part and come
    ''' before every fragment that starts with AND. It keeps rows that have an issue date and no
    ''' return date.
    ''' </summary>
    Public Const strSql_FixedWhere As String = _
        " WHERE LI.ISSUE_DT IS NOT NULL " & _
        " AND  LI.BACK_DT IS NULL"

    ''' <summary>
    ''' Refers to the RI alias, so it is valid only when strSql_FromSearch has been appended. RI
    ''' groups result rows by user, search and item key, so once one user and search are fixed each
    ''' lend row matches at most one RI row and is not repeated.
    ''' </summary>
    Public Const strSql_FromSearchWhere As String = _
        " AND RI.USER_CD = " & prmUSER_CD & " AND RI.SEARCH_NO = " & prmSEARCH_NO & ""

    '3.検索区分による抽出
    '一定期間中(その日から以降)
    Public Const strSql_EXPECTBACK_DT As String = _
        " AND LI.EXPECTBACK_DT <= " & prmNOW_DT & " - " & prmEXPECTBACKDAY & ""
    '一定期間
    Public Const strSql_ISSUE_DT As String = _
        " AND LI.ISSUE_DT BETWEEN " & prmISSUE_DT_From & " AND " & prmISSUE_DT_To & ""
    '患者指定
    Public Const strSql_PATIENT_NO As String = _
        " AND LI.PATIENT_NO = " & prmPATIENT_NO & ""
    '文書種別による抽出
    Public Const strSql_SLIP_CD As String = _
        " AND LI.SLIP_CD = " & prmSLIP_CD & ""
    '病歴指定による抽出
    Public Const strSql_BYOREKI_NO As String = _
        " AND MII.BYOREKI_NO = " & prmBYOREKI_NO & ""

    'ORDER BY
    Public Const strSql_FIX_ORDER_1 As String = _
        " ORDER BY"


    '1.所属職種が入っている場合
    Public Const strSql_ORDER_STAFFDIV_CD As String = _
        " STD_DSPORDER, STD.STAFFDIV_CD,"
    ''' <summary>
    ''' The same keys as the SQL version but without table aliases, naming the result columns
    ''' directly.
    ''' </summary>
    Public Const strDT_ORDER_STAFFDIV_CD As String = _
        " STD_DSPORDER, STAFFDIV_CD,"

    '2.職員指定が入っている場合
    Public Const strSql_ORDER_BORROWER_CD As String = _
        " BORROWER_NM_SORT, STF_DSPORDER, LI.BORROWER_CD, STD_DSPORDER, STAFFDIV_CD,"
    ''' <summary>
    ''' Sorts by borrower name first, then staff order, code and division.
    ''' </summary>
    Public Const strDT_ORDER_BORROWER_CD As String = _
        " BORROWER_NM_SORT, STF_DSPORDER, BORROWER_CD, STD_DSPORDER, STAFFDIV_CD,"

    '3.所在指定が入っている場合
    Public Const strSql_ORDER_LCT_CD As String = _
        " MIL_DSPORDER, LI.LCT_CD,"
    ''' <summary>
    ''' Sorts by location display order, then location code.
    ''' </summary>
    Public Const strDT_ORDER_LCT_CD As String = _
        " MIL_DSPORDER, LCT_CD,"

    ''' <summary>
    ''' Has no trailing comma, so it must be the last piece of the ORDER BY. Every optional key
    ''' fragment ends with a comma and depends on this being appended after it.
    ''' </summary>
    Public Const strSql_FIX_ORDER_2 As String = _
        " LI.MNGITEM_CD, LI.SERIAL_NO DESC, LI.PATIENT_NO"
    ''' <summary>
    ''' The alias-free form of the fixed tail. It must likewise end the sort list after any strDT_
    ''' key fragments.
    ''' </summary>
    Public Const strDT_FIX_ORDER_2 As String = _
        " MNGITEM_CD, SERIAL_NO DESC, PATIENT_NO"

    '****************************************************************************************
    'SQL文 : 更新用
    '****************************************************************************************
    Public Const strUpd As String = _
        "UPDATE LTI_LENDINFO SET " & _
        " URGEDBACK_DT = " & prmURGEDBACK_DT & "," & _
        " LASTUPDUSER_CD = " & prmLASTUPDUSER_CD & "," & _
        " LASTUPD_DT = " & prmLASTUPD_DT & " " & _
        "WHERE PATIENT_NO = " & prmPATIENT_NO & "  " & _
        " AND MNGITEM_CD = " & prmMNGITEM_CD & "  " & _
        " AND SERIAL_NO = " & prmSERIAL_NO & "  " & _
        " AND LENDSERIAL_NO = " & prmLENDSERIAL_NO & ""

End Class
