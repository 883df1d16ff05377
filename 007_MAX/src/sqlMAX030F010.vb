''' <summary>
''' Holds SQL text only and runs nothing itself. The caller completes each {0} with a WHERE, GROUP
''' BY, closing or ORDER BY text, and binds the @ names inside using the prm constants below. The
''' check counts that join XTI_BASICINFO use INNER JOIN, so they never count stays of patients with
''' no master row. The list queries LEFT JOIN it and still return those stays, with a NULL name.
''' </summary>
Friend Class sqlMAX030F010

#Region " パラメータ "
    ''' <summary>
    ''' Shared by queries that test one master flag against different master tables: outcome,
    ''' admission route or discharge route. The value to bind therefore depends on which query runs.
    ''' </summary>
    Public Const prmFIXED_CD As String = "@FIXED_CD"
    ''' <summary>
    ''' Used only by sqlSel_MTI_HSP_CHK3, together with prmFIXED_CD_B. The episode's outcome must
    ''' carry this code, and its admission route must not carry B.
    ''' </summary>
    Public Const prmFIXED_CD_A As String = "@FIXED_CD_A"
    ''' <summary>
    ''' Compared against ISNULL(FIXED_CD, ''), so a route with a NULL FIXED_CD is compared as a
    ''' string rather than dropped by a NULL comparison.
    ''' </summary>
    Public Const prmFIXED_CD_B As String = "@FIXED_CD_B"

    ''' <summary>
    ''' Every parameterised query here takes this together with prmHSP_HISTORY_NO to pick one stay.
    ''' </summary>
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    ''' <summary>
    ''' In sqlSel_MTI_HSP_CHK1 and CHK2 the comparison is strict, so the given stay is excluded and
    ''' only the patient's other stays come back.
    ''' </summary>
    Public Const prmHSP_HISTORY_NO As String = "@HSP_HISTORY_NO"

    ''' <summary>
    ''' Bound only by the per-episode queries. Where it is compared strictly, the given episode is
    ''' excluded.
    ''' </summary>
    Public Const prmCH_NO As String = "@CH_NO"

    'DPC対象疾患.疾患フラグのパラメータ
    Public Const prmHSP_CHANCE_DISEASE_FLG = "@HSP_CHANCE_DISEASE_FLG"
    ''' <summary>
    ''' Bound only by sqlSel_MTI_HSP_CHK5, against MTI_DISEASE.DISEASE_MED_RES_FLG1.
    ''' </summary>
    Public Const prmDISEASE_MED_RES_FLG1 = "@DISEASE_MED_RES_FLG1"
    ''' <summary>
    ''' Bound only by sqlSel_MTI_HSP_CHK6, against MTI_DISEASE.DISEASE_MED_RES_FLG2.
    ''' </summary>
    Public Const prmDISEASE_MED_RES_FLG2 = "@DISEASE_MED_RES_FLG2"


    'MTW_CHK_HSP_OBJECTへの登録用
    Public Const prmHOST_NM As String = "@HOST_NM"
    ''' <summary>
    ''' The twelfth of the thirteen values that sqlIns_MTI_HSP_CHK4_PRT inserts, bound alongside
    ''' prmHOST_NM and prmLASTUPD_DT. That INSERT lists no target columns, so each value lands by
    ''' its position in MTW_CHK_HSP_OBJECT's column order. Three literal NULLs sit just before this
    ''' user code. Adding, removing or reordering a selected value therefore shifts every later
    ''' value into the wrong column.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    ''' <summary>
    ''' Supplied as a parameter rather than taken from the server clock, so the stored time is
    ''' whatever the caller binds.
    ''' </summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

#End Region

#Region " アイテム "

    ''' <summary>
    ''' Every count query aliases its result as COUNTER, so one reader serves all of them. In
    ''' sqlSel_MTI_HSP_CHK4 to CHK6 the derived table has its own COUNTER column, but the outer
    ''' SELECT returns only the outer one.
    ''' </summary>
    Public Const itmCOUNTER As String = "COUNTER"

    ''' <summary>
    ''' The list queries select MTI_HSP.PATIENT_NO without an alias, so it comes back under this
    ''' bare name. These are sqlSel_MTI_HSP_BASE, CHK1, CHK2, CHK7_SUB1, the MTI_CH CHK1_SUB1 and
    ''' CHK2_SUB1 lists, and sqlSel_GET_BASE. The value read here is the same kind of key that
    ''' prmPATIENT_NO binds in the per-stay and per-episode queries. One list row can therefore
    ''' supply the key for those follow-up queries.
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    ''' <summary>
    ''' Compared with &lt; and &gt; in sqlSel_MTI_HSP_CHK1 and CHK2 to find a patient's earlier and
    ''' later stays, so the ordering of these numbers carries meaning.
    ''' </summary>
    Public Const itmHSP_HISTORY_NO As String = "HSP_HISTORY_NO"
    ''' <summary>
    ''' CH_NO orders the episodes within one stay. Queries compare it with &lt; and &gt; to find
    ''' earlier and later episodes, and sort by it.
    ''' </summary>
    Public Const itmCH_NO As String = "CH_NO"
    ''' <summary>
    ''' HSP_DT is the lower bound for episode start and billing dates. sqlSel_MTI_CH_CHK3 and
    ''' sqlSel_MTI_CB_CHK3 count only records dated strictly before it, so a record on the admission
    ''' day passes.
    ''' </summary>
    Public Const itmHSP_DT As String = "HSP_DT"
    ''' <summary>
    ''' OUT_HSP_DT is the upper bound for episode end and billing dates, tested with a strict &gt;,
    ''' so a record on the discharge day passes. A NULL OUT_HSP_DT makes those comparisons unknown,
    ''' and nothing is counted for that stay.
    ''' </summary>
    Public Const itmOUT_HSP_DT As String = "OUT_HSP_DT"
    ''' <summary>
    ''' The episode start from MTI_CH. Ward entry, intensive care entry and billing dates are
    ''' counted only when they fall strictly before it.
    ''' </summary>
    Public Const itmSTART_DT As String = "START_DT"
    ''' <summary>
    ''' Returned both by the MTI_CH queries and by sqlSel_MTI_OPE_CHK3_CHK4, where it is
    ''' MTI_OPE.END_DT. The same item name reads whichever table the query selected.
    ''' </summary>
    Public Const itmEND_DT As String = "END_DT"

    ''' <summary>
    ''' The count queries check OPE_DT against the admission date and against the episode start,
    ''' each moved back one day. With admission on the 10th, an operation on the 9th gives 9 &gt; 9,
    ''' which is false, so it passes; one on the 8th is counted. The end checks compare
    ''' MTI_OPE.END_DT with a strict &lt;, so an operation ending on the discharge day or the
    ''' episode's last day passes.
    ''' </summary>
    Public Const itmOPE_DT As String = "OPE_DT"
    ''' <summary>
    ''' Returned only for operations whose division master row has FIXED_CD2 set. The WHERE on
    ''' MTM_OPE_DIV also drops operations with no division row, even though the join is a LEFT JOIN.
    ''' </summary>
    Public Const itmPRE_OPE_DAYS As String = "PRE_OPE_DAYS"
    ''' <summary>
    ''' Read from the same row as PRE_OPE_DAYS in sqlSel_MTI_OPE_CHK3_CHK4.
    ''' </summary>
    Public Const itmAFTER_OPE_DAYS As String = "AFTER_OPE_DAYS"

    ''' <summary>
    ''' Read from sqlSel_MTI_WARD_CHK3_CHK5, which returns one episode's ward rows in WARD_SERIAL_NO
    ''' order. Adjacent rows can therefore be compared in that order.
    ''' </summary>
    Public Const itmWARD_START_DT As String = "WARD_START_DT"
    ''' <summary>
    ''' A ward row whose start is after its end is also counted separately by sqlSel_MTI_WARD_CHK4.
    ''' </summary>
    Public Const itmWARD_END_DT As String = "WARD_END_DT"

#End Region

#Region "入退院病棟一览.入退院Select処理"

    '入退院(MTI_HSP)のSelect処理（件数取得）
    Public Const sqlSel_MTI_HSP_CNT _
                    = " SELECT " _
                    & "		COUNT(MTI_HSP.PATIENT_NO) AS COUNTER " _
                    & " FROM " _
                    & "		MTI_HSP " _
                    & " {0}"

    '入退院(MTI_HSP),個人基本情報(XTI_BASICINFO)のSelect処理（一覧取得）
    Public Const sqlSel_MTI_HSP_BASE _
                    = " SELECT " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		XTI_BASICINFO.PATIENT_NM, " _
                    & "		MTI_HSP.HSP_HISTORY_NO, " _
                    & "		MTI_HSP.HSP_DT, " _
                    & "		MTI_HSP.OUT_HSP_DT, " _
                    & "		MTI_HSP.BYOREKI_NO, " _
                    & "		MTI_HSP.DEPT_CD, " _
                    & "		MTI_HSP.DOCTOR_CD " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "			LEFT JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & " {0}"

#End Region

#Region "入退院病棟一览.DPC対象疾患チェック"

    'DPC対象疾患チェック
    '     全てが対象外の場合

    '①	入退院(MTI_HSP)のSelect処理（対象一覧取得）
    Public Const sqlSel_MTI_HSP_CHK1 _
                    = " SELECT " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO, " _
                    & "		MTI_HSP.HSP_DT, " _
                    & "		MTI_HSP.OUT_HSP_DT " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "	WHERE " _
                    & "		MTI_HSP.PATIENT_NO = @PATIENT_NO " _
                    & "    AND " _
                    & "		MTI_HSP.HSP_HISTORY_NO < @HSP_HISTORY_NO"

    '②	入退院(MTI_HSP)のSelect処理（対象一覧取得）
    Public Const sqlSel_MTI_HSP_CHK2 _
                    = " SELECT " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO, " _
                    & "		MTI_HSP.HSP_DT, " _
                    & "		MTI_HSP.OUT_HSP_DT " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "	WHERE " _
                    & "		MTI_HSP.PATIENT_NO = @PATIENT_NO " _
                    & "    AND " _
                    & "		MTI_HSP.HSP_HISTORY_NO > @HSP_HISTORY_NO"

    '③	入退院(MTI_HSP),情報病名(MTI_CH),退院結果(MTM_OUT_HSP_OUTCOME),入院経路(MTM_HSP_CNL)のSelect処理（件数取得）
    Public Const sqlSel_MTI_HSP_CHK3 _
                    = " SELECT " _
                    & "		COUNT(TMP.PATIENT_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_HSP.PATIENT_NO, " _
                    & "			MTI_HSP.HSP_HISTORY_NO " _
                    & "		 FROM " _
                    & "			MTI_HSP " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_CH " _
                    & "				ON " _
                    & "					MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					MTM_OUT_HSP_OUTCOME " _
                    & "				ON " _
                    & "					MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                    & "					AND " _
                    & "					MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD_A" _
                    & "				INNER JOIN " _
                    & "					MTM_HSP_CNL " _
                    & "				ON " _
                    & "					MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " _
                    & "					AND " _
                    & "					ISNULL(MTM_HSP_CNL.FIXED_CD, '') <> @FIXED_CD_B" _
                    & "		 {0}"

    '④	入退院(MTI_HSP)のSelect処理（対象一覧取得）
    Public Const sqlSel_MTI_HSP_CHK4 _
                    = " SELECT " _
                    & "		COUNT(TMP.PATIENT_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT " _
                    & "			MTI_HSP.PATIENT_NO, " _
                    & "			COUNT(MTI_HSP.HSP_HISTORY_NO) AS COUNTER " _
                    & "		 FROM " _
                    & "			MTI_HSP " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					(MTI_CH " _
                    & "						INNER JOIN " _
                    & "							MTI_DISEASE " _
                    & "						ON " _
                    & "							MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " _
                    & "							AND " _
                    & "							MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " _
                    & "							AND " _
                    & "							MTI_CH.CH_NO = MTI_DISEASE.CH_NO " _
                    & "							AND " _
                    & "							MTI_DISEASE.HSP_CHANCE_DISEASE_FLG = @HSP_CHANCE_DISEASE_FLG) " _
                    & "				ON " _
                    & "					MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "		 {0}"

    '④	病録No整合チェック（印刷処理）
    'MTW_CHK_HSP_OBJECTへの登録
    Public Const sqlIns_MTI_HSP_CHK4_PRT _
                    = " INSERT INTO " _
                    & "		MTW_CHK_HSP_OBJECT " _
                    & "	SELECT @HOST_NM, " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO, " _
                    & "		MTI_HSP.BYOREKI_NO, " _
                    & "		XTI_BASICINFO.PATIENT_NM, " _
                    & "		MTI_HSP.DEPT_CD, " _
                    & "		MTI_HSP.DOCTOR_CD, " _
                    & "		MTI_HSP.OUT_HSP_DT, " _
                    & "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				(MTI_CH " _
                    & "					INNER JOIN " _
                    & "						MTI_DISEASE " _
                    & "					ON " _
                    & "						MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " _
                    & "						AND " _
                    & "						MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " _
                    & "						AND " _
                    & "						MTI_CH.CH_NO = MTI_DISEASE.CH_NO " _
                    & "						AND " _
                    & "						MTI_DISEASE.HSP_CHANCE_DISEASE_FLG = @HSP_CHANCE_DISEASE_FLG) " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO "

    '⑤	退院時DPC適応のレセ病名がない場合
    Public Const sqlSel_MTI_HSP_CHK5 _
                    = " SELECT " _
                    & "		COUNT(TMP.PATIENT_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT " _
                    & "			MTI_HSP.PATIENT_NO, " _
                    & "			COUNT(MTI_HSP.HSP_HISTORY_NO) AS COUNTER " _
                    & "		 FROM " _
                    & "			MTI_HSP " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					(MTI_CH " _
                    & "						INNER JOIN " _
                    & "							MTI_DISEASE " _
                    & "						ON " _
                    & "							MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " _
                    & "							AND " _
                    & "							MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " _
                    & "							AND " _
                    & "							MTI_CH.CH_NO = MTI_DISEASE.CH_NO " _
                    & "							AND " _
                    & "							MTI_DISEASE.DISEASE_MED_RES_FLG1 = @DISEASE_MED_RES_FLG1) " _
                    & "				ON " _
                    & "					MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "		 {0}"

    '⑥	入院時DPC適応のレセ病名がない場合
    Public Const sqlSel_MTI_HSP_CHK6 _
                    = " SELECT " _
                    & "		COUNT(TMP.PATIENT_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT " _
                    & "			MTI_HSP.PATIENT_NO, " _
                    & "			COUNT(MTI_HSP.HSP_HISTORY_NO) AS COUNTER " _
                    & "		 FROM " _
                    & "			MTI_HSP " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					(MTI_CH " _
                    & "						INNER JOIN " _
                    & "							MTI_DISEASE " _
                    & "						ON " _
                    & "							MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " _
                    & "							AND " _
                    & "							MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " _
                    & "							AND " _
                    & "							MTI_CH.CH_NO = MTI_DISEASE.CH_NO " _
                    & "							AND " _
                    & "							MTI_DISEASE.DISEASE_MED_RES_FLG2 = @DISEASE_MED_RES_FLG2) " _
                    & "				ON " _
                    & "					MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "		 {0}"

    '入退院(MTI_HSP),個人基本情報(XTI_BASICINFO)のSelect処理（一覧取得）
    Public Const sqlSel_MTI_HSP_CHK7_SUB1 _
                    = " SELECT " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO, " _
                    & "		MTI_HSP.BYOREKI_NO, " _
                    & "		XTI_BASICINFO.PATIENT_NM, " _
                    & "		MTI_HSP.DEPT_CD, " _
                    & "		MTI_HSP.DOCTOR_CD, " _
                    & "		MTI_HSP.OUT_HSP_DT " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "			LEFT JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "	{0}"

    ''' <summary>
    ''' Returns the start and end dates of one stay's episodes, lowest CH_NO first, for reading
    ''' through itmSTART_DT and itmEND_DT. The caller binds prmPATIENT_NO, prmHSP_HISTORY_NO and
    ''' prmFIXED_CD. The statement has no {0}, so it needs no formatting. An episode drops out when
    ''' its admission route is one of the MTM_HSP_CNL codes whose FIXED_CD equals the bound value.
    ''' For example, with episodes 1, 2 and 3, where only 2's route carries that flag, the rows for
    ''' 1 and 3 come back. Under NOT IN, a NULL in the subquery's codes returns no rows at all. A
    ''' NULL START_CNL_CD is excluded whenever the subquery finds any code.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_CHK7_SUB2 _
                    = "SELECT START_DT,END_DT" _
                    & "	 FROM MTI_CH" _
                    & "	WHERE PATIENT_NO = @PATIENT_NO" _
                    & "	  AND HSP_HISTORY_NO = @HSP_HISTORY_NO" _
                    & "   AND START_CNL_CD NOT IN ( SELECT HSP_CNL_CD FROM MTM_HSP_CNL WHERE FIXED_CD = @FIXED_CD)" _
                    & "	ORDER BY CH_NO"

#End Region

    '入退院(MTI_HSP)のGroup by & Having 処理
    Public Const sqlSel_MTI_HSP_HAVING _
                    = " GROUP BY " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO " _
                    & "	HAVING COUNT(MTI_HSP.HSP_HISTORY_NO) > 1) AS TMP "

    '入退院(MTI_HSP)のOrder by 処理
    Public Const sqlSel_MTI_HSP_BASE_ORD1 _
                    = " ORDER BY " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO "

    ''' <summary>
    ''' Same as sqlSel_MTI_HSP_BASE_ORD1, except that a patient's stays come highest number first.
    ''' Patients still sort ascending.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_BASE_ORD2 _
                    = " ORDER BY " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO DESC "

#Region "入退院病棟一览.情報[TAB]の生年月日と死亡日チェック"

    '①	入退院(MTI_HSP),情報病名(MTI_CH),死亡(MTI_DEATH)のSelect処理（件数取得）
    Public Const sqlSel_MTI_DEATH_CNT _
                    = " SELECT " _
                    & "		COUNT(DISTINCT MTI_HSP.PATIENT_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				MTM_OUT_HSP_OUTCOME " _
                    & "			ON " _
                    & "				MTI_HSP.OUT_HSP_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                    & "				AND " _
                    & "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                    & "			INNER JOIN " _
                    & "				MTI_DEATH " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = MTI_DEATH.PATIENT_NO " _
                    & "	{0}"

    ''' <summary>
    ''' Counts distinct patients with a stay whose outcome master row, taken from
    ''' MTI_HSP.OUT_HSP_OUTCOME_CD, carries the bound FIXED_CD. The count also needs a death record
    ''' whose date differs from that stay's discharge date. For example, discharge on the 5th with
    ''' death on the 4th is counted, while death on the 5th is not. MTI_DEATH joins on PATIENT_NO
    ''' alone, so one differing death row among several is enough. A NULL date on either side makes
    ''' the &lt;&gt; unknown, so the row is skipped. The stay also needs an MTI_CH row and an
    ''' XTI_BASICINFO row. {0} takes a plain WHERE, since no derived table is open.
    ''' </summary>
    Public Const sqlSel_MTI_DEATH_CHK1 _
                = " SELECT " _
                & "		COUNT(DISTINCT MTI_HSP.PATIENT_NO) AS COUNTER " _
                & "	FROM " _
                & "		MTI_HSP " _
                & "			INNER JOIN " _
                & "				XTI_BASICINFO " _
                & "			ON " _
                & "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                & "			INNER JOIN " _
                & "				MTI_CH " _
                & "			ON " _
                & "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                & "				AND " _
                & "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                & "			INNER JOIN " _
                & "				MTM_OUT_HSP_OUTCOME " _
                & "			ON " _
                & "				MTI_HSP.OUT_HSP_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                & "				AND " _
                & "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD " _
                & "			INNER JOIN " _
                & "				MTI_DEATH " _
                & "			ON " _
                & "				MTI_HSP.PATIENT_NO = MTI_DEATH.PATIENT_NO " _
                & "				AND " _
                & "				MTI_HSP.OUT_HSP_DT <> MTI_DEATH.DEATH_DT " _
                & "	{0}"

#End Region

#Region "入退院病棟一览.チェック１"

    '入退院(MTI_HSP),情報病名(MTI_CH)のSelect処理（件数取得）
    Public Const sqlSel_MTI_CH_CNT _
                    = " SELECT " _
                    & "		COUNT(MTI_CH.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "	{0}"

    '②	入退院(MTI_HSP),情報病名(MTI_CH),入院経路(MTM_HSP_CNL)のSelect処理（一覧取得）
    Public Const sqlSel_MTI_CH_CHK1_SUB1 _
                    = " SELECT " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO, " _
                    & "		MTI_CH.CH_NO, " _
                    & "		MTI_CH.START_DT, " _
                    & "		MTI_CH.END_DT, " _
                    & "		MTI_HSP.BYOREKI_NO, " _
                    & "		XTI_BASICINFO.PATIENT_NM, " _
                    & "		MTI_HSP.DEPT_CD, " _
                    & "		MTI_HSP.DOCTOR_CD " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "			LEFT JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "			LEFT JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTM_HSP_CNL " _
                    & "			ON " _
                    & "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " _
                    & "				AND " _
                    & "				MTM_HSP_CNL.FIXED_CD = @FIXED_CD " _
                    & "	{0}"

    '②	入退院(MTI_HSP),情報病名(MTI_CH)のSelect処理（一覧取得）
    Public Const sqlSel_MTI_CH_CHK1_SUB2 _
                    = " SELECT " _
                    & "		MTI_CH.START_DT, " _
                    & "		MTI_CH.END_DT " _
                    & "	FROM " _
                    & "		MTI_CH " _
                    & "			INNER JOIN " _
                    & "				MTM_OUT_HSP_CNL " _
                    & "			ON " _
                    & "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " _
                    & "				AND " _
                    & "				MTM_OUT_HSP_CNL.FIXED_CD = @FIXED_CD " _
                    & "	WHERE " _
                    & "		MTI_CH.PATIENT_NO = @PATIENT_NO" _
                    & "		AND " _
                    & "		MTI_CH.HSP_HISTORY_NO = @HSP_HISTORY_NO" _
                    & "		AND " _
                    & "		MTI_CH.CH_NO < @CH_NO "

    '入退院(MTI_HSP),情報病名(MTI_CH),退院経路(MTM_OUT_HSP_CNL)のSelect処理（一覧取得）
    Public Const sqlSel_MTI_CH_CHK2_SUB1 _
                    = " SELECT " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		MTI_HSP.HSP_HISTORY_NO, " _
                    & "		MTI_CH.CH_NO, " _
                    & "		MTI_CH.START_DT, " _
                    & "		MTI_CH.END_DT, " _
                    & "		MTI_HSP.BYOREKI_NO, " _
                    & "		XTI_BASICINFO.PATIENT_NM, " _
                    & "		MTI_HSP.DEPT_CD, " _
                    & "		MTI_HSP.DOCTOR_CD " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "			LEFT JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "			LEFT JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTM_OUT_HSP_CNL " _
                    & "			ON " _
                    & "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " _
                    & "				AND " _
                    & "				MTM_OUT_HSP_CNL.FIXED_CD = @FIXED_CD " _
                    & "	{0}"

    Public Const sqlSel_MTI_CH_CHK2_SUB2 _
                    = " SELECT " _
                    & "		MTI_CH.START_DT, " _
                    & "		MTI_CH.END_DT " _
                    & "	FROM " _
                    & "		MTI_CH " _
                    & "			INNER JOIN " _
                    & "				MTM_HSP_CNL " _
                    & "			ON " _
                    & "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " _
                    & "				AND " _
                    & "				MTM_HSP_CNL.FIXED_CD = @FIXED_CD " _
                    & "	WHERE " _
                    & "		MTI_CH.PATIENT_NO = @PATIENT_NO" _
                    & "		AND " _
                    & "		MTI_CH.HSP_HISTORY_NO = @HSP_HISTORY_NO" _
                    & "		AND " _
                    & "		MTI_CH.CH_NO > @CH_NO "

    '③	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH)のSelect処理（件数取得）
    Public Const sqlSel_MTI_CH_CHK3 _
                    = " SELECT " _
                    & "		COUNT(MTI_CH.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_CH " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "	WHERE " _
                    & "		MTI_CH.START_DT < MTI_HSP.HSP_DT " _
                    & "		{0}"

    '④	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH)のSelect処理（件数取得）
    Public Const sqlSel_MTI_CH_CHK4 _
                    = " SELECT " _
                    & "		COUNT(MTI_CH.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_CH " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "	WHERE " _
                    & "		MTI_CH.END_DT > MTI_HSP.OUT_HSP_DT " _
                    & "		{0}"

    '情報病名(Order by処理)
    Public Const sqlSel_MTI_CH_ORD1 _
                    = " ORDER BY " _
                    & "		MTI_CH.CH_NO "

    ''' <summary>
    ''' Descending form of sqlSel_MTI_CH_ORD1; it puts a stay's highest-numbered episode first.
    ''' </summary>
    Public Const sqlSel_MTI_CH_ORD2 _
                    = " ORDER BY " _
                    & "		MTI_CH.CH_NO DESC "

    ''★チェック：【情報】術日が入退院外に存在しないかチェック(チェック内容１,チェック内容２)
    '手術(MTI_OPE)のSelect処理（件数取得)
    Public Const sqlSel_MTI_OPE_CNT _
                    = " SELECT " _
                    & "		COUNT(MTI_OPE.OPE_SERIAL_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_OPE " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_OPE.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_OPE.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_OPE.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_OPE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				AND " _
                    & "				MTI_OPE.CH_NO = MTI_CH.CH_NO " _
                    & "	{0}"

    '①	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),手術(MTI_OPE)のSelect処理（件数取得）
    Public Const sqlSel_MTI_OPE_CHK1_PTN1 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_CH.PATIENT_NO, " _
                    & "			MTI_CH.HSP_HISTORY_NO, " _
                    & "			MTI_CH.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_CH " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_OPE " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_CH.CH_NO = MTI_OPE.CH_NO " _
                    & "		 WHERE " _
                    & "			DATEADD(dd, -1, MTI_HSP.HSP_DT) > MTI_OPE.OPE_DT " _
                    & "			{0}"

    '①	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),手術(MTI_OPE)のSelect処理（件数取得）
    Public Const sqlSel_MTI_OPE_CHK1_PTN2 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_CH.PATIENT_NO, " _
                    & "			MTI_CH.HSP_HISTORY_NO, " _
                    & "			MTI_CH.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_CH " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_OPE " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_CH.CH_NO = MTI_OPE.CH_NO " _
                    & "		 WHERE " _
                    & "			DATEADD(dd, -1, MTI_CH.START_DT) > MTI_OPE.OPE_DT " _
                    & "			{0}"

    '②	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),手術(MTI_OPE)のSelect処理（件数取得）
    Public Const sqlSel_MTI_OPE_CHK2_PTN1 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_CH.PATIENT_NO, " _
                    & "			MTI_CH.HSP_HISTORY_NO, " _
                    & "			MTI_CH.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_CH " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_OPE " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_CH.CH_NO = MTI_OPE.CH_NO " _
                    & "		 WHERE " _
                    & "			MTI_HSP.OUT_HSP_DT < MTI_OPE.END_DT " _
                    & "			{0}"


    '②	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),手術(MTI_OPE)のSelect処理（件数取得）
    Public Const sqlSel_MTI_OPE_CHK2_PTN2 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_CH.PATIENT_NO, " _
                    & "			MTI_CH.HSP_HISTORY_NO, " _
                    & "			MTI_CH.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_CH " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_OPE " _
                    & "				ON " _
                    & "					MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_CH.CH_NO = MTI_OPE.CH_NO " _
                    & "		 WHERE " _
                    & "			MTI_CH.END_DT < MTI_OPE.END_DT " _
                    & "			{0}"

    '③	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),手術(MTI_OPE)のSelect処理（一覧取得）
    '④	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),手術(MTI_OPE)のSelect処理（一覧取得）
    Public Const sqlSel_MTI_OPE_CHK3_CHK4 _
                    = " SELECT " _
                    & "		MTI_OPE.OPE_DT, " _
                    & "		MTI_OPE.END_DT, " _
                    & "		MTI_OPE.PRE_OPE_DAYS, " _
                    & "		MTI_OPE.AFTER_OPE_DAYS " _
                    & "	FROM " _
                    & "		MTI_OPE " _
                    & "			LEFT JOIN " _
                    & "				MTM_OPE_DIV " _
                    & "			ON " _
                    & "				MTI_OPE.OPE_DIV = MTM_OPE_DIV.OPE_DIV_CD " _
                    & "	WHERE " _
                    & "		MTI_OPE.PATIENT_NO = @PATIENT_NO" _
                    & "		AND " _
                    & "		MTI_OPE.HSP_HISTORY_NO = @HSP_HISTORY_NO" _
                    & "		AND " _
                    & "		MTI_OPE.CH_NO = @CH_NO" _
                    & "		AND " _
                    & "		MTM_OPE_DIV.FIXED_CD2 IS NOT NULL "

    ''チェック③及び④においてMTI_OPEの持つ意味を鑑みた場合、
    ''現行処理においてはチェック対象に関係なく条件なしでデータを取得している事になるが、
    ''本当に間違いとなるのは、下記の場合のみなので、そのように変更する。

    ''チェック：【情報】術日が入退院外に存在しないかチェック(チェック内容３,チェック内容４)
    Public Const sqlSel_MTI_WARD_CNT _
                    = " SELECT " _
                    & "		COUNT(MTI_WARD.WARD_SERIAL_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_WARD " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				AND " _
                    & "				MTI_WARD.CH_NO = MTI_CH.CH_NO " _
                    & "	{0}"

    '①	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),病棟(MTI_WARD)のSelect処理（件数取得）
    Public Const sqlSel_MTI_WARD_CHK1 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_WARD.PATIENT_NO, " _
                    & "			MTI_WARD.HSP_HISTORY_NO, " _
                    & "			MTI_WARD.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_WARD " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_CH " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_WARD.CH_NO = MTI_CH.CH_NO " _
                    & "		WHERE " _
                    & "			MTI_WARD.WARD_START_DT < MTI_CH.START_DT " _
                    & "			{0}"


    '②	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),病棟(MTI_WARD)のSelect処理（件数取得）
    Public Const sqlSel_MTI_WARD_CHK2 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_WARD.PATIENT_NO, " _
                    & "			MTI_WARD.HSP_HISTORY_NO, " _
                    & "			MTI_WARD.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_WARD " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_CH " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_WARD.CH_NO = MTI_CH.CH_NO " _
                    & "		 WHERE " _
                    & "			MTI_WARD.WARD_END_DT > MTI_CH.END_DT " _
                    & "			{0}"

    ''③	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),病棟(MTI_WARD)のSelect処理（件数取得）
    ''④	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),病棟(MTI_WARD)のSelect処理（件数取得）
    Public Const sqlSel_MTI_WARD_CHK3_CHK5 _
                    = " SELECT " _
                    & "		MTI_WARD.WARD_START_DT, " _
                    & "		MTI_WARD.WARD_END_DT " _
                    & "	FROM " _
                    & "		MTI_WARD " _
                    & "	WHERE " _
                    & "		MTI_WARD.PATIENT_NO = @PATIENT_NO" _
                    & "		AND " _
                    & "		MTI_WARD.HSP_HISTORY_NO = @HSP_HISTORY_NO" _
                    & "		AND " _
                    & "		MTI_WARD.CH_NO = @CH_NO" _
                    & "	ORDER BY MTI_WARD.WARD_SERIAL_NO "


    ''' <summary>
    ''' Flags a ward row whose start date lies after its own end date; a row starting and ending on
    ''' the same day passes. The count is of distinct episodes, so an episode with several such ward
    ''' rows adds one. A NULL on either date makes the comparison unknown and the row is not
    ''' counted. Ward rows of patients missing from XTI_BASICINFO are never counted.
    ''' </summary>
    Public Const sqlSel_MTI_WARD_CHK4 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_WARD.PATIENT_NO, " _
                    & "			MTI_WARD.HSP_HISTORY_NO, " _
                    & "			MTI_WARD.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_WARD " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_CH " _
                    & "				ON " _
                    & "					MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_WARD.CH_NO = MTI_CH.CH_NO " _
                    & "		 WHERE " _
                    & "			MTI_WARD.WARD_START_DT > MTI_WARD.WARD_END_DT " _
                    & "			{0}"

    'チェック：【情報】救命救急を使っている疾患に病棟が入っているか(チェック内容１,チェック内容２)
    Public Const sqlSel_MTI_EMERGENCY_CNT _
                    = " SELECT " _
                    & "		COUNT(MTI_EMERGENCY.EMERGENCY_SERIAL_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_EMERGENCY " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				AND " _
                    & "				MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " _
                    & "	{0}"

    '①	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),集中治療(MTI_EMERGENCY)のSelect処理（件数取得）
    Public Const sqlSel_MTI_EMERGENCY_CHK1 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_EMERGENCY.PATIENT_NO, " _
                    & "			MTI_EMERGENCY.HSP_HISTORY_NO, " _
                    & "			MTI_EMERGENCY.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_EMERGENCY " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_CH " _
                    & "				ON " _
                    & "					MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND  " _
                    & "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " _
                    & "		 WHERE " _
                    & "			MTI_EMERGENCY.ENTERING_DT < MTI_CH.START_DT " _
                    & "			{0}"

    '②	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),集中治療(MTI_EMERGENCY)のSelect処理（件数取得）
    Public Const sqlSel_MTI_EMERGENCY_CHK2 _
                    = " SELECT " _
                    & "		COUNT(TMP.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		(SELECT DISTINCT " _
                    & "			MTI_EMERGENCY.PATIENT_NO, " _
                    & "			MTI_EMERGENCY.HSP_HISTORY_NO, " _
                    & "			MTI_EMERGENCY.CH_NO " _
                    & "		 FROM " _
                    & "			MTI_EMERGENCY " _
                    & "				INNER JOIN " _
                    & "					MTI_HSP " _
                    & "				ON " _
                    & "					MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "					AND " _
                    & "					MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "				INNER JOIN " _
                    & "					XTI_BASICINFO " _
                    & "				ON " _
                    & "					MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "				INNER JOIN " _
                    & "					MTI_CH " _
                    & "				ON " _
                    & "					MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "					AND  " _
                    & "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "					AND " _
                    & "					MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " _
                    & "		 WHERE " _
                    & "			MTI_EMERGENCY.LEAVING_DT > MTI_CH.END_DT " _
                    & "			{0}"

    ' チェック：【情報】退院時に点数請求された疾患がすでに削除されていないか
    Public Const sqlSel_MTI_CB_CNT _
                    = " SELECT " _
                    & "		COUNT(MTI_CB.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_CB " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				AND " _
                    & "				MTI_CB.CH_NO = MTI_CH.CH_NO " _
                    & "	{0}"

    '①	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),点数記録(MTI_CB)のSelect処理（件数取得）
    Public Const sqlSel_MTI_CB_CHK1 _
                    = " SELECT " _
                    & "		COUNT(MTI_CB.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_CB " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				AND " _
                    & "				MTI_CB.CH_NO = MTI_CH.CH_NO " _
                    & "	WHERE " _
                    & "		MTI_CB.CB_DT < MTI_CH.START_DT " _
                    & "		{0}"

    '②	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),点数記録(MTI_CB)のSelect処理（件数取得）
    Public Const sqlSel_MTI_CB_CHK3 _
                    = " SELECT " _
                    & "		COUNT(MTI_CB.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_CB " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				AND " _
                    & "				MTI_CB.CH_NO = MTI_CH.CH_NO " _
                    & "	WHERE " _
                    & "		MTI_CB.CB_DT < MTI_HSP.HSP_DT " _
                    & "		{0}"

    '②	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),点数記録(MTI_CB)のSelect処理（件数取得）
    Public Const sqlSel_MTI_CB_CHK2 _
                    = " SELECT " _
                    & "		COUNT(MTI_CB.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_CB " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				AND " _
                    & "				MTI_CB.CH_NO = MTI_CH.CH_NO " _
                    & "	WHERE " _
                    & "		MTI_CB.CB_DT > MTI_CH.END_DT " _
                    & "		{0}"

    '②	入退院(MTI_HSP),個人基本情報(XTI_BASICINFO),情報病名(MTI_CH),点数記録(MTI_CB)のSelect処理（件数取得）
    Public Const sqlSel_MTI_CB_CHK4 _
                    = " SELECT " _
                    & "		COUNT(MTI_CB.CH_NO) AS COUNTER " _
                    & "	FROM " _
                    & "		MTI_CB " _
                    & "			INNER JOIN " _
                    & "				MTI_HSP " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                    & "			INNER JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			INNER JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "				AND " _
                    & "				MTI_CB.CH_NO = MTI_CH.CH_NO " _
                    & "	WHERE " _
                    & "		MTI_CB.CB_DT > MTI_HSP.OUT_HSP_DT " _
                    & "		{0}"

#End Region

#Region ""

    ''' <summary>
    ''' Returns one row per episode. A stay without episodes still appears once with the MTI_CH
    ''' columns NULL, and a patient missing from XTI_BASICINFO gives a NULL PATIENT_NM. A WHERE
    ''' condition on MTI_CH placed in {0} drops those episode-less stays.
    ''' </summary>
    Public Const sqlSel_GET_BASE _
                    = " SELECT " _
                    & "		MTI_HSP.PATIENT_NO, " _
                    & "		XTI_BASICINFO.PATIENT_NM, " _
                    & "		MTI_HSP.HSP_HISTORY_NO, " _
                    & "		MTI_CH.CH_NO, " _
                    & "		MTI_HSP.HSP_DT, " _
                    & "		MTI_HSP.OUT_HSP_DT, " _
                    & "		MTI_CH.START_DT, " _
                    & "		MTI_CH.END_DT, " _
                    & "		MTI_HSP.BYOREKI_NO, " _
                    & "		MTI_HSP.DEPT_CD, " _
                    & "		MTI_HSP.DOCTOR_CD " _
                    & "	FROM " _
                    & "		MTI_HSP " _
                    & "			LEFT JOIN " _
                    & "				XTI_BASICINFO " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                    & "			LEFT JOIN " _
                    & "				MTI_CH " _
                    & "			ON " _
                    & "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " _
                    & "				AND " _
                    & "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " _
                    & "	{0}"

#End Region

    ''' <summary>
    ''' Closes the derived table opened by the count queries that read FROM (SELECT ... and end in
    ''' {0}. These are sqlSel_MTI_HSP_CHK3 to CHK6 and the operation, ward and intensive care CHK
    ''' queries. The text put in place of {0} must end with this, or with sqlSel_MTI_HSP_HAVING,
    ''' which carries the same closing. Without it the parenthesis stays open and the statement does
    ''' not parse. sqlSel_MTI_HSP_CHK4 to CHK6 select COUNT next to PATIENT_NO, so they parse only
    ''' when that text also brings a GROUP BY, as sqlSel_MTI_HSP_HAVING does. The outer COUNT counts
    ''' rows of TMP, so it counts distinct keys or groups, not joined rows.
    ''' </summary>
    Public Const sqlSel_ALIAS _
                    = " ) AS TMP "

    Public Const sqlDel_MTW_CHK_OBJECT _
                = " DELETE " _
                & "	FROM " _
                & "		MTW_CHK_OBJECT  WHERE " _
                & "		HOST_NM = " & prmHOST_NM

End Class
