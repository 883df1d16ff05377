' Three INSERT…SELECT statements share one column list and the same staff joins, and differ only
' in whether LTI_MNGITEMINFO and LTI_LENDINFO are joined LEFT or INNER, which sets the search
' level: every patient, patients with managed records, or loans. Each writes USER_CD and TABLE_CD
' from parameters beside the row keys, so every row a run inserts is marked with the caller's user
' and table code. All four of @USER_CD, @TABLE_CD, @LASTUPDUSER_CD and @LASTUPD_DT must be bound
' before any of the statements runs. The statements end on a join condition with no WHERE clause,
' so conditions built from the itm and prm constants go after it.
Imports XSP

'''******************************************************************************
'''*【アクセスSQL】用途検索アクセスSQL定義クラス                                  *
'''******************************************************************************
''' <summary>
''' Holds the column references and parameter names for searching patients, managed records and
''' loans, plus three statements that write the matching keys into LTW_SEARCH_WORK. The itm
''' constants carry the aliases BI, MII, LI, SDB and SDK used in those statements, so they resolve
''' only inside them; renaming an alias there breaks every condition built from these constants.
''' REMARKS exists under BI, MII and LI, so each has its own alias-qualified constant to keep the
''' column unambiguous. Borrower and taker divisions come from SDB and SDK, not from LI. The
''' LEND*TITLE_NM constants carry no alias. Most prm names, such as the FROM/TO range pairs and the
''' RDO match-mode flags, appear in none of the statements here, so they only take effect once
''' conditions using them are appended. Each name must match its placeholder text exactly.
''' </summary>
Public NotInheritable Class sqlLSR010C010

    '''======================================================================
    '''項目名定数
    '''======================================================================

#Region "項目名定数"

    '''<summary>項目名:貸出項目１見出し</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCMB1TITLE_NM As String = "LENDCMB1TITLE_NM"

    '''<summary>項目名:貸出項目２見出し</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCMB2TITLE_NM As String = "LENDCMB2TITLE_NM"

    '''<summary>項目名:貸出テキスト１見出し</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDTEXT1TITLE_NM As String = "LENDTEXT1TITLE_NM"

    '''<summary>項目名:貸出テキスト２見出し</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDTEXT2TITLE_NM As String = "LENDTEXT2TITLE_NM"

    '''<summary>項目名:貸出チェック１見出し</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCHK1TITLE_NM As String = "LENDCHK1TITLE_NM"

    '''<summary>項目名:貸出チェック２見出し</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCHK2TITLE_NM As String = "LENDCHK2TITLE_NM"

    '''<summary>項目名:登録番号</summary>
    '''<version>1.00.00</version>
    Public Const itmPATIENT_NO As String = "BI.PATIENT_NO"

    '''<summary>項目名:患者氏名</summary>
    '''<version>1.00.00</version>
    Public Const itmPATIENT_NM As String = "BI.PATIENT_NM"

    '''<summary>項目名:カナ氏名</summary>
    '''<version>1.00.00</version>
    Public Const itmPATIENT_KNM As String = "BI.PATIENT_KNM"

    '''<summary>項目名:旧漢字氏名１</summary>
    '''<version>1.00.00</version>
    Public Const itmPREVIOUS1_NM As String = "BI.PREVIOUS1_NM"

    '''<summary>項目名:旧カナ氏名１</summary>
    '''<version>1.00.00</version>
    Public Const itmPREVIOUS1_KNM As String = "BI.PREVIOUS1_KNM"

    '''<summary>項目名:旧漢字氏名２</summary>
    '''<version>1.00.00</version>
    Public Const itmPREVIOUS2_NM As String = "BI.PREVIOUS2_NM"

    '''<summary>項目名:旧カナ氏名２</summary>
    '''<version>1.00.00</version>
    Public Const itmPREVIOUS2_KNM As String = "BI.PREVIOUS2_KNM"

    '''<summary>項目名:性別区分</summary>
    '''<version>1.00.00</version>
    Public Const itmGENDER_CD As String = "BI.GENDER_CD"


    '''<summary>項目名:生年月日</summary>
    '''<version>1.00.00</version>
    Public Const itmBIRTH_DT As String = "BI.BIRTH_DT"

    '''<summary>項目名:初診日</summary>
    '''<version>1.00.00</version>
    Public Const itmFIRSTHSPVST_DT As String = "BI.FIRSTHSPVST_DT"

    '''<summary>項目名:最終来院日</summary>
    '''<version>1.00.00</version>
    Public Const itmLASTHSPVST_DT As String = "BI.LASTHSPVST_DT"

    '''<summary>項目名:最終退院日</summary>
    '''<version>1.00.00</version>
    Public Const itmLASTLEFTHSP_DT As String = "BI.LASTLEFTHSP_DT"

    '''<summary>項目名:備考（患者基本）</summary>
    '''<version>1.00.00</version>
    Public Const itmREMARKS_BI As String = "BI.REMARKS"

    '''<summary>項目名:管理項目ＣＤ</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEM_CD As String = "MII.MNGITEM_CD"

    '''<summary>項目名:病歴番号</summary>
    '''<version>1.00.00</version>
    Public Const itmBYOREKI_NO As String = "MII.BYOREKI_NO"

    '''<summary>項目名:区分１</summary>
    '''<version>1.00.00</version>
    Public Const itmDIV1_CD As String = "MII.DIV1_CD"

    '''<summary>項目名:区分２</summary>
    '''<version>1.00.00</version>
    Public Const itmDIV2_CD As String = "MII.DIV2_CD"

    '''<summary>項目名:初回受診日</summary>
    '''<version>1.00.00</version>
    Public Const itmFIRSTRECEIVING_DT As String = "MII.FIRSTRECEIVING_DT"

    '''<summary>項目名:最終受診日</summary>
    '''<version>1.00.00</version>
    Public Const itmLASTRECEIVING_DT As String = "MII.LASTRECEIVING_DT"

    '''<summary>項目名:受診診療科</summary>
    '''<version>1.00.00</version>
    Public Const itmRECIPIENT_CD As String = "MII.RECIPIENT_CD"

    '''<summary>項目名:保管場所</summary>
    '''<version>1.00.00</version>
    Public Const itmKEEPLCT_CD As String = "MII.KEEPLCT_CD"

    '''<summary>項目名:管理状況</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGSTATUS_CD As String = "MII.MNGSTATUS_CD"

    '''<summary>項目名:日付１</summary>
    '''<version>1.00.00</version>
    Public Const itmDATE1 As String = "MII.DATE1"

    '''<summary>項目名:日付２</summary>
    '''<version>1.00.00</version>
    Public Const itmDATE2 As String = "MII.DATE2"

    '''<summary>項目名:主治医</summary>
    '''<version>1.00.00</version>
    Public Const itmDOCTOR_CD As String = "MII.DOCTOR_CD"

    '''<summary>項目名:管理項目コンボ１</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEMCMB1 As String = "MII.MNGITEMCMB1"

    '''<summary>項目名:管理項目コンボ２</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEMCMB2 As String = "MII.MNGITEMCMB2"

    '''<summary>項目名:管理項目テキスト１</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEMTEXT1 As String = "MII.MNGITEMTEXT1"

    '''<summary>項目名:管理項目テキスト２</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEMTEXT2 As String = "MII.MNGITEMTEXT2"

    '''<summary>項目名:管理項目チェック１</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEMCHK1 As String = "MII.MNGITEMCHK1"

    '''<summary>項目名:管理項目チェック２</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEMCHK2 As String = "MII.MNGITEMCHK2"

    '''<summary>項目名:管理項目チェック３</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEMCHK3 As String = "MII.MNGITEMCHK3"

    '''<summary>項目名:管理項目チェック４</summary>
    '''<version>1.00.00</version>
    Public Const itmMNGITEMCHK4 As String = "MII.MNGITEMCHK4"

    '''<summary>項目名:備考（登録項目）</summary>
    '''<version>1.00.00</version>
    Public Const itmREMARKS_MII As String = "MII.REMARKS"

    '''<summary>項目名:貸出伝票ＣＤ</summary>
    '''<version>1.00.00</version>
    Public Const itmSLIP_CD As String = "LI.SLIP_CD"

    '''<summary>項目名:借用目的</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDAIM_CD As String = "LI.LENDAIM_CD"

    '''<summary>項目名:借用場所コード</summary>
    '''<version>1.00.00</version>
    Public Const itmLCT_CD As String = "LI.LCT_CD"

    '''<summary>項目名:借用場所名称</summary>
    '''<version>1.00.00</version>
    Public Const itmLCT_NM As String = "LI.LCT_NM"

    '''<summary>項目名:貸出日</summary>
    '''<version>1.00.00</version>
    Public Const itmISSUE_DT As String = "LI.ISSUE_DT"

    '''<summary>項目名:返却予定日</summary>
    '''<version>1.00.00</version>
    Public Const itmEXPECTBACK_DT As String = "LI.EXPECTBACK_DT"

    '''<summary>項目名:督促日（再）</summary>
    '''<version>1.00.00</version>
    Public Const itmURGEDBACK_DT As String = "LI.URGEDBACK_DT"

    '''<summary>項目名:返却日</summary>
    '''<version>1.00.00</version>
    Public Const itmBACK_DT As String = "LI.BACK_DT"

    '''<summary>項目名:借用職員コード</summary>
    '''<version>1.00.00</version>
    Public Const itmBORROWER_CD As String = "LI.BORROWER_CD"

    '''<summary>項目名:借用職員部署</summary>
    '''<version>1.00.00</version>
    Public Const itmBORROWER_DIV_CD As String = "SDB.STAFFDIV_CD"

    '''<summary>項目名:借用職員氏名</summary>
    '''<version>1.00.00</version>
    Public Const itmBORROWER_NM As String = "LI.BORROWER_NM"

    '''<summary>項目名:受領者コード</summary>
    '''<version>1.00.00</version>
    Public Const itmTAKER_CD As String = "LI.TAKER_CD"

    '''<summary>項目名:受領者部署</summary>
    '''<version>1.00.00</version>
    Public Const itmTAKER_DIV_CD As String = "SDK.STAFFDIV_CD"

    '''<summary>項目名:受領者氏名</summary>
    '''<version>1.00.00</version>
    Public Const itmTAKER_NM As String = "LI.TAKER_NM"

    '''<summary>項目名:貸出担当者</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCLERK_CD As String = "LI.LENDCLERK_CD"

    '''<summary>項目名:返却者コード</summary>
    '''<version>1.00.00</version>
    Public Const itmPERSONOFBACK_CD As String = "LI.PERSONOFBACK_CD"

    '''<summary>項目名:返却者氏名</summary>
    '''<version>1.00.00</version>
    Public Const itmPERSONOFBACK_NM As String = "LI.PERSONOFBACK_NM"

    '''<summary>項目名:返却受領者</summary>
    '''<version>1.00.00</version>
    Public Const itmBACKCLERK_CD As String = "LI.BACKCLERK_CD"

    '''<summary>項目名:貸出項目コンボ１</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCMB1 As String = "LI.LENDCMB1"

    '''<summary>項目名:貸出項目コンボ２</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCMB2 As String = "LI.LENDCMB2"

    '''<summary>項目名:貸出項目テキスト１</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDTEXT1 As String = "LI.LENDTEXT1"

    '''<summary>項目名:貸出項目テキスト２</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDTEXT2 As String = "LI.LENDTEXT2"

    '''<summary>項目名:貸出項目チェック１</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCHK1 As String = "LI.LENDCHK1"

    '''<summary>項目名:貸出項目チェック２</summary>
    '''<version>1.00.00</version>
    Public Const itmLENDCHK2 As String = "LI.LENDCHK2"

    '''<summary>項目名:備考（貸出項目）</summary>
    '''<version>1.00.00</version>
    Public Const itmREMARKS_LI As String = "LI.REMARKS"

#End Region

    '''======================================================================
    '''アクセスＳＱＬ
    '''======================================================================

#Region "アクセスＳＱＬ"
    ''' <summary>
    ''' Widest level: both the managed-record join and the loan join are LEFT, so each patient in
    ''' XTI_BASICINFO gives at least one row. For example, a patient with no managed records gives
    ''' one row with MNGITEM_CD '0', SERIAL_NO 0 and LENDSERIAL_NO 0. A patient with one record lent
    ''' twice and another record never lent gives three rows, and the unlent one has LENDSERIAL_NO
    ''' 0. A condition on an MII or LI column appended here drops those padded rows unless it allows
    ''' NULL, because the compared column is NULL before ISNULL applies.
    ''' </summary>
    Public Const strSqlSel_BasicInfo As String =
          "INSERT INTO LTW_SEARCH_WORK ( " & _
          " USER_CD, " & _
          " TABLE_CD, " & _
          " PATIENT_NO, " & _
          " MNGITEM_CD, " & _
          " SERIAL_NO, " & _
          " LENDSERIAL_NO, " & _
          " LASTUPDUSER_CD, " & _
          " LASTUPD_DT ) " & _
          "SELECT " & _
          " @USER_CD AS USER_CD, " & _
          " @TABLE_CD AS TABLE_CD, " & _
          " BI.PATIENT_NO, " & _
          " ISNULL(MII.MNGITEM_CD, '0') AS MNGITEM_CD, " & _
          " ISNULL(CONVERT(varchar, MII.SERIAL_NO), 0) AS SERIAL_NO, " & _
          " ISNULL(CONVERT(varchar, LI.LENDSERIAL_NO), 0) AS LENDSERIAL_NO, " & _
          " @LASTUPDUSER_CD AS LASTUPDUSER_CD, " & _
          " @LASTUPD_DT AS LASTUPD_DT " & _
          "FROM XTI_BASICINFO AS BI " & _
          "LEFT JOIN LTI_MNGITEMINFO AS MII " & _
          " ON BI.PATIENT_NO = MII.PATIENT_NO " & _
          "LEFT JOIN LTI_LENDINFO AS LI " & _
          " ON MII.SERIAL_NO = LI.SERIAL_NO " & _
          " AND MII.MNGITEM_CD = LI.MNGITEM_CD " & _
          " AND MII.PATIENT_NO = LI.PATIENT_NO " & _
          "LEFT JOIN XTM_STAFF AS SFB " & _
          " ON SFB.STAFF_CD = LI.BORROWER_CD " & _
          "LEFT JOIN XTM_STAFFDIV AS SDB " & _
          " ON SFB.STAFFDIV_CD = SDB.STAFFDIV_CD " & _
          "LEFT JOIN XTM_STAFF AS SFK " & _
          " ON SFK.STAFF_CD = LI.TAKER_CD " & _
          "LEFT JOIN XTM_STAFFDIV AS SDK " & _
          " ON SFK.STAFFDIV_CD = SDK.STAFFDIV_CD"

    ''' <summary>
    ''' Same as the basic-info statement except that LTI_MNGITEMINFO is INNER joined, so a patient
    ''' without managed records writes nothing. The loan join stays LEFT, so LENDSERIAL_NO still
    ''' falls back to 0 for a record with no loan row. In the earlier example, the patient with two
    ''' records still gives three rows, while the patient with none gives zero.
    ''' </summary>
    Public Const strSqlSel_MngItemInfo As String =
          "INSERT INTO LTW_SEARCH_WORK ( " & _
          " USER_CD, " & _
          " TABLE_CD, " & _
          " PATIENT_NO, " & _
          " MNGITEM_CD, " & _
          " SERIAL_NO, " & _
          " LENDSERIAL_NO, " & _
          " LASTUPDUSER_CD, " & _
          " LASTUPD_DT ) " & _
          "SELECT " & _
          " @USER_CD AS USER_CD, " & _
          " @TABLE_CD AS TABLE_CD, " & _
          " BI.PATIENT_NO, " & _
          " ISNULL(MII.MNGITEM_CD, '0') AS MNGITEM_CD, " & _
          " ISNULL(CONVERT(varchar, MII.SERIAL_NO), 0) AS SERIAL_NO, " & _
          " ISNULL(CONVERT(varchar, LI.LENDSERIAL_NO), 0) AS LENDSERIAL_NO, " & _
          " @LASTUPDUSER_CD AS LASTUPDUSER_CD, " & _
          " @LASTUPD_DT AS LASTUPD_DT " & _
          "FROM XTI_BASICINFO AS BI " & _
          "INNER JOIN LTI_MNGITEMINFO AS MII " & _
          " ON BI.PATIENT_NO = MII.PATIENT_NO " & _
          "LEFT JOIN LTI_LENDINFO AS LI " & _
          " ON MII.SERIAL_NO = LI.SERIAL_NO " & _
          " AND MII.MNGITEM_CD = LI.MNGITEM_CD " & _
          " AND MII.PATIENT_NO = LI.PATIENT_NO " & _
          "LEFT JOIN XTM_STAFF AS SFB " & _
          " ON SFB.STAFF_CD = LI.BORROWER_CD " & _
          "LEFT JOIN XTM_STAFFDIV AS SDB " & _
          " ON SFB.STAFFDIV_CD = SDB.STAFFDIV_CD " & _
          "LEFT JOIN XTM_STAFF AS SFK " & _
          " ON SFK.STAFF_CD = LI.TAKER_CD " & _
          "LEFT JOIN XTM_STAFFDIV AS SDK " & _
          " ON SFK.STAFFDIV_CD = SDK.STAFFDIV_CD"

    ''' <summary>
    ''' Narrowest level: both LTI_MNGITEMINFO and LTI_LENDINFO are INNER joined, so only loan rows
    ''' matching a managed record on serial number, item code and patient are written. In the
    ''' earlier example, the patient gets two rows and the unlent record none. The staff and
    ''' division joins stay LEFT, so a loan whose borrower or taker has no XTM_STAFF row, or whose
    ''' staff row has no division, is still written, with the SDB or SDK columns NULL for appended
    ''' conditions to test.
    ''' </summary>
    Public Const strSqlSel_LendInfo As String =
          "INSERT INTO LTW_SEARCH_WORK ( " & _
          " USER_CD, " & _
          " TABLE_CD, " & _
          " PATIENT_NO, " & _
          " MNGITEM_CD, " & _
          " SERIAL_NO, " & _
          " LENDSERIAL_NO, " & _
          " LASTUPDUSER_CD, " & _
          " LASTUPD_DT ) " & _
          "SELECT " & _
          " @USER_CD AS USER_CD, " & _
          " @TABLE_CD AS TABLE_CD, " & _
          " BI.PATIENT_NO, " & _
          " ISNULL(MII.MNGITEM_CD, '0') AS MNGITEM_CD, " & _
          " ISNULL(CONVERT(varchar, MII.SERIAL_NO), 0) AS SERIAL_NO, " & _
          " ISNULL(CONVERT(varchar, LI.LENDSERIAL_NO), 0) AS LENDSERIAL_NO, " & _
          " @LASTUPDUSER_CD AS LASTUPDUSER_CD, " & _
          " @LASTUPD_DT AS LASTUPD_DT " & _
          "FROM XTI_BASICINFO AS BI " & _
          "INNER JOIN LTI_MNGITEMINFO AS MII " & _
          " ON BI.PATIENT_NO = MII.PATIENT_NO " & _
          "INNER JOIN LTI_LENDINFO AS LI " & _
          " ON MII.SERIAL_NO = LI.SERIAL_NO " & _
          " AND MII.MNGITEM_CD = LI.MNGITEM_CD " & _
          " AND MII.PATIENT_NO = LI.PATIENT_NO " & _
          "LEFT JOIN XTM_STAFF AS SFB " & _
          " ON SFB.STAFF_CD = LI.BORROWER_CD " & _
          "LEFT JOIN XTM_STAFFDIV AS SDB " & _
          " ON SFB.STAFFDIV_CD = SDB.STAFFDIV_CD " & _
          "LEFT JOIN XTM_STAFF AS SFK " & _
          " ON SFK.STAFF_CD = LI.TAKER_CD " & _
          "LEFT JOIN XTM_STAFFDIV AS SDK " & _
          " ON SFK.STAFFDIV_CD = SDK.STAFFDIV_CD"
#End Region

    '''======================================================================
    '''ＳＱＬパラメータ
    '''======================================================================

#Region "ＳＱＬパラメータ定義"

    '''<summary>ＳＱＬパラメータ：ユーザーCD</summary>
    '''<version>1.00.00</version>
    Public Const prmUSER_CD As String = "@USER_CD"                  '01:ユーザーCD

    '''<summary>ＳＱＬパラメータ：見出しCD</summary>
    '''<version>1.00.00</version>
    Public Const prmTABLE_CD As String = "@TABLE_CD"                '02:見出しCD

    '''<summary>ＳＱＬパラメータ：最終更新ユーザーCD</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"    '51:最終更新ユーザーCD

    '''<summary>ＳＱＬパラメータ：最終更新日時</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"            '52:最終更新日時

    '''<summary>ＳＱＬパラメータ:登録番号(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmPATIENT_NO_FROM As String = "@PATIENT_NO_FROM"

    '''<summary>ＳＱＬパラメータ:登録番号(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmPATIENT_NO_TO As String = "@PATIENT_NO_TO"

    '''<summary>ＳＱＬパラメータ:患者氏名</summary>
    '''<version>1.00.00</version>
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(患者氏名)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_PATIENT_NM As String = "@RDO_PATIENT_NM"

    '''<summary>ＳＱＬパラメータ:カナ氏名</summary>
    '''<version>1.00.00</version>
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(カナ氏名)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_PATIENT_KNM As String = "@RDO_PATIENT_KNM"

    '''<summary>ＳＱＬパラメータ:性別区分</summary>
    '''<version>1.00.00</version>
    Public Const prmGENDER_CD As String = "@GENDER_CD"

    '''<summary>ＳＱＬパラメータ:生年月日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmBIRTH_DT_FROM As String = "@BIRTH_DT_FROM"

    '''<summary>ＳＱＬパラメータ:生年月日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmBIRTH_DT_TO As String = "@BIRTH_DT_TO"

    '''<summary>ＳＱＬパラメータ:初診日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmFIRSTHSPVST_DT_FROM As String = "@FIRSTHSPVST_DT_FROM"

    '''<summary>ＳＱＬパラメータ:初診日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmFIRSTHSPVST_DT_TO As String = "@FIRSTHSPVST_DT_TO"

    '''<summary>ＳＱＬパラメータ:最終来院日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTHSPVST_DT_FROM As String = "@LASTHSPVST_DT_FROM"

    '''<summary>ＳＱＬパラメータ:最終来院日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTHSPVST_DT_TO As String = "@LASTHSPVST_DT_TO"

    '''<summary>ＳＱＬパラメータ:最終退院日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTLEFTHSP_DT_FROM As String = "@LASTLEFTHSP_DT_FROM"

    '''<summary>ＳＱＬパラメータ:最終退院日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTLEFTHSP_DT_TO As String = "@LASTLEFTHSP_DT_TO"

    '''<summary>ＳＱＬパラメータ:備考(患者基本)</summary>
    '''<version>1.00.00</version>
    Public Const prmREMARKS_BI As String = "@REMARKS_BI"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(備考(患者基本))</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_REMARKS_BI As String = "@RDO_REMARKS_BI"

    '''<summary>ＳＱＬパラメータ:管理項目ＣＤ</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"

    '''<summary>ＳＱＬパラメータ:病歴番号（とする）(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmBYOREKI_NO_FROM As String = "@BYOREKI_NO_FROM"

    '''<summary>ＳＱＬパラメータ:病歴番号（とする）(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmBYOREKI_NO_TO As String = "@BYOREKI_NO_TO"

    '''<summary>ＳＱＬパラメータ:区分１</summary>
    '''<version>1.00.00</version>
    Public Const prmDIV1_CD As String = "@DIV1_CD"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(区分１)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_DIV1_CD As String = "@RDO_DIV1_CD"

    '''<summary>ＳＱＬパラメータ:区分１(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmDIV1_CD_FROM As String = "@DIV1_CD_FROM"

    '''<summary>ＳＱＬパラメータ:区分１(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmDIV1_CD_TO As String = "@DIV1_CD_TO"

    '''<summary>ＳＱＬパラメータ:区分２</summary>
    '''<version>1.00.00</version>
    Public Const prmDIV2_CD As String = "@DIV2_CD"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(区分２)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_DIV2_CD As String = "@RDO_DIV2_CD"

    '''<summary>ＳＱＬパラメータ:区分２(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmDIV2_CD_FROM As String = "@DIV2_CD_FROM"

    '''<summary>ＳＱＬパラメータ:区分２(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmDIV2_CD_TO As String = "@DIV2_CD_TO"

    '''<summary>ＳＱＬパラメータ:初回受診日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmFIRSTRECEIVING_DT_FROM As String = "@FIRSTRECEIVING_DT_FROM"

    '''<summary>ＳＱＬパラメータ:初回受診日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmFIRSTRECEIVING_DT_TO As String = "@FIRSTRECEIVING_DT_TO"

    '''<summary>ＳＱＬパラメータ:最終受診日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTRECEIVING_DT_FROM As String = "@LASTRECEIVING_DT_FROM"

    '''<summary>ＳＱＬパラメータ:最終受診日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTRECEIVING_DT_TO As String = "@LASTRECEIVING_DT_TO"

    '''<summary>ＳＱＬパラメータ:受診診療科</summary>
    '''<version>1.00.00</version>
    Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"

    '''<summary>ＳＱＬパラメータ:保管場所</summary>
    '''<version>1.00.00</version>
    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"

    '''<summary>ＳＱＬパラメータ:管理状況</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"

    '''<summary>ＳＱＬパラメータ:日付１(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmDATE1_FROM As String = "@DATE1_FROM"

    '''<summary>ＳＱＬパラメータ:日付１(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmDATE1_TO As String = "@DATE1_TO"

    '''<summary>ＳＱＬパラメータ:日付２(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmDATE2_FROM As String = "@DATE2_FROM"

    '''<summary>ＳＱＬパラメータ:日付２(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmDATE2_TO As String = "@DATE2_TO"

    '''<summary>ＳＱＬパラメータ:主治医</summary>
    '''<version>1.00.00</version>
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"

    '''<summary>ＳＱＬパラメータ:管理項目コンボ１</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEMCMB1 As String = "@MNGITEMCMB1"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(管理項目コンボ１)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_MNGITEMCMB1 As String = "@RDO_MNGITEMCMB1"

    '''<summary>ＳＱＬパラメータ:管理項目コンボ２</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEMCMB2 As String = "@MNGITEMCMB2"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(管理項目コンボ２)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_MNGITEMCMB2 As String = "@RDO_MNGITEMCMB2"

    '''<summary>ＳＱＬパラメータ:管理項目テキスト１</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(管理項目テキスト１)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_MNGITEMTEXT1 As String = "@RDO_MNGITEMTEXT1"

    '''<summary>ＳＱＬパラメータ:管理項目テキスト２</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(管理項目テキスト２)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_MNGITEMTEXT2 As String = "@RDO_MNGITEMTEXT2"

    '''<summary>ＳＱＬパラメータ:管理項目チェック１</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(管理項目チェック１)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_MNGITEMCHK1 As String = "@RDO_MNGITEMCHK1"

    '''<summary>ＳＱＬパラメータ:管理項目チェック２</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(管理項目チェック２)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_MNGITEMCHK2 As String = "@RDO_MNGITEMCHK2"

    '''<summary>ＳＱＬパラメータ:管理項目チェック３</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(管理項目チェック３)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_MNGITEMCHK3 As String = "@RDO_MNGITEMCHK3"

    '''<summary>ＳＱＬパラメータ:管理項目チェック４</summary>
    '''<version>1.00.00</version>
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(管理項目チェック４)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_MNGITEMCHK4 As String = "@RDO_MNGITEMCHK4"

    '''<summary>ＳＱＬパラメータ:備考(登録項目)</summary>
    '''<version>1.00.00</version>
    Public Const prmREMARKS_MII As String = "@REMARKS_MII"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(備考(登録項目))</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_REMARKS_MII As String = "@RDO_REMARKS_MII"

    '''<summary>ＳＱＬパラメータ:貸出伝票ＣＤ(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmSLIP_CD_FROM As String = "@SLIP_CD_FROM"

    '''<summary>ＳＱＬパラメータ:貸出伝票ＣＤ(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmSLIP_CD_TO As String = "@SLIP_CD_TO"

    '''<summary>ＳＱＬパラメータ:借用目的(貸出項目)</summary>
    '''<version>1.00.00</version>
    Public Const prmLENDAIM_CD As String = "@LENDAIM_CD"

    '''<summary>ＳＱＬパラメータ:借用場所コード(貸出項目)</summary>
    '''<version>1.00.00</version>
    Public Const prmLCT_CD As String = "@LCT_CD"

    '''<summary>ＳＱＬパラメータ:借用場所名称(貸出項目)</summary>
    '''<version>1.00.00</version>
    Public Const prmLCT_NM As String = "@LCT_NM"

    '''<summary>ＳＱＬパラメータ:貸出日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmISSUE_DT_FROM As String = "@ISSUE_DT_FROM"

    '''<summary>ＳＱＬパラメータ:貸出日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmISSUE_DT_TO As String = "@ISSUE_DT_TO"

    '''<summary>ＳＱＬパラメータ:返却予定日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmEXPECTBACK_DT_FROM As String = "@EXPECTBACK_DT_FROM"

    '''<summary>ＳＱＬパラメータ:返却予定日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmEXPECTBACK_DT_TO As String = "@EXPECTBACK_DT_TO"

    '''<summary>ＳＱＬパラメータ:督促日（再）(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmURGEDBACK_DT_FROM As String = "@URGEDBACK_DT_FROM"

    '''<summary>ＳＱＬパラメータ:督促日（再）(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmURGEDBACK_DT_TO As String = "@URGEDBACK_DT_TO"

    '''<summary>ＳＱＬパラメータ:返却日(FROM)</summary>
    '''<version>1.00.00</version>
    Public Const prmBACK_DT_FROM As String = "@BACK_DT_FROM"

    '''<summary>ＳＱＬパラメータ:返却日(TO)</summary>
    '''<version>1.00.00</version>
    Public Const prmBACK_DT_TO As String = "@BACK_DT_TO"

    '''<summary>ＳＱＬパラメータ:借用職員コード</summary>
    '''<version>1.00.00</version>
    Public Const prmBORROWER_CD As String = "@BORROWER_CD"

    '''<summary>ＳＱＬパラメータ:借用職員名</summary>
    '''<version>1.00.00</version>
    Public Const prmBORROWER_NM As String = "@BORROWER_NM"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(借用職員)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_BORROWER_NM As String = "@RDO_BORROWER_NM"

    '''<summary>ＳＱＬパラメータ:借用職員部署</summary>
    '''<version>1.00.00</version>
    Public Const prmBORROWER_DIV_CD As String = "@BORROWER_DIV_CD"

    '''<summary>ＳＱＬパラメータ:受領者コード</summary>
    '''<version>1.00.00</version>
    Public Const prmTAKER_CD As String = "@TAKER_CD"

    '''<summary>ＳＱＬパラメータ:受領者名</summary>
    '''<version>1.00.00</version>
    Public Const prmTAKER_NM As String = "@TAKER_NM"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(受領者)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_TAKER_NM As String = "@RDO_TAKER_NM"

    '''<summary>ＳＱＬパラメータ:受領者部署</summary>
    '''<version>1.00.00</version>
    Public Const prmTAKER_DIV_CD As String = "@TAKER_DIV_CD"

    '''<summary>ＳＱＬパラメータ:貸出担当者</summary>
    '''<version>1.00.00</version>
    Public Const prmLENDCLERK_CD As String = "@LENDCLERK_CD"

    '''<summary>ＳＱＬパラメータ:返却者コード</summary>
    '''<version>1.00.00</version>
    Public Const prmPERSONOFBACK_CD As String = "@PERSONOFBACK_CD"

    '''<summary>ＳＱＬパラメータ:返却者氏名</summary>
    '''<version>1.00.00</version>
    Public Const prmPERSONOFBACK_NM As String = "@PERSONOFBACK_NM"

    '''<summary>ＳＱＬパラメータ:返却受領者</summary>
    '''<version>1.00.00</version>
    Public Const prmBACKCLERK_CD As String = "@BACKCLERK_CD"

    '''<summary>ＳＱＬパラメータ:貸出項目コンボ１</summary>
    '''<version>1.00.00</version>
    Public Const prmLENDCMB1 As String = "@LENDCMB1"

    '''<summary>ＳＱＬパラメータ:貸出項目コンボ２</summary>
    '''<version>1.00.00</version>
    Public Const prmLENDCMB2 As String = "@LENDCMB2"

    '''<summary>ＳＱＬパラメータ:貸出項目テキスト１</summary>
    '''<version>1.00.00</version>
    Public Const prmLENDTEXT1 As String = "@LENDTEXT1"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(貸出項目テキスト１)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_LENDTEXT1 As String = "@RDO_LENDTEXT1"

    '''<summary>ＳＱＬパラメータ:貸出項目テキスト２</summary>
    '''<version>1.00.00</version>
    Public Const prmLENDTEXT2 As String = "@LENDTEXT2"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(貸出項目テキスト２)</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_LENDTEXT2 As String = "@RDO_LENDTEXT2"

    '''<summary>ＳＱＬパラメータ:貸出項目チェック１</summary>
    '''<version>1.00.00</version>
    Public Const prmLENDCHK1 As String = "@LENDCHK1"

    '''<summary>ＳＱＬパラメータ:貸出項目チェック２</summary>
    '''<version>1.00.00</version>
    Public Const prmLENDCHK2 As String = "@LENDCHK2"

    '''<summary>ＳＱＬパラメータ:備考(貸出項目)</summary>
    '''<version>1.00.00</version>
    Public Const prmREMARKS_LI As String = "@REMARKS_LI"

    '''<summary>ＳＱＬパラメータ:前方後方一致区分(備考(貸出項目))</summary>
    '''<version>1.00.00</version>
    Public Const prmRDO_REMARKS_LI As String = "@RDO_REMARKS_LI"

#End Region

End Class
