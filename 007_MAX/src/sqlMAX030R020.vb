''' <summary>
''' Holds the parameter names, result column names and SQL texts for the stay-period consistency
''' check. Texts that end in {0} are templates. In the INSERT texts the slot follows a WHERE
''' condition, so whatever goes there must be empty or begin with AND. In the SELECT texts the slot
''' follows the joins, so it must be empty or begin with WHERE or ORDER BY. The two ORDER BY
''' constants name MTI_CH.CH_NO, so they fit only texts that join MTI_CH.
''' </summary>
Class sqlMAX030R020

    '------ バッチ処理制御文字 -------------------------------------------------------------------------------------
    Public Const prmFIXED_CD As String = "@FIXED_CD"

    '------ I/O項目 ------------------------------------------------------------------------------------------------
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    ''' <summary>
    ''' Together with PATIENT_NO this identifies one admission. Every join from MTI_HSP to MTI_CH,
    ''' MTI_OPE, MTI_WARD, MTI_EMERGENCY or MTI_CB matches on both columns, so a transfer or event
    ''' is only ever compared with the dates of its own admission. In the SUB2, surgery-detail and
    ''' ward-detail texts this parameter is bound together with PATIENT_NO and CH_NO. It keeps those
    ''' queries inside one admission, so transfers with the same CH_NO under another history number
    ''' are not returned.
    ''' </summary>
    Public Const prmHSP_HISTORY_NO As String = "@HSP_HISTORY_NO"
    ''' <summary>
    ''' The comparison depends on the text. In sqlSel_MTI_CH_CHK1_SUB2 it is CH_NO less than this
    ''' value, so only earlier transfers of the admission are returned. In sqlSel_MTI_CH_CHK2_SUB2
    ''' it is greater than, so only later ones are returned. With transfers 1, 2 and 3 and a value
    ''' of 2, CHK1_SUB2 can return only transfer 1 and CHK2_SUB2 only transfer 3. Neither SUB2 text
    ''' has an ORDER BY, so SQL gives no row order there. The surgery-detail and ward-detail texts
    ''' use equality and read only the given transfer.
    ''' </summary>
    Public Const prmCH_NO As String = "@CH_NO"
    ''' <summary>
    ''' Key of the per-workstation rows in MTW_CHK_OBJECT. In the INSERT ... SELECT texts this
    ''' parameter sits in the select list, so every row found in one run gets the same host value.
    ''' The delete and the count filter on HOST_NM alone, not on the user. Two users on one
    ''' workstation therefore share the same rows, and a delete by one clears the other's findings.
    ''' </summary>
    Public Const prmHOST_NM As String = "@HOST_NM"
    ''' <summary>
    ''' Used only by sqlIns_MTW_CHK_OBJECT. The SQL checks take this value from MTI_HSP, the
    ''' admission, not from the transfer.
    ''' </summary>
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    ''' <summary>
    ''' Used only by sqlIns_MTW_CHK_OBJECT. The SQL checks fill this column with MTI_CH.END_DT, the
    ''' transfer's end date, even when the finding is about a surgery, a ward, an emergency stay or
    ''' an intensive-care event. A row inserted here lines up with theirs only if it carries the
    ''' transfer end date as well.
    ''' </summary>
    Public Const prmEND_DT As String = "@END_DT"
    ''' <summary>
    ''' Used only by sqlIns_MTW_CHK_OBJECT. The SQL checks join XTI_BASICINFO with INNER JOIN. A
    ''' stay whose patient has no basic-info row therefore never produces a finding from them.
    ''' sqlSel_GET_BASE and both SUB1 texts still return such a stay, with PATIENT_NM as NULL.
    ''' </summary>
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"
    ''' <summary>
    ''' Used only by sqlIns_MTW_CHK_OBJECT. The SQL checks copy MTI_HSP.DEPT_CD, the admission's
    ''' department, into this column.
    ''' </summary>
    Public Const prmDEPT_CD As String = "@DEPT_CD"
    ''' <summary>
    ''' Used only by sqlIns_MTW_CHK_OBJECT. The SQL checks copy MTI_HSP.DOCTOR_CD, the admission's
    ''' doctor, into this column.
    ''' </summary>
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"
    ''' <summary>
    ''' Used only by sqlIns_MTW_CHK_OBJECT. Every SQL check writes NULL into this column, so rows
    ''' they insert do not record which check found them.
    ''' </summary>
    Public Const prmCODE As String = "@CODE"
    ''' <summary>
    ''' Eleventh value of sqlIns_MTW_CHK_OBJECT. The SQL checks put NULL in this column.
    ''' </summary>
    Public Const prmRECORD_MNGSTATUS_CD As String = "@RECORD_MNGSTATUS_CD "
    ''' <summary>
    ''' Twelfth value of sqlIns_MTW_CHK_OBJECT. The SQL checks put NULL in this column.
    ''' </summary>
    Public Const prmREG_PERSON_CD As String = "@REG_PERSON_CD"
    ''' <summary>
    ''' Bound once per statement. In the INSERT ... SELECT texts every row inserted by one run
    ''' carries the same value.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    ''' <summary>
    ''' This is the last of the fourteen values that every INSERT text writes into MTW_CHK_OBJECT.
    ''' None of the inserts names a column list, so each text must give its values in the table's
    ''' own column order, ending with this one. In the INSERT ... SELECT texts it sits in the select
    ''' list, so every row added by one statement gets the same timestamp, whatever row it came
    ''' from. The delete and count texts do not use it.
    ''' </summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    ''' <summary>
    ''' Alias of COUNT(*) in sqlSel_MTW_CHK_OBJECT. COUNT(*) returns one row with 0 when the
    ''' workstation has no findings, never an empty result or NULL. It counts rows, not transfers.
    ''' The same transfer can appear once per check that flags it. The intensive-care inserts have
    ''' no DISTINCT, so they add one row per offending event, and an event before both the transfer
    ''' start and the admission date is counted twice (CHK1 and CHK3). The surgery, ward and
    ''' emergency inserts use DISTINCT over transfer-level columns, so they add at most one row per
    ''' transfer per check.
    ''' </summary>
    Public Const itmCOUNTER As String = "COUNTER"
    ''' <summary>
    ''' In both SUB1 texts and sqlSel_GET_BASE this column is taken from MTI_HSP, the table each of
    ''' those queries starts from. It therefore holds the admission's patient number even when
    ''' sqlSel_GET_BASE returns a row whose transfer columns are DBNull. The SUB2, surgery-detail
    ''' and ward-detail texts filter on PATIENT_NO, HSP_HISTORY_NO and CH_NO. A row read from a SUB1
    ''' text carries all three keys they need.
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    ''' <summary>
    ''' Read from MTI_HSP in the SUB1 texts and sqlSel_GET_BASE. XTI_BASICINFO is joined on
    ''' PATIENT_NO alone, without this column, so every admission of one patient gets the same
    ''' PATIENT_NM. The transfer, surgery, ward, emergency and intensive-care tables are all joined
    ''' on PATIENT_NO and this column together.
    ''' </summary>
    Public Const itmHSP_HISTORY_NO As String = "HSP_HISTORY_NO"
    ''' <summary>
    ''' Read from sqlSel_GET_BASE and the SUB1 texts. In sqlSel_GET_BASE, MTI_CH is LEFT JOINed, so
    ''' an admission with no transfer rows returns one row with CH_NO, START_DT and END_DT as
    ''' DBNull. In the SUB1 texts the later INNER JOIN on MTI_CH's code column drops such rows, so
    ''' CH_NO is never DBNull there.
    ''' </summary>
    Public Const itmCH_NO As String = "CH_NO"
    ''' <summary>
    ''' Returned only by sqlSel_GET_BASE. In the SQL checks any comparison with a NULL date is
    ''' unknown, so a stay with no admission date is never flagged by the checks that use it.
    ''' </summary>
    Public Const itmHSP_DT As String = "HSP_DT"
    ''' <summary>
    ''' Returned only by sqlSel_GET_BASE. A stay with no discharge date is never flagged by the
    ''' checks against OUT_HSP_DT, because the comparison with NULL is unknown.
    ''' </summary>
    Public Const itmOUT_HSP_DT As String = "OUT_HSP_DT"
    ''' <summary>
    ''' The SQL date checks are all strict. A transfer that starts on the admission date is not
    ''' flagged, and neither is one that ends on the discharge date. Ward, emergency and
    ''' intensive-care dates equal to the transfer bounds pass in the same way. Only a date strictly
    ''' outside the bounds becomes a finding.
    ''' </summary>
    Public Const itmSTART_DT As String = "START_DT"
    ''' <summary>
    ''' This name is returned for the transfer end (MTI_CH.END_DT) by the SUB texts and
    ''' sqlSel_GET_BASE. It is returned for the surgery end (MTI_OPE.END_DT) by
    ''' sqlSel_MTI_OPE_CHK3_CHK4. Which one it holds depends on the query read.
    ''' </summary>
    Public Const itmEND_DT As String = "END_DT"
    ''' <summary>
    ''' The surgery-date checks allow one day of lead. DATEADD(dd, -1, ...) &gt; OPE_DT flags a
    ''' surgery only when it is more than one day before the bound. With admission on day 10, a
    ''' surgery on day 9 passes and one on day 8 is flagged. The same rule applies against the
    ''' transfer start in PTN2. Surgery end is checked strictly: an end after the discharge date or
    ''' after the transfer end is flagged, and an end on that same day is not.
    ''' </summary>
    Public Const itmOPE_DT As String = "OPE_DT"
    ''' <summary>
    ''' Read from sqlSel_MTI_OPE_CHK3_CHK4. That query LEFT JOINs MTM_OPE_DIV but then requires
    ''' FIXED_CD2 IS NOT NULL. This filter acts as an inner join. Surgeries with no division row, or
    ''' with FIXED_CD2 NULL, are never returned.
    ''' </summary>
    Public Const itmPRE_OPE_DAYS As String = "PRE_OPE_DAYS"
    ''' <summary>
    ''' Returned by the same query as PRE_OPE_DAYS, under the same FIXED_CD2 filter.
    ''' </summary>
    Public Const itmAFTER_OPE_DAYS As String = "AFTER_OPE_DAYS"
    ''' <summary>
    ''' Read from sqlSel_MTI_WARD_CHK3_CHK5. Rows come in WARD_SERIAL_NO order, not date order, so
    ''' consecutive rows are neighbours by serial number only. The SQL ward checks flag a ward start
    ''' before the transfer start, a ward end after the transfer end, and a ward start after its own
    ''' end.
    ''' </summary>
    Public Const itmWARD_START_DT As String = "WARD_START_DT"
    ''' <summary>
    ''' Read from sqlSel_MTI_WARD_CHK3_CHK5. The ward query has no join, so a transfer with no ward
    ''' rows returns an empty result rather than a row of NULLs.
    ''' </summary>
    Public Const itmWARD_END_DT As String = "WARD_END_DT"
    ''' <summary>
    ''' Taken from MTI_HSP in both SUB1 texts and sqlSel_GET_BASE, so every transfer of one
    ''' admission carries the same value.
    ''' </summary>
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    ''' <summary>
    ''' Comes through a LEFT JOIN to XTI_BASICINFO in sqlSel_GET_BASE and the SUB1 texts, so it can
    ''' be DBNull.
    ''' </summary>
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    ''' <summary>
    ''' Taken from MTI_HSP, the admission, not from the transfer.
    ''' </summary>
    Public Const itmDEPT_CD As String = "DEPT_CD"
    ''' <summary>
    ''' Taken from MTI_HSP, the admission, not from the transfer.
    ''' </summary>
    Public Const itmDOCTOR_CD As String = "DOCTOR_CD"

    '------ SQL文 --------------------------------------------------------------------------------------------------
    'MTI_CH 転棟知チェック（同一患者ID・履歴併発番号で前段階が存在しない）1
    Public Const sqlSel_MTI_CH_CHK1_SUB1 As String = " SELECT " & _
                                                     "		MTI_HSP.PATIENT_NO, " & _
                                                     "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                     "		MTI_CH.CH_NO, " & _
                                                     "		MTI_CH.START_DT, " & _
                                                     "		MTI_CH.END_DT, " & _
                                                     "		MTI_HSP.BYOREKI_NO, " & _
                                                     "		XTI_BASICINFO.PATIENT_NM, " & _
                                                     "		MTI_HSP.DEPT_CD, " & _
                                                     "		MTI_HSP.DOCTOR_CD " & _
                                                     "	FROM " & _
                                                     "		MTI_HSP " & _
                                                     "			LEFT JOIN " & _
                                                     "				MTI_CH " & _
                                                     "			ON " & _
                                                     "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                     "				AND " & _
                                                     "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                     "			LEFT JOIN " & _
                                                     "				XTI_BASICINFO " & _
                                                     "			ON " & _
                                                     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                     "			INNER JOIN " & _
                                                     "				MTM_HSP_CNL " & _
                                                     "			ON " & _
                                                     "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
                                                     "				AND " & _
                                                     "				MTM_HSP_CNL.FIXED_CD = " & prmFIXED_CD & " " & _
                                                     "	{0}"

    '開始日が1つ前の終了日より後(チェック対象:開始日)
    Public Const sqlSel_MTI_CH_CHK1_SUB2 As String = " SELECT " & _
                                                     "		MTI_CH.START_DT, " & _
                                                     "		MTI_CH.END_DT " & _
                                                     "	FROM " & _
                                                     "		MTI_CH " & _
                                                     "			INNER JOIN " & _
                                                     "				MTM_OUT_HSP_CNL " & _
                                                     "			ON " & _
                                                     "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
                                                     "				AND " & _
                                                     "				MTM_OUT_HSP_CNL.FIXED_CD = " & prmFIXED_CD & " " & _
                                                     "	WHERE " & _
                                                     "		MTI_CH.PATIENT_NO = " & prmPATIENT_NO & _
                                                     "		AND " & _
                                                     "		MTI_CH.HSP_HISTORY_NO = " & prmHSP_HISTORY_NO & _
                                                     "		AND " & _
                                                     "		MTI_CH.CH_NO < " & prmCH_NO & " "

    'MTI_CH 転棟知チェック（同一患者ID・履歴併発番号で後段階が存在しない）2
    Public Const sqlSel_MTI_CH_CHK2_SUB1 As String = " SELECT " & _
                                                     "		MTI_HSP.PATIENT_NO, " & _
                                                     "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                     "		MTI_CH.CH_NO, " & _
                                                     "		MTI_CH.START_DT, " & _
                                                     "		MTI_CH.END_DT, " & _
                                                     "		MTI_HSP.BYOREKI_NO, " & _
                                                     "		XTI_BASICINFO.PATIENT_NM, " & _
                                                     "		MTI_HSP.DEPT_CD, " & _
                                                     "		MTI_HSP.DOCTOR_CD " & _
                                                     "	FROM " & _
                                                     "		MTI_HSP " & _
                                                     "			LEFT JOIN " & _
                                                     "				MTI_CH " & _
                                                     "			ON " & _
                                                     "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                     "				AND " & _
                                                     "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                     "			LEFT JOIN " & _
                                                     "				XTI_BASICINFO " & _
                                                     "			ON " & _
                                                     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                     "			INNER JOIN " & _
                                                     "				MTM_OUT_HSP_CNL " & _
                                                     "			ON " & _
                                                     "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
                                                     "				AND " & _
                                                     "				MTM_OUT_HSP_CNL.FIXED_CD = " & prmFIXED_CD & " " & _
                                                     "	{0}"

    '開始日が1つ後の開始日より前(チェック対象:開始日)
    Public Const sqlSel_MTI_CH_CHK2_SUB2 As String = " SELECT " & _
                                                     "		MTI_CH.START_DT, " & _
                                                     "		MTI_CH.END_DT " & _
                                                     "	FROM " & _
                                                     "		MTI_CH " & _
                                                     "			INNER JOIN " & _
                                                     "				MTM_HSP_CNL " & _
                                                     "			ON " & _
                                                     "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
                                                     "				AND " & _
                                                     "				MTM_HSP_CNL.FIXED_CD = " & prmFIXED_CD & " " & _
                                                     "	WHERE " & _
                                                     "		MTI_CH.PATIENT_NO = " & prmPATIENT_NO & _
                                                     "		AND " & _
                                                     "		MTI_CH.HSP_HISTORY_NO = " & prmHSP_HISTORY_NO & _
                                                     "		AND " & _
                                                     "		MTI_CH.CH_NO > " & prmCH_NO & " "

    '開始日が入院日より前の場合
    Public Const sqlIns_MTI_CH_CHK3_PRT As String = " INSERT INTO " & _
                                                    "		MTW_CHK_OBJECT " & _
                                                    " SELECT " & prmHOST_NM & ", " & _
                                                    "		MTI_HSP.PATIENT_NO, " & _
                                                    "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                    "		MTI_CH.CH_NO, " & _
                                                    "		XTI_BASICINFO.PATIENT_NM, " & _
                                                    "		MTI_HSP.BYOREKI_NO, " & _
                                                    "		NULL, " & _
                                                    "		MTI_HSP.DEPT_CD, " & _
                                                    "		MTI_HSP.DOCTOR_CD, " & _
                                                    "		MTI_CH.END_DT, " & _
                                                    "		NULL, NULL, " & _
                                                    prmLASTUPDUSER_CD & ", " & _
                                                    prmLASTUPD_DT & _
                                                    "	FROM " & _
                                                    "		MTI_CH " & _
                                                    "			INNER JOIN " & _
                                                    "				XTI_BASICINFO " & _
                                                    "			ON " & _
                                                    "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_HSP " & _
                                                    "			ON " & _
                                                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                    "	WHERE " & _
                                                    "		MTI_CH.START_DT < MTI_HSP.HSP_DT " & _
                                                    "		{0}"

    '終了日が退院日より後の場合
    Public Const sqlIns_MTI_CH_CHK4_PRT As String = " INSERT INTO " & _
                                                    "		MTW_CHK_OBJECT " & _
                                                    " SELECT " & prmHOST_NM & ", " & _
                                                    "		MTI_HSP.PATIENT_NO, " & _
                                                    "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                    "		MTI_CH.CH_NO, " & _
                                                    "		XTI_BASICINFO.PATIENT_NM, " & _
                                                    "		MTI_HSP.BYOREKI_NO, " & _
                                                    "		NULL, " & _
                                                    "		MTI_HSP.DEPT_CD, " & _
                                                    "		MTI_HSP.DOCTOR_CD, " & _
                                                    "		MTI_CH.END_DT, " & _
                                                    "		NULL, NULL, " & _
                                                    prmLASTUPDUSER_CD & ", " & _
                                                    prmLASTUPD_DT & _
                                                    "	FROM " & _
                                                    "		MTI_CH " & _
                                                    "			INNER JOIN " & _
                                                    "				XTI_BASICINFO " & _
                                                    "			ON " & _
                                                    "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_HSP " & _
                                                    "			ON " & _
                                                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                    "	WHERE " & _
                                                    "		MTI_CH.END_DT > MTI_HSP.OUT_HSP_DT " & _
                                                    "		{0}"

    'ORDER BY顺第1
    Public Const sqlSel_MTI_CH_ORD1 As String = " ORDER BY " & _
                                                "		MTI_CH.CH_NO "

    'ORDER BY顺第2
    Public Const sqlSel_MTI_CH_ORD2 As String = " ORDER BY " & _
                                                "		MTI_CH.CH_NO DESC "

    'MTI_OPE 転棟チェック（手術）
    'PTN1 手術日が入院日の前日より前の場合
    Public Const sqlIns_MTI_OPE_CHK1_PTN1_PRT As String = " INSERT INTO " & _
                                                      "		MTW_CHK_OBJECT " & _
                                                      " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                      "		MTI_HSP.PATIENT_NO, " & _
                                                      "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                      "		MTI_CH.CH_NO, " & _
                                                      "		XTI_BASICINFO.PATIENT_NM, " & _
                                                      "		MTI_HSP.BYOREKI_NO, " & _
                                                      "		NULL, " & _
                                                      "		MTI_HSP.DEPT_CD, " & _
                                                      "		MTI_HSP.DOCTOR_CD, " & _
                                                      "		MTI_CH.END_DT, " & _
                                                      "		NULL, NULL, " & _
                                                      prmLASTUPDUSER_CD & ", " & _
                                                      prmLASTUPD_DT & _
                                                      "	FROM " & _
                                                      "		MTI_CH " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_HSP " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				XTI_BASICINFO " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_OPE " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.CH_NO = MTI_OPE.CH_NO " & _
                                                      "	 WHERE " & _
                                                      "		DATEADD(dd, -1, MTI_HSP.HSP_DT) > MTI_OPE.OPE_DT " & _
                                                      "		{0}"

    'PTN2 手術日が開始日の前日より前の場合
    Public Const sqlIns_MTI_OPE_CHK1_PTN2_PRT As String = " INSERT INTO " & _
                                                      "		MTW_CHK_OBJECT " & _
                                                      " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                      "		MTI_HSP.PATIENT_NO, " & _
                                                      "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                      "		MTI_CH.CH_NO, " & _
                                                      "		XTI_BASICINFO.PATIENT_NM, " & _
                                                      "		MTI_HSP.BYOREKI_NO, " & _
                                                      "		NULL, " & _
                                                      "		MTI_HSP.DEPT_CD, " & _
                                                      "		MTI_HSP.DOCTOR_CD, " & _
                                                      "		MTI_CH.END_DT, " & _
                                                      "		NULL, NULL, " & _
                                                      prmLASTUPDUSER_CD & ", " & _
                                                      prmLASTUPD_DT & _
                                                      "	FROM " & _
                                                      "		MTI_CH " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_HSP " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				XTI_BASICINFO " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_OPE " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.CH_NO = MTI_OPE.CH_NO " & _
                                                      " WHERE " & _
                                                      "		DATEADD(dd, -1, MTI_CH.START_DT) > MTI_OPE.OPE_DT " & _
                                                      "		{0}"
    'MTI_OPE 転棟チェック（手術）
    'PTN1 退院日が手術終了日より前の場合
    Public Const sqlIns_MTI_OPE_CHK2_PTN1_PRT As String = " INSERT INTO " & _
                                                      "		MTW_CHK_OBJECT " & _
                                                      " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                      "		MTI_HSP.PATIENT_NO, " & _
                                                      "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                      "		MTI_CH.CH_NO, " & _
                                                      "		XTI_BASICINFO.PATIENT_NM, " & _
                                                      "		MTI_HSP.BYOREKI_NO, " & _
                                                      "		NULL, " & _
                                                      "		MTI_HSP.DEPT_CD, " & _
                                                      "		MTI_HSP.DOCTOR_CD, " & _
                                                      "		MTI_CH.END_DT, " & _
                                                      "		NULL, NULL, " & _
                                                      prmLASTUPDUSER_CD & ", " & _
                                                      prmLASTUPD_DT & _
                                                      "	FROM " & _
                                                      "		MTI_CH " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_HSP " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				XTI_BASICINFO " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_OPE " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.CH_NO = MTI_OPE.CH_NO " & _
                                                      " WHERE " & _
                                                      "		MTI_HSP.OUT_HSP_DT < MTI_OPE.END_DT " & _
                                                      "		{0}"

    'PTN2 終了日が手術終了日より前の場合
    Public Const sqlIns_MTI_OPE_CHK2_PTN2_PRT As String = " INSERT INTO " & _
                                                      "		MTW_CHK_OBJECT " & _
                                                      " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                      "		MTI_HSP.PATIENT_NO, " & _
                                                      "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                      "		MTI_CH.CH_NO, " & _
                                                      "		XTI_BASICINFO.PATIENT_NM, " & _
                                                      "		MTI_HSP.BYOREKI_NO, " & _
                                                      "		NULL, " & _
                                                      "		MTI_HSP.DEPT_CD, " & _
                                                      "		MTI_HSP.DOCTOR_CD, " & _
                                                      "		MTI_CH.END_DT, " & _
                                                      "		NULL, NULL, " & _
                                                      prmLASTUPDUSER_CD & ", " & _
                                                      prmLASTUPD_DT & _
                                                      "	FROM " & _
                                                      "		MTI_CH " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_HSP " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				XTI_BASICINFO " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_OPE " & _
                                                      "			ON " & _
                                                      "				MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                                                      "				AND " & _
                                                      "				MTI_CH.CH_NO = MTI_OPE.CH_NO " & _
                                                      " WHERE " & _
                                                      "		MTI_CH.END_DT < MTI_OPE.END_DT " & _
                                                      "		{0}"

    'MTI_OPE 転棟チェック（手術）	MTI_OPE
    Public Const sqlSel_MTI_OPE_CHK3_CHK4 As String = " SELECT " & _
                                                      "		MTI_OPE.OPE_DT, " & _
                                                      "		MTI_OPE.END_DT, " & _
                                                      "		MTI_OPE.PRE_OPE_DAYS, " & _
                                                      "		MTI_OPE.AFTER_OPE_DAYS " & _
                                                      "	FROM " & _
                                                      "		MTI_OPE " & _
                                                      "			LEFT JOIN " & _
                                                      "				MTM_OPE_DIV " & _
                                                      "			ON " & _
                                                      "				MTI_OPE.OPE_DIV = MTM_OPE_DIV.OPE_DIV_CD " & _
                                                      "	WHERE " & _
                                                      "		MTI_OPE.PATIENT_NO = " & prmPATIENT_NO & _
                                                      "		AND " & _
                                                      "		MTI_OPE.HSP_HISTORY_NO = " & prmHSP_HISTORY_NO & _
                                                      "		AND " & _
                                                      "		MTI_OPE.CH_NO = " & prmCH_NO & _
                                                      "		AND " & _
                                                      "		MTM_OPE_DIV.FIXED_CD2 IS NOT NULL "

    '	入院期間チェック（病棟移動)		MTI_WARD
    'PTN1 病棟開始日が開始日より前の場合
    Public Const sqlIns_MTI_WARD_CHK1_PRT As String = " INSERT INTO " & _
                                                      "		MTW_CHK_OBJECT " & _
                                                      " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                      "		MTI_HSP.PATIENT_NO, " & _
                                                      "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                      "		MTI_CH.CH_NO, " & _
                                                      "		XTI_BASICINFO.PATIENT_NM, " & _
                                                      "		MTI_HSP.BYOREKI_NO, " & _
                                                      "		NULL, " & _
                                                      "		MTI_HSP.DEPT_CD, " & _
                                                      "		MTI_HSP.DOCTOR_CD, " & _
                                                      "		MTI_CH.END_DT, " & _
                                                      "		NULL, NULL, " & _
                                                      prmLASTUPDUSER_CD & ", " & _
                                                      prmLASTUPD_DT & _
                                                      "	FROM " & _
                                                      "		MTI_WARD " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_HSP " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				XTI_BASICINFO " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_CH " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                                                      "	 WHERE " & _
                                                      "		MTI_WARD.WARD_START_DT < MTI_CH.START_DT " & _
                                                      "		{0}"

    'PTN2 病棟終了日が終了日より後の場合
    Public Const sqlIns_MTI_WARD_CHK2_PRT As String = " INSERT INTO " & _
                                                      "		MTW_CHK_OBJECT " & _
                                                      " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                      "		MTI_HSP.PATIENT_NO, " & _
                                                      "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                      "		MTI_CH.CH_NO, " & _
                                                      "		XTI_BASICINFO.PATIENT_NM, " & _
                                                      "		MTI_HSP.BYOREKI_NO, " & _
                                                      "		NULL, " & _
                                                      "		MTI_HSP.DEPT_CD, " & _
                                                      "		MTI_HSP.DOCTOR_CD, " & _
                                                      "		MTI_CH.END_DT, " & _
                                                      "		NULL, NULL, " & _
                                                      prmLASTUPDUSER_CD & ", " & _
                                                      prmLASTUPD_DT & _
                                                      "	FROM " & _
                                                      "		MTI_WARD " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_HSP " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				XTI_BASICINFO " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_CH " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                                                      "	 WHERE " & _
                                                      "		MTI_WARD.WARD_END_DT > MTI_CH.END_DT " & _
                                                      "		{0}"
    '	入院期間チェック（病棟移動)		MTI_WARD
    Public Const sqlSel_MTI_WARD_CHK3_CHK5 As String = " SELECT " & _
                                                       "		MTI_WARD.WARD_START_DT, " & _
                                                       "		MTI_WARD.WARD_END_DT " & _
                                                       "	FROM " & _
                                                       "		MTI_WARD " & _
                                                       "	WHERE " & _
                                                       "		MTI_WARD.PATIENT_NO = " & prmPATIENT_NO & _
                                                       "		AND " & _
                                                       "		MTI_WARD.HSP_HISTORY_NO = " & prmHSP_HISTORY_NO & _
                                                       "		AND " & _
                                                       "		MTI_WARD.CH_NO = " & prmCH_NO & _
                                                       "	ORDER BY MTI_WARD.WARD_SERIAL_NO "

    'PTN4 開始日が終了日より後の場合
    Public Const sqlIns_MTI_WARD_CHK4_PRT As String = " INSERT INTO " & _
                                                      "		MTW_CHK_OBJECT " & _
                                                      " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                      "		MTI_HSP.PATIENT_NO, " & _
                                                      "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                      "		MTI_CH.CH_NO, " & _
                                                      "		XTI_BASICINFO.PATIENT_NM, " & _
                                                      "		MTI_HSP.BYOREKI_NO, " & _
                                                      "		NULL, " & _
                                                      "		MTI_HSP.DEPT_CD, " & _
                                                      "		MTI_HSP.DOCTOR_CD, " & _
                                                      "		MTI_CH.END_DT, " & _
                                                      "		NULL, NULL, " & _
                                                      prmLASTUPDUSER_CD & ", " & _
                                                      prmLASTUPD_DT & _
                                                      "	FROM " & _
                                                      "		MTI_WARD " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_HSP " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				XTI_BASICINFO " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                      "			INNER JOIN " & _
                                                      "				MTI_CH " & _
                                                      "			ON " & _
                                                      "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                      "				AND " & _
                                                      "				MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                                                      "	 WHERE " & _
                                                      "		MTI_WARD.WARD_START_DT > MTI_WARD.WARD_END_DT " & _
                                                      "		{0}"
    '	完結期間チェック（救急）
    '	MTI_EMERGENCY
    'PTN1 入棟日が開始日より前の場合
    Public Const sqlIns_MTI_EMERGENCY_CHK1_PRT As String = " INSERT INTO " & _
                                                           "		MTW_CHK_OBJECT " & _
                                                           " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                           "		MTI_HSP.PATIENT_NO, " & _
                                                           "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                           "		MTI_CH.CH_NO, " & _
                                                           "		XTI_BASICINFO.PATIENT_NM, " & _
                                                           "		MTI_HSP.BYOREKI_NO, " & _
                                                           "		NULL, " & _
                                                           "		MTI_HSP.DEPT_CD, " & _
                                                           "		MTI_HSP.DOCTOR_CD, " & _
                                                           "		MTI_CH.END_DT, " & _
                                                           "		NULL, NULL, " & _
                                                           prmLASTUPDUSER_CD & ", " & _
                                                           prmLASTUPD_DT & _
                                                           "	FROM " & _
                                                           "		MTI_EMERGENCY " & _
                                                           "			INNER JOIN " & _
                                                           "				MTI_HSP " & _
                                                           "			ON " & _
                                                           "				MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                           "				AND " & _
                                                           "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                           "			INNER JOIN " & _
                                                           "				XTI_BASICINFO " & _
                                                           "			ON " & _
                                                           "				MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                           "			INNER JOIN " & _
                                                           "				MTI_CH " & _
                                                           "			ON " & _
                                                           "				MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                           "				AND " & _
                                                           "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                           "				AND " & _
                                                           "				MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
                                                           "	 WHERE " & _
                                                           "		MTI_EMERGENCY.ENTERING_DT < MTI_CH.START_DT " & _
                                                           "		{0}"

    'PTN2 退棟日が終了日より後の場合
    Public Const sqlIns_MTI_EMERGENCY_CHK2_PRT As String = " INSERT INTO " & _
                                                           "		MTW_CHK_OBJECT " & _
                                                           " SELECT DISTINCT " & prmHOST_NM & ", " & _
                                                           "		MTI_HSP.PATIENT_NO, " & _
                                                           "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                           "		MTI_CH.CH_NO, " & _
                                                           "		XTI_BASICINFO.PATIENT_NM, " & _
                                                           "		MTI_HSP.BYOREKI_NO, " & _
                                                           "		NULL, " & _
                                                           "		MTI_HSP.DEPT_CD, " & _
                                                           "		MTI_HSP.DOCTOR_CD, " & _
                                                           "		MTI_CH.END_DT, " & _
                                                           "		NULL, NULL, " & _
                                                           prmLASTUPDUSER_CD & ", " & _
                                                           prmLASTUPD_DT & _
                                                           "	 FROM " & _
                                                           "		MTI_EMERGENCY " & _
                                                           "			INNER JOIN " & _
                                                           "				MTI_HSP " & _
                                                           "			ON " & _
                                                           "				MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                           "				AND " & _
                                                           "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                           "			INNER JOIN " & _
                                                           "				XTI_BASICINFO " & _
                                                           "			ON " & _
                                                           "				MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                           "			INNER JOIN " & _
                                                           "				MTI_CH " & _
                                                           "			ON " & _
                                                           "				MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                           "				AND  " & _
                                                           "			MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                           "				AND " & _
                                                           "				MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
                                                           "	 WHERE " & _
                                                           "		MTI_EMERGENCY.LEAVING_DT > MTI_CH.END_DT " & _
                                                           "		{0}"

    '	入院期間チェック（集中治療）		MTI_CB
    'PTN1 発生日が開始日より前の場合
    Public Const sqlIns_MTI_CB_CHK1_PRT As String = " INSERT INTO " & _
                                                    "		MTW_CHK_OBJECT " & _
                                                    " SELECT " & prmHOST_NM & ", " & _
                                                    "		MTI_HSP.PATIENT_NO, " & _
                                                    "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                    "		MTI_CH.CH_NO, " & _
                                                    "		XTI_BASICINFO.PATIENT_NM, " & _
                                                    "		MTI_HSP.BYOREKI_NO, " & _
                                                    "		NULL, " & _
                                                    "		MTI_HSP.DEPT_CD, " & _
                                                    "		MTI_HSP.DOCTOR_CD, " & _
                                                    "		MTI_CH.END_DT, " & _
                                                    "		NULL, NULL, " & _
                                                    prmLASTUPDUSER_CD & ", " & _
                                                    prmLASTUPD_DT & _
                                                    "	FROM " & _
                                                    "		MTI_CB " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_HSP " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				XTI_BASICINFO " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_CH " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                                                    "	WHERE " & _
                                                    "		MTI_CB.CB_DT < MTI_CH.START_DT " & _
                                                    "		{0}"

    'PTN3 発生日が入院日より前の場合
    Public Const sqlIns_MTI_CB_CHK3_PRT As String = " INSERT INTO " & _
                                                    "		MTW_CHK_OBJECT " & _
                                                    " SELECT " & prmHOST_NM & ", " & _
                                                    "		MTI_HSP.PATIENT_NO, " & _
                                                    "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                    "		MTI_CH.CH_NO, " & _
                                                    "		XTI_BASICINFO.PATIENT_NM, " & _
                                                    "		MTI_HSP.BYOREKI_NO, " & _
                                                    "		NULL, " & _
                                                    "		MTI_HSP.DEPT_CD, " & _
                                                    "		MTI_HSP.DOCTOR_CD, " & _
                                                    "		MTI_CH.END_DT, " & _
                                                    "		NULL, NULL, " & _
                                                    prmLASTUPDUSER_CD & ", " & _
                                                    prmLASTUPD_DT & _
                                                    "	FROM " & _
                                                    "		MTI_CB " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_HSP " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				XTI_BASICINFO " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_CH " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                                                    "	WHERE " & _
                                                    "		MTI_CB.CB_DT < MTI_HSP.HSP_DT " & _
                                                    "		{0}"

    'PTN2 発生日が終了日より後の場合
    Public Const sqlIns_MTI_CB_CHK2_PRT As String = " INSERT INTO " & _
                                                    "		MTW_CHK_OBJECT " & _
                                                    " SELECT " & prmHOST_NM & ", " & _
                                                    "		MTI_HSP.PATIENT_NO, " & _
                                                    "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                    "		MTI_CH.CH_NO, " & _
                                                    "		XTI_BASICINFO.PATIENT_NM, " & _
                                                    "		MTI_HSP.BYOREKI_NO, " & _
                                                    "		NULL, " & _
                                                    "		MTI_HSP.DEPT_CD, " & _
                                                    "		MTI_HSP.DOCTOR_CD, " & _
                                                    "		MTI_CH.END_DT, " & _
                                                    "		NULL, NULL, " & _
                                                    prmLASTUPDUSER_CD & ", " & _
                                                    prmLASTUPD_DT & _
                                                    "	FROM " & _
                                                    "		MTI_CB " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_HSP " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				XTI_BASICINFO " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_CH " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                                                    "	WHERE " & _
                                                    "		MTI_CB.CB_DT > MTI_CH.END_DT " & _
                                                    "		{0}"

    'PTN4 発生日が退院日より後の場合
    Public Const sqlIns_MTI_CB_CHK4_PRT As String = " INSERT INTO " & _
                                                    "		MTW_CHK_OBJECT " & _
                                                    " SELECT " & prmHOST_NM & ", " & _
                                                    "		MTI_HSP.PATIENT_NO, " & _
                                                    "		MTI_HSP.HSP_HISTORY_NO, " & _
                                                    "		MTI_CH.CH_NO, " & _
                                                    "		XTI_BASICINFO.PATIENT_NM, " & _
                                                    "		MTI_HSP.BYOREKI_NO, " & _
                                                    "		NULL, " & _
                                                    "		MTI_HSP.DEPT_CD, " & _
                                                    "		MTI_HSP.DOCTOR_CD, " & _
                                                    "		MTI_CH.END_DT, " & _
                                                    "		NULL, NULL, " & _
                                                    prmLASTUPDUSER_CD & ", " & _
                                                    prmLASTUPD_DT & _
                                                    "	FROM " & _
                                                    "		MTI_CB " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_HSP " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				XTI_BASICINFO " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                                    "			INNER JOIN " & _
                                                    "				MTI_CH " & _
                                                    "			ON " & _
                                                    "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                                    "				AND " & _
                                                    "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                                                    "	WHERE " & _
                                                    "		MTI_CB.CB_DT > MTI_HSP.OUT_HSP_DT " & _
                                                    "		{0}"
    '		元帳作成
    '		MTI_CH
    Public Const sqlSel_GET_BASE As String = " SELECT " & _
                                             "		MTI_HSP.PATIENT_NO, " & _
                                             "		XTI_BASICINFO.PATIENT_NM, " & _
                                             "		MTI_HSP.HSP_HISTORY_NO, " & _
                                             "		MTI_CH.CH_NO, " & _
                                             "		MTI_HSP.HSP_DT, " & _
                                             "		MTI_HSP.OUT_HSP_DT, " & _
                                             "		MTI_CH.START_DT, " & _
                                             "		MTI_CH.END_DT, " & _
                                             "		MTI_HSP.BYOREKI_NO, " & _
                                             "		MTI_HSP.DEPT_CD, " & _
                                             "		MTI_HSP.DOCTOR_CD " & _
                                             "	FROM " & _
                                             "		MTI_HSP " & _
                                             "			LEFT JOIN " & _
                                             "				XTI_BASICINFO " & _
                                             "			ON " & _
                                             "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                             "			LEFT JOIN " & _
                                             "				MTI_CH " & _
                                             "			ON " & _
                                             "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                             "				AND " & _
                                             "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                             "	{0}"

    'ユーザーID・端末ID毎のデータ削除
    Public Const sqlDel_MTW_CHK_OBJECT As String = " DELETE " & _
                                                   "	FROM " & _
                                                   "		MTW_CHK_OBJECT " & _
                                                   " WHERE " & _
                                                   "		HOST_NM = " & prmHOST_NM

    'ユーザーID・端末ID毎のカウンタ
    Public Const sqlSel_MTW_CHK_OBJECT As String = " SELECT " & _
                                                   "		COUNT(*) AS " & itmCOUNTER & " " & _
                                                   "	FROM " & _
                                                   "		MTW_CHK_OBJECT " & _
                                                   " WHERE " & _
                                                   "		HOST_NM = " & prmHOST_NM

    'ユーザーID・端末ID毎のデータ挿入
    Public Const sqlIns_MTW_CHK_OBJECT As String = " INSERT " & _
                                                   "	INTO " & _
                                                   "		MTW_CHK_OBJECT " & _
                                                   "	VALUES ( " & _
                                                   prmHOST_NM & ", " & _
                                                   prmPATIENT_NO & ", " & _
                                                   prmHSP_HISTORY_NO & ", " & _
                                                   prmCH_NO & ", " & _
                                                   prmPATIENT_NM & ", " & _
                                                   prmBYOREKI_NO & ", " & _
                                                   prmCODE & ", " & _
                                                   prmDEPT_CD & ", " & _
                                                   prmDOCTOR_CD & ", " & _
                                                   prmEND_DT & ", " & _
                                                   prmRECORD_MNGSTATUS_CD & ", " & _
                                                   prmREG_PERSON_CD & ", " & _
                                                   prmLASTUPDUSER_CD & ", " & _
                                                   prmLASTUPD_DT & ") "

End Class
