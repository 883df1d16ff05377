''' -------------------------------------------------------------------------------
''' <summary>
'''     未返却案内画面の共通SQLクラス。</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class sqlPRINELIN010F020

#Region "Parameter"

    '患者番号
    Public Const prmB_PATIENT_NO As String = "@B_PATIENT_NO"
    '患者氏名
    Public Const prmB_PATIENT_KNM As String = "@B_PATIENT_KNM"

    '患者氏名ラジオボタン
    Public Const prmB_RDO_PATIENT_KNM As String = "@B_RDO_PATIENT_KNM"

    '患者性別コンボコード
    Public Const prmB_GENDER_CD As String = "@B_GENDER_CD"

#Region "'管理項目情報パラメータ(M_KANRIKOUMOKUXX)"

    '管理項目コード
    Public Const prmM_MNGITEM_CD As String = "@M_MNGITEM_CD"

    '区分１コード
    Public Const prmM_DIV1_CD As String = "@M_DIV1_CD"

    '区分1コード
    Public Const prmM_DIV1_CDFrom As String = "@M_DIV1_CDFROM"
    ''' <summary>
    ''' This pairs with prmM_DIV1_CDFrom in strSqlDetailSelBetween_DIV1_CD. BETWEEN includes both
    ''' ends, so a From equal to To matches exactly that one code, and a From greater than To
    ''' matches nothing. Rows whose DIV1_CD is NULL never match BETWEEN, which is why
    ''' strSqlDetailSel_DIV1_CD_Null exists as a separate fragment.
    ''' </summary>
    Public Const prmM_DIV1_CDTo As String = "@M_DIV1_CDTO"

    '区分2コード
    Public Const prmM_DIV2_CD As String = "@M_DIV2_CD"

    '区分2コード
    Public Const prmM_DIV2_CDFrom As String = "@M_DIV2_CDFROM"
    ''' <summary>
    ''' This is the upper end for strSqlDetailSelBetween_DIV2_CD. That fragment names both
    ''' parameters, so any command that appends it must bind From and To together, or the statement
    ''' refers to an undeclared parameter.
    ''' </summary>
    Public Const prmM_DIV2_CDTo As String = "@M_DIV2_CDTO"

    '保管場所コード
    Public Const prmM_KEEPLCT_CD As String = "@M_KEEPLCT_CD"

    '管理状態コード
    Public Const prmM_MNGSTATUS_CD As String = "@M_MNGSTATUS_CD"

    '日付1
    Public Const prmM_DATE1From As String = "@M_DATE1FROM"
    ''' <summary>
    ''' This is the upper end of the inclusive DATE1 range in strSqlDetailSel_DATE1. A row with a
    ''' NULL DATE1 fails any BETWEEN, so it is reached only through strSqlDetailSel_DATE1_Null.
    ''' </summary>
    Public Const prmM_DATE1To As String = "@M_DATE1TO"

    '日付2
    Public Const prmM_DATE2From As String = "@M_DATE2FROM"
    ''' <summary>
    ''' The name ends in TO, unlike its siblings. VB identifiers ignore case, so prmM_DATE2To would
    ''' refer to this same constant, and strSqlDetailSel_DATE2 uses it as the inclusive upper bound
    ''' for DATE2.
    ''' </summary>
    Public Const prmM_DATE2TO As String = "@M_DATE2TO"

    '医師
    Public Const prmM_DOCTOR_CD As String = "@M_DOCTOR_CD"

    '病歴番号
    Public Const prmM_BYOREKI_NO As String = "@M_BYOREKI_NO"

#End Region

    '現在日付(LTI_LENDINFO比較用)
    Public Const prmNOW_DT_LENDINFO As String = "@NOW_DT_LENDINFO"
    '返却予定日チェック日数
    Public Const prmEXPECTBACKDAY As String = "@EXPECTBACKDAY"

#Region "貸出管理情報パラメータ(LTI_LENDINFO)"

    '伝票コード
    Public Const prmL_SLIP_CD As String = "@L_SLIP_CD"

    '出庫日
    Public Const prmL_ISSUE_DTFrom As String = "@L_ISSUE_DTFROM"
    ''' <summary>
    ''' This is the upper end of the inclusive LI.ISSUE_DT range in strSqlDetailSel_ISSUE_DT. Lend
    ''' rows with no issue date fall outside any range and are selected only by
    ''' strSqlDetailSel_ISSUE_DT_Null.
    ''' </summary>
    Public Const prmL_ISSUE_DTTo As String = "@L_ISSUE_DTTO"

    '貸出目的コード
    Public Const prmL_LENDAIM_CD As String = "@L_LENDAIM_CD"

    '貸出先コード
    Public Const prmL_LCT_CD As String = "@L_LCT_CD"
    '貸出先名
    Public Const prmL_LCT_NM As String = "@L_LCT_NM"
    '貸出先名ラジオボタン
    Public Const prmL_RDO_LCT_NM As String = "@L_RDO_LCT_NM"

    '返却予定日チェック
    Public Const prmL_CHK_EXPECTBACK_DT As String = "@L_CHK_EXPECTBACK_DT"

    '返却予定日
    Public Const prmL_EXPECTBACK_DTFrom As String = "@L_EXPECTBACK_DTFROM"
    Public Const prmL_EXPECTBACK_DTTo As String = "@L_EXPECTBACK_DTTO"

    '借用者コード
    Public Const prmL_BORROWER_CD As String = "@L_BORROWER_CD"
    '借用者名
    Public Const prmL_BORROWER_NM As String = "@L_BORROWER_NM"
    '借用者名ラジオボタン
    Public Const prmL_RDO_BORROWER_NM As String = "@L_RDO_BORROWER_NM"

#End Region
#End Region

#Region "Detail"

    '患者番号
    Public Const strSqlDetailSel_PATIENT_NO As String =
 " AND BI.PATIENT_NO = " & prmB_PATIENT_NO

    '患者カナ
    Public Const strSqlDetailSel_PATIENT_KNM As String =
 " AND (" _
& "(1 = " & prmB_RDO_PATIENT_KNM & " AND (BI.PATIENT_KNM LIKE " & prmB_PATIENT_KNM & "" _
& " OR BI.PREVIOUS1_KNM LIKE " & prmB_PATIENT_KNM & "" _
& " OR BI.PREVIOUS2_KNM LIKE " & prmB_PATIENT_KNM & "))" _
& "  OR " _
& " (2 = " & prmB_RDO_PATIENT_KNM & " AND (BI.PATIENT_KNM LIKE " & prmB_PATIENT_KNM & "" _
& " OR BI.PREVIOUS1_KNM LIKE " & prmB_PATIENT_KNM & "" _
& " OR BI.PREVIOUS2_KNM LIKE " & prmB_PATIENT_KNM & "))" _
& "  OR " _
& " (3 = " & prmB_RDO_PATIENT_KNM & " AND (BI.PATIENT_KNM LIKE " & prmB_PATIENT_KNM & "" _
& " OR BI.PREVIOUS1_KNM LIKE " & prmB_PATIENT_KNM & "" _
& " OR BI.PREVIOUS2_KNM LIKE " & prmB_PATIENT_KNM & "))" _
& "  OR " _
& " (4 = " & prmB_RDO_PATIENT_KNM & " AND (BI.PATIENT_KNM LIKE " & prmB_PATIENT_KNM & "" _
& " OR BI.PREVIOUS1_KNM LIKE " & prmB_PATIENT_KNM & "" _
& " OR BI.PREVIOUS2_KNM LIKE " & prmB_PATIENT_KNM & "))" _
& ")"

    '患者カナNULL
    Public Const strSqlDetailSel_PATIENT_KNM_NULL As String =
 " AND BI.PATIENT_KNM IS NULL "

    '患者性別
    Public Const strSqlDetailSel_GENDER_CD As String =
 " AND BI.GENDER_CD = " & prmB_GENDER_CD

    '管理項目コード
    Public Const strSqlDetailSel_MNGITEM_CD As String =
 " AND MII.MNGITEM_CD = " & prmM_MNGITEM_CD

    '区分１コード
    Public Const strSqlDetailSel_DIV1_CD As String =
  " AND MII.DIV1_CD = " & prmM_DIV1_CD

    '区分１コードFROMTO
    Public Const strSqlDetailSelBetween_DIV1_CD As String =
 " AND MII.DIV1_CD BETWEEN " & prmM_DIV1_CDFrom & " AND " & prmM_DIV1_CDTo

    '区分１コードNull
    Public Const strSqlDetailSel_DIV1_CD_Null As String =
 " AND MII.DIV1_CD IS NULL "

    '区分２コード
    Public Const strSqlDetailSel_DIV2_CD As String =
  " AND MII.DIV2_CD = " & prmM_DIV2_CD

    '区分２コードFROMTO
    Public Const strSqlDetailSelBetween_DIV2_CD As String =
 " AND MII.DIV2_CD BETWEEN " & prmM_DIV2_CDFrom & " AND " & prmM_DIV2_CDTo

    '区分２コードNull
    Public Const strSqlDetailSel_DIV2_CD_Null As String =
 " AND MII.DIV2_CD IS NULL "

    '保管場所コード
    Public Const strSqlDetailSel_KEEPLCT_CD As String =
 " AND MII.KEEPLCT_CD = " & prmM_KEEPLCT_CD

    '管理状態コード
    Public Const strSqlDetailSel_MNGSTATUS_CD As String =
 " AND MII.MNGSTATUS_CD = " & prmM_MNGSTATUS_CD

    '日付1
    Public Const strSqlDetailSel_DATE1 As String =
 " AND MII.DATE1 BETWEEN " & prmM_DATE1From & " AND " & prmM_DATE1To

    '日付1Null
    Public Const strSqlDetailSel_DATE1_Null As String =
 " AND MII.DATE1 IS NULL "

    '日付2
    Public Const strSqlDetailSel_DATE2 As String =
 " AND MII.DATE2 BETWEEN " & prmM_DATE2From & " AND " & prmM_DATE2TO

    '日付2Null
    Public Const strSqlDetailSel_DATE2_Null As String =
 " AND MII.DATE2 IS NULL "

    '医師
    Public Const strSqlDetailSel_DOCTOR_CD As String =
 " AND MII.DOCTOR_CD = " & prmM_DOCTOR_CD

    '病歴番号
    Public Const strSqlDetailSel_BYOREKI_NO As String =
 " AND MII.BYOREKI_NO = " & prmM_BYOREKI_NO

    '返却予定日
    Public Const strSql_EXPECTBACK_DT As String =
 " AND LI.EXPECTBACK_DT <= " & prmNOW_DT_LENDINFO & " - " & prmEXPECTBACKDAY

    '伝票コード
    Public Const strSqlDetailSel_SLIP_CD As String =
 " AND LI.SLIP_CD = " & prmL_SLIP_CD

    '出庫日
    Public Const strSqlDetailSel_ISSUE_DT As String =
 " AND LI.ISSUE_DT BETWEEN " & prmL_ISSUE_DTFrom & " AND " & prmL_ISSUE_DTTo

    '出庫日NULL
    Public Const strSqlDetailSel_ISSUE_DT_Null As String =
 " AND LI.ISSUE_DT IS NULL "

    '貸出目的コード
    Public Const strSqlDetailSel_LENDAIM_CD As String =
 " AND LI.LENDAIM_CD = " & prmL_LENDAIM_CD

    '貸出先コード
    Public Const strSqlDetailSel_LCT_CD As String =
 " AND LI.LCT_CD = " & prmL_LCT_CD

    '貸出先コードNULL
    Public Const strSqlDetailSel_LCT_CD_Null As String =
 " AND LI.LCT_CD IS NULL "

    '貸出先名
    Public Const strSqlDetailSel_LCT_NM_NULL As String =
 " AND LI.LCT_NM IS NULL "

    Public Const strSqlDetailSel_LCT_NM As String =
  " AND ((1 = " & prmL_RDO_LCT_NM & " AND LI.LCT_NM LIKE " & prmL_LCT_NM & ") " _
& " OR  (2 = " & prmL_RDO_LCT_NM & " AND LI.LCT_NM LIKE " & prmL_LCT_NM & ") " _
& " OR  (3 = " & prmL_RDO_LCT_NM & " AND LI.LCT_NM LIKE " & prmL_LCT_NM & ") " _
& " OR  (4 = " & prmL_RDO_LCT_NM & " AND LI.LCT_NM = " & prmL_LCT_NM & "))"

    '借用者名
    Public Const strSqlDetailSel_BORROWER_NM_NULL As String =
 " AND LI.BORROWER_NM IS NULL "

    ''' <summary>
    ''' This has the same four-branch shape as the lend-location name fragment. Values 1 to 3 use
    ''' LIKE with a pattern built by the caller, 4 compares for equality, and any other radio value
    ''' matches nothing. The patient kana fragment, by contrast, uses LIKE in all four branches.
    ''' </summary>
    Public Const strSqlDetailSel_BORROWER_NM As String =
  " AND ((1 = " & prmL_RDO_BORROWER_NM & " AND LI.BORROWER_NM LIKE " & prmL_BORROWER_NM & ") " _
& " OR  (2 = " & prmL_RDO_BORROWER_NM & " AND LI.BORROWER_NM LIKE " & prmL_BORROWER_NM & ") " _
& " OR  (3 = " & prmL_RDO_BORROWER_NM & " AND LI.BORROWER_NM LIKE " & prmL_BORROWER_NM & ") " _
& " OR  (4 = " & prmL_RDO_BORROWER_NM & " AND LI.BORROWER_NM = " & prmL_BORROWER_NM & "))"

    '返却予定日
    Public Const strSqlDetailSel_EXPECTBACK_DT As String =
 " AND LI.EXPECTBACK_DT BETWEEN " & prmL_EXPECTBACK_DTFrom & " AND " & prmL_EXPECTBACK_DTTo

    '返却予定日NULL
    Public Const strSqlDetailSel_EXPECTBACK_DT_Null As String =
 " AND LI.EXPECTBACK_DT IS NULL "

    '借用者コード
    Public Const strSqlDetailSel_BORROWER_CD As String =
 " AND LI.BORROWER_CD = " & prmL_BORROWER_CD

    '借用者コードNULL
    Public Const strSqlDetailSel_BORROWER_CD_Null As String =
 " AND LI.BORROWER_CD IS NULL "

#End Region

End Class
