''' <summary>
''' SQL text and parameter and column names for the medical cost totalling screen. Work rows live in
''' MTW_MED_COST_INFO under the host name and are matched to admissions in MTI_HSP and to periods in
''' MTI_CH, then summed into MTI_MED_COST. Those totals are in turn written back to MTI_HSP and
''' MTI_CH.
''' </summary>
Friend NotInheritable Class sqlMAX060F010

    '----------------------------------
    'パラメータ
    '----------------------------------
    Public Const prmSELECTED As String = "@SELECTED"
    ''' <summary>
    ''' Every statement on MTW_MED_COST_INFO filters on this host name, so each workstation works on
    ''' its own rows. Inserts only append, and the totalling insert groups all rows of the host, so
    ''' rows left over from an earlier run under the same name would be summed again.
    ''' </summary>
    Public Const prmHOST_NM As String = "@HOST_NM"
    Public Const prmMED_COST_DATE As String = "@MED_COST_DATE"
    ''' <summary>
    ''' The work-table insert filters on patient only, so all detail rows of the patient are copied,
    ''' not just the ones chosen on screen.
    ''' </summary>
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    ''' <summary>
    ''' SERIAL_NO is the third part of the detail key and is never used alone. The zeroing update
    ''' sets all 45 cost columns of the matched row to 0, not only the five that the list query
    ''' returns, and keeps the row. When the patient's details are next copied to the work table,
    ''' that row still takes part, with zeros. The delete removes the row instead, so it no longer
    ''' reaches the work table at all. Either way, a period whose remaining items are all zero can
    ''' end up as an all-zero total, which the AT0 deletes then remove.
    ''' </summary>
    Public Const prmSERIAL_NO As String = "@SERIAL_NO"
    ''' <summary>
    ''' Written into a work row by sqlUpd_MTW_MED_COST_INFO, which also sets OBJECT_FLG to 1. Work
    ''' rows that never get this update keep OBJECT_FLG 0 or NULL, are removed by
    ''' sqlDel_MTW_MED_COST_INFO, and add to no total.
    ''' </summary>
    Public Const prmHSP_HISTORY_NO As String = "@HSP_HISTORY_NO"
    ''' <summary>
    ''' CH_NO 0 stands for the admission as a whole. sqlSel_MTI_HSP returns 0 AS CH_NO, and the
    ''' MTI_MED_COST statements treat CH_NO 0 rows as admission totals, so a period numbered 0 in
    ''' MTI_CH would be taken for the admission row.
    ''' </summary>
    Public Const prmCH_NO As String = "@CH_NO"
    ''' <summary>
    ''' Stored directly into MTI_HSP or MTI_CH. COST from the sum queries is NULL where CNT is 0.
    ''' </summary>
    Public Const prmTOTAL_MED_COST As String = "@TOTAL_MED_COST"
    ''' <summary>
    ''' Taken from CNT, so it is 0 or 1 per admission or period, not a number of detail items.
    ''' </summary>
    Public Const prmMED_COST_COUNT As String = "@MED_COST_COUNT"
    ''' <summary>
    ''' The inserts into MTI_MED_COST stamp every grouped row with this value and the three below,
    ''' not with values from the detail rows. sqlUpd_MTI_HSP_SUM leaves DATA_CAPTURE_DT unchanged.
    ''' </summary>
    Public Const prmDATA_CAPTURE_DT As String = "@DATA_CAPTURE_DT"
    ''' <summary>
    ''' Bound only in the two inserts into MTI_MED_COST. The totalling runs as delete then insert
    ''' rather than as an update. Each total row written in a run therefore carries this value, and
    ''' whatever registration date the replaced row held is lost. The work-table insert does not use
    ''' this parameter; it copies NEW_REG_DT from the detail row instead.
    ''' </summary>
    Public Const prmNEW_REG_DT As String = "@NEW_REG_DT"
    ''' <summary>
    ''' Bound in the work-table insert, both MTI_MED_COST inserts and all three updates of MTI_HSP
    ''' and MTI_CH, and each command needs it added separately. In sqlUpd_MTI_HSP_SUM the admission
    ''' total is the SUM of TOTAL_MED_COST over all of its MTI_CH rows, and that SUM skips periods
    ''' whose total is NULL. The count becomes 1 once any period has a positive count. For example,
    ''' period counts of 1, 0 and 1 sum to 2 and store 1. Every joined admission is rewritten with
    ''' this user code, even where its figures did not change.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    ''' <summary>
    ''' Like the user code, this appears in every statement here that inserts or updates a row. The
    ''' inserts into MTW_MED_COST_INFO and MTI_MED_COST name no target columns, so each selected
    ''' value lands in the table column at the same position. Adding, dropping or reordering a
    ''' column in either table shifts every later value or makes the insert fail. In the work-table
    ''' insert this value comes last, after the literals 0, 0 and '0'.
    ''' </summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
    ''' <summary>
    ''' Only items whose flag equals this value are returned, ordered by code.
    ''' </summary>
    Public Const prmTOTAL_OBJECT_FLG As String = "@TOTAL_OBJECT_FLG"

    '----------------------------------
    '項目
    '----------------------------------
    Public Const itmSELECTED As String = "SELECTED"
    ''' <summary>
    ''' The list query returns detail rows sorted by patient, then date, then serial. Both joined
    ''' tables have a PATIENT_NO, but the unqualified PATIENT_NO in ORDER BY resolves to this output
    ''' column, as SQL Server resolves select-list names first. The {0} slot in that query sits
    ''' after the joins and before ORDER BY, so the text put there must be empty or a complete WHERE
    ''' clause, and it becomes part of the SQL itself.
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    ''' <summary>
    ''' Comes from XTI_BASICINFO through an INNER JOIN. A detail row whose patient has no
    ''' XTI_BASICINFO row is therefore left out of the list. The work-table insert reads
    ''' MTI_MED_COST_DETAILS alone and still copies that row. If XTI_BASICINFO held two rows for one
    ''' patient, each of that patient's detail rows would be listed twice.
    ''' </summary>
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    ''' <summary>
    ''' A list row supplies all three key values, PATIENT_NO, MED_COST_DATE and SERIAL_NO, that the
    ''' zeroing update and the delete on MTI_MED_COST_DETAILS take as parameters. Within one
    ''' patient, the list is sorted on this column before SERIAL_NO.
    ''' </summary>
    Public Const itmMED_COST_DATE As String = "MED_COST_DATE"
    ''' <summary>
    ''' Last sort key, so rows for the same patient and date appear in serial order. The work-row
    ''' select for one patient uses the same date-then-serial order.
    ''' </summary>
    Public Const itmSERIAL_NO As String = "SERIAL_NO"
    ''' <summary>
    ''' Copied unchanged into each work row by sqlIns_MTW_MED_COST_INFO. No totalling statement
    ''' groups or filters on it, so costs from different departments in the same period are summed
    ''' into one MTI_MED_COST row.
    ''' </summary>
    Public Const itmDEPT_CD As String = "DEPT_CD"
    ''' <summary>
    ''' Looked up in MTM_DEPT through a LEFT JOIN. A detail row whose DEPT_CD is NULL or has no
    ''' master row is still listed, with DEPT_NM NULL, so the reader of this column must handle
    ''' DBNull.
    ''' </summary>
    Public Const itmDEPT_NM As String = "DEPT_NM"
    ''' <summary>
    ''' The list query returns MED_COST01 to MED_COST05, though only the first three have name
    ''' constants here. The totalling statements carry all 45 cost columns from details to work rows
    ''' to MTI_MED_COST. A period's total for a column is SQL SUM over the period's work rows, which
    ''' skips NULL entries. For example, 300, NULL and 200 give 500, and only all-NULL entries give
    ''' NULL.
    ''' </summary>
    Public Const itmMED_COST01 As String = "MED_COST01"
    ''' <summary>
    ''' The AT0 deletes remove a total row only when all 45 columns equal 0. A period total with
    ''' MED_COST02 of 5 and every other column 0 therefore stays in MTI_MED_COST, and so does the
    ''' CH_NO 0 row of its admission, whose MED_COST02 is at least that 5 unless other periods are
    ''' negative.
    ''' </summary>
    Public Const itmMED_COST02 As String = "MED_COST02"
    ''' <summary>
    ''' The sum queries evaluate COST per MTI_CH or MTI_HSP row from its MTI_MED_COST total, not per
    ''' detail. With items 01 and 03 chosen and a period total of MED_COST01 100 and MED_COST03 50,
    ''' COST is 150 and CNT is 1. The admission query does the same against the CH_NO 0 row.
    ''' </summary>
    Public Const itmMED_COST03 As String = "MED_COST03"
    ''' <summary>
    ''' Shown in the list and copied into each work row. No work-row matching, grouping or sum uses
    ''' it, so it has no effect on the totals.
    ''' </summary>
    Public Const itmMNG_NO As String = "MNG_NO"
    ''' <summary>
    ''' CONVERT style 111 returns this as yyyy/mm/dd text, not as a date value.
    ''' </summary>
    Public Const itmDATA_CAPTURE_DT As String = "DATA_CAPTURE_DT"

    '------------------------------------
    '抽出処理　MTI_MED_COST_DETAILS
    '   　　　　XTI_BASICINFO
    '------------------------------------
    Public Const sqlSel_MTI_MED_COST_DETAILS As String = _
    " SELECT @SELECTED AS SELECTED" & _
    "		,MTI_MED_COST_DETAILS.PATIENT_NO " & _
    "		,XTI_BASICINFO.PATIENT_NM " & _
    "		,MTI_MED_COST_DETAILS.MED_COST_DATE " & _
    "		,MTI_MED_COST_DETAILS.SERIAL_NO " & _
    "		,MTI_MED_COST_DETAILS.DEPT_CD " & _
    "		,MTM_DEPT.DEPT_NM " & _
    "		,MTI_MED_COST_DETAILS.MED_COST01 " & _
    "		,MTI_MED_COST_DETAILS.MED_COST02 " & _
    "		,MTI_MED_COST_DETAILS.MED_COST03 " & _
    "		,MTI_MED_COST_DETAILS.MED_COST04 " & _
    "		,MTI_MED_COST_DETAILS.MED_COST05 " & _
    "		,MTI_MED_COST_DETAILS.MNG_NO " & _
    "		,CONVERT(VARCHAR,MTI_MED_COST_DETAILS.DATA_CAPTURE_DT,111) AS DATA_CAPTURE_DT" & _
    "	FROM " & _
    "		MTI_MED_COST_DETAILS " & _
    "			INNER JOIN " & _
    "				XTI_BASICINFO " & _
    "			ON " & _
    "				MTI_MED_COST_DETAILS.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "			LEFT JOIN " & _
    "				MTM_DEPT" & _
    "			ON " & _
    "				MTI_MED_COST_DETAILS.DEPT_CD = MTM_DEPT.DEPT_CD " & _
    "	{0} " & _
    " ORDER BY " & _
    "		 PATIENT_NO " & _
    "		,MED_COST_DATE " & _
    "		,SERIAL_NO "

    '------------------------------------
    '更新処理　MTI_MED_COST_DETAILS
    '------------------------------------
    Public Const sqlUpd_MTI_MED_COST_DETAILS_PRE1 As String = _
    " UPDATE " & _
    "		MTI_MED_COST_DETAILS " & _
    "	SET " & _
    "		MTI_MED_COST_DETAILS.MED_COST01 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST02 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST03 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST04 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST05 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST06 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST07 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST08 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST09 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST10 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST11 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST12 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST13 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST14 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST15 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST16 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST17 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST18 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST19 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST20 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST21 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST22 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST23 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST24 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST25 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST26 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST27 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST28 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST29 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST30 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST31 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST32 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST33 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST34 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST35 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST36 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST37 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST38 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST39 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST40 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST41 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST42 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST43 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST44 = 0, " & _
    "		MTI_MED_COST_DETAILS.MED_COST45 = 0 " & _
    "	WHERE " & _
    "		MTI_MED_COST_DETAILS.PATIENT_NO = @PATIENT_NO AND " & _
    "		MTI_MED_COST_DETAILS.MED_COST_DATE = @MED_COST_DATE AND " & _
    "		MTI_MED_COST_DETAILS.SERIAL_NO = @SERIAL_NO"

    '------------------------------------
    '登録処理　MTW_MED_COST_INFO（MTI_MED_COST_DETAILS分）
    '------------------------------------
    Public Const sqlIns_MTW_MED_COST_INFO As String = _
    " INSERT INTO " & _
    " MTW_MED_COST_INFO " & _
    " SELECT @HOST_NM, " & _
    "		MTI_MED_COST_DETAILS.PATIENT_NO, " & _
    "		MTI_MED_COST_DETAILS.MED_COST_DATE, " & _
    "		MTI_MED_COST_DETAILS.SERIAL_NO, " & _
    "		MTI_MED_COST_DETAILS.DEPT_CD, " & _
    "		MTI_MED_COST_DETAILS.MNG_NO, " & _
    "		MTI_MED_COST_DETAILS.MED_COST01, " & _
    "		MTI_MED_COST_DETAILS.MED_COST02, " & _
    "		MTI_MED_COST_DETAILS.MED_COST03, " & _
    "		MTI_MED_COST_DETAILS.MED_COST04, " & _
    "		MTI_MED_COST_DETAILS.MED_COST05, " & _
    "		MTI_MED_COST_DETAILS.MED_COST06, " & _
    "		MTI_MED_COST_DETAILS.MED_COST07, " & _
    "		MTI_MED_COST_DETAILS.MED_COST08, " & _
    "		MTI_MED_COST_DETAILS.MED_COST09, " & _
    "		MTI_MED_COST_DETAILS.MED_COST10, " & _
    "		MTI_MED_COST_DETAILS.MED_COST11, " & _
    "		MTI_MED_COST_DETAILS.MED_COST12, " & _
    "		MTI_MED_COST_DETAILS.MED_COST13, " & _
    "		MTI_MED_COST_DETAILS.MED_COST14, " & _
    "		MTI_MED_COST_DETAILS.MED_COST15, " & _
    "		MTI_MED_COST_DETAILS.MED_COST16, " & _
    "		MTI_MED_COST_DETAILS.MED_COST17, " & _
    "		MTI_MED_COST_DETAILS.MED_COST18, " & _
    "		MTI_MED_COST_DETAILS.MED_COST19, " & _
    "		MTI_MED_COST_DETAILS.MED_COST20, " & _
    "		MTI_MED_COST_DETAILS.MED_COST21, " & _
    "		MTI_MED_COST_DETAILS.MED_COST22, " & _
    "		MTI_MED_COST_DETAILS.MED_COST23, " & _
    "		MTI_MED_COST_DETAILS.MED_COST24, " & _
    "		MTI_MED_COST_DETAILS.MED_COST25, " & _
    "		MTI_MED_COST_DETAILS.MED_COST26, " & _
    "		MTI_MED_COST_DETAILS.MED_COST27, " & _
    "		MTI_MED_COST_DETAILS.MED_COST28, " & _
    "		MTI_MED_COST_DETAILS.MED_COST29, " & _
    "		MTI_MED_COST_DETAILS.MED_COST30, " & _
    "		MTI_MED_COST_DETAILS.MED_COST31, " & _
    "		MTI_MED_COST_DETAILS.MED_COST32, " & _
    "		MTI_MED_COST_DETAILS.MED_COST33, " & _
    "		MTI_MED_COST_DETAILS.MED_COST34, " & _
    "		MTI_MED_COST_DETAILS.MED_COST35, " & _
    "		MTI_MED_COST_DETAILS.MED_COST36, " & _
    "		MTI_MED_COST_DETAILS.MED_COST37, " & _
    "		MTI_MED_COST_DETAILS.MED_COST38, " & _
    "		MTI_MED_COST_DETAILS.MED_COST39, " & _
    "		MTI_MED_COST_DETAILS.MED_COST40, " & _
    "		MTI_MED_COST_DETAILS.MED_COST41, " & _
    "		MTI_MED_COST_DETAILS.MED_COST42, " & _
    "		MTI_MED_COST_DETAILS.MED_COST43, " & _
    "		MTI_MED_COST_DETAILS.MED_COST44, " & _
    "		MTI_MED_COST_DETAILS.MED_COST45, " & _
    "		MTI_MED_COST_DETAILS.OTHER_DEPT_INFO, " & _
    "		MTI_MED_COST_DETAILS.DATA_CAPTURE_DT, " & _
    "		MTI_MED_COST_DETAILS.NEW_REG_DT, " & _
    "		0, " & _
    "		0,      '0', @LASTUPDUSER_CD, @LASTUPD_DT" & _
    " FROM " & _
    "		MTI_MED_COST_DETAILS " & _
    " WHERE " & _
    "		MTI_MED_COST_DETAILS.PATIENT_NO = @PATIENT_NO"

    '------------------------------------
    '抽出処理　MTI_HSP
    '------------------------------------
    Public Const sqlSel_MTI_HSP As String = _
    " SELECT " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO, " & _
    "		0 AS CH_NO, " & _
    "		MTI_HSP.HSP_DT, " & _
    "		MTI_HSP.OUT_HSP_DT " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "	WHERE " & _
    "		MTI_HSP.PATIENT_NO = @PATIENT_NO" & _
    "	ORDER BY " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO, " & _
    "		MTI_HSP.HSP_DT "


    '------------------------------------
    '抽出処理　MTI_CH
    '------------------------------------
    Public Const sqlSel_MTI_CH As String = _
    " SELECT " & _
    "		MTI_CH.PATIENT_NO, " & _
    "		MTI_CH.HSP_HISTORY_NO, " & _
    "		MTI_CH.CH_NO, " & _
    "		MTI_CH.START_DT, " & _
    "		MTI_CH.END_DT " & _
    "	FROM " & _
    "		MTI_CH " & _
    "	WHERE " & _
    "		MTI_CH.PATIENT_NO = @PATIENT_NO" & _
    "	ORDER BY " & _
    "		MTI_CH.PATIENT_NO, " & _
    "		MTI_CH.HSP_HISTORY_NO, " & _
    "		MTI_CH.CH_NO, " & _
    "		MTI_CH.START_DT "

    '------------------------------------
    '抽出処理　MTW_MED_COST_INFO
    '------------------------------------
    Public Const sqlSel_MTW_MED_COST_INFO As String = _
    " SELECT " & _
    "		MTW_MED_COST_INFO.PATIENT_NO, " & _
    "		MTW_MED_COST_INFO.MED_COST_DATE, " & _
    "		MTW_MED_COST_INFO.SERIAL_NO " & _
    "	FROM " & _
    "		MTW_MED_COST_INFO " & _
    "	WHERE " & _
    "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "	AND " & _
    "		MTW_MED_COST_INFO.PATIENT_NO = @PATIENT_NO" & _
    "	ORDER BY " & _
    "		MTW_MED_COST_INFO.MED_COST_DATE, " & _
    "		MTW_MED_COST_INFO.SERIAL_NO "

    '------------------------------------
    '更新処理　MTW_MED_COST_INFO
    '           ＊MTI_CHの期間テーブルを参照して診療実績の
    '             チャート番号をセットする
    '------------------------------------
    Public Const sqlUpd_MTW_MED_COST_INFO As String = _
    " UPDATE " & _
    "		MTW_MED_COST_INFO " & _
    " SET " & _
    "		MTW_MED_COST_INFO.HSP_HISTORY_NO = @HSP_HISTORY_NO, " & _
    "		MTW_MED_COST_INFO.CH_NO = @CH_NO, " & _
    "		MTW_MED_COST_INFO.OBJECT_FLG = 1 " & _
    "	WHERE " & _
    "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "	AND " & _
    "		MTW_MED_COST_INFO.PATIENT_NO = @PATIENT_NO" & _
    "	AND " & _
    "		MTW_MED_COST_INFO.MED_COST_DATE = @MED_COST_DATE" & _
    "	AND " & _
    "		MTW_MED_COST_INFO.SERIAL_NO = @SERIAL_NO"

    '---------------------------------
    '削除処理　MTW_MED_COST_INFO(対象外レコードの削除)
    '---------------------------------
    Public Const sqlDel_MTW_MED_COST_INFO As String = _
    " DELETE " & _
    " FROM " & _
    "		MTW_MED_COST_INFO " & _
    "	WHERE " & _
    "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "	AND " & _
    "		(MTW_MED_COST_INFO.OBJECT_FLG = 0 " & _
    "	OR " & _
    "		 MTW_MED_COST_INFO.OBJECT_FLG IS NULL) "

    '------------------------------------
    '削除処理　MTI_MED_COST
    '------------------------------------
    Public Const sqlDel_MTI_MED_COST_1 As String = _
    " DELETE " & _
    "	FROM " & _
    "		MTI_MED_COST " & _
    "	WHERE " & _
    "		EXISTS " & _
    "			(SELECT " & _
    "				MTW_MED_COST_INFO.PATIENT_NO, " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
    "			 FROM " & _
    "				MTW_MED_COST_INFO " & _
    "			 WHERE " & _
    "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
    "			 ) " & _
    " AND " & _
    "		MTI_MED_COST.CH_NO = 0 "

    ''' <summary>
    ''' Unlike sqlDel_MTI_MED_COST_1, this also matches CH_NO, so it removes only the total rows
    ''' whose patient, admission and period are about to be inserted again from the work table. Run
    ''' both deletes before sqlIns_MTI_MED_COST_1, or the old totals stay next to the new ones.
    ''' </summary>
    Public Const sqlDel_MTI_MED_COST_2 As String = _
    " DELETE " & _
    "	FROM " & _
    "		MTI_MED_COST " & _
    "	WHERE " & _
    "		EXISTS " & _
    "			(SELECT " & _
    "				MTW_MED_COST_INFO.PATIENT_NO, " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
    "			 FROM " & _
    "				MTW_MED_COST_INFO " & _
    "			 WHERE " & _
    "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.CH_NO = MTI_MED_COST.CH_NO " & _
    "			 ) "

    '------------------------------------
    '登録処理1
    '------------------------------------
    Public Const sqlIns_MTI_MED_COST_1 As String = _
    " INSERT INTO " & _
    " 	MTI_MED_COST " & _
    " SELECT " & _
    "		MTW_MED_COST_INFO.PATIENT_NO, " & _
    "		MTW_MED_COST_INFO.HSP_HISTORY_NO, " & _
    "		MTW_MED_COST_INFO.CH_NO, " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST01), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST02), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST03), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST04), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST05), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST06), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST07), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST08), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST09), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST10), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST11), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST12), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST13), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST14), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST15), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST16), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST17), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST18), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST19), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST20), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST21), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST22), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST23), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST24), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST25), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST26), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST27), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST28), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST29), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST30), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST31), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST32), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST33), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST34), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST35), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST36), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST37), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST38), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST39), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST40), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST41), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST42), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST43), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST44), " & _
    "		SUM(MTW_MED_COST_INFO.MED_COST45), " & _
    "@DATA_CAPTURE_DT, " & _
    "@NEW_REG_DT, " & _
    "@LASTUPDUSER_CD, " & _
    "@LASTUPD_DT" & _
    "	FROM " & _
    "		MTW_MED_COST_INFO " & _
    "	WHERE " & _
    "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "	GROUP BY " & _
    "		MTW_MED_COST_INFO.PATIENT_NO, " & _
    "		MTW_MED_COST_INFO.HSP_HISTORY_NO, " & _
    "		MTW_MED_COST_INFO.CH_NO "

    ''' <summary>
    ''' Rolls every total row of each admission touched on this host into one new CH_NO 0 row,
    ''' including periods not recomputed in this run. It must run after sqlIns_MTI_MED_COST_1, and
    ''' only once sqlDel_MTI_MED_COST_1 has removed the earlier CH_NO 0 row, because CH_NO 0 rows
    ''' are summed here too. For example, periods with MED_COST01 of 300 and 200 give 500, but a
    ''' leftover CH_NO 0 row of 500 would make it 1000.
    ''' </summary>
    Public Const sqlIns_MTI_MED_COST_2 As String = _
    " INSERT INTO " & _
    " 	MTI_MED_COST " & _
    " SELECT " & _
    "		MTI_MED_COST.PATIENT_NO, " & _
    "		MTI_MED_COST.HSP_HISTORY_NO, " & _
    "		0, " & _
    "		SUM(MTI_MED_COST.MED_COST01), " & _
    "		SUM(MTI_MED_COST.MED_COST02), " & _
    "		SUM(MTI_MED_COST.MED_COST03), " & _
    "		SUM(MTI_MED_COST.MED_COST04), " & _
    "		SUM(MTI_MED_COST.MED_COST05), " & _
    "		SUM(MTI_MED_COST.MED_COST06), " & _
    "		SUM(MTI_MED_COST.MED_COST07), " & _
    "		SUM(MTI_MED_COST.MED_COST08), " & _
    "		SUM(MTI_MED_COST.MED_COST09), " & _
    "		SUM(MTI_MED_COST.MED_COST10), " & _
    "		SUM(MTI_MED_COST.MED_COST11), " & _
    "		SUM(MTI_MED_COST.MED_COST12), " & _
    "		SUM(MTI_MED_COST.MED_COST13), " & _
    "		SUM(MTI_MED_COST.MED_COST14), " & _
    "		SUM(MTI_MED_COST.MED_COST15), " & _
    "		SUM(MTI_MED_COST.MED_COST16), " & _
    "		SUM(MTI_MED_COST.MED_COST17), " & _
    "		SUM(MTI_MED_COST.MED_COST18), " & _
    "		SUM(MTI_MED_COST.MED_COST19), " & _
    "		SUM(MTI_MED_COST.MED_COST20), " & _
    "		SUM(MTI_MED_COST.MED_COST21), " & _
    "		SUM(MTI_MED_COST.MED_COST22), " & _
    "		SUM(MTI_MED_COST.MED_COST23), " & _
    "		SUM(MTI_MED_COST.MED_COST24), " & _
    "		SUM(MTI_MED_COST.MED_COST25), " & _
    "		SUM(MTI_MED_COST.MED_COST26), " & _
    "		SUM(MTI_MED_COST.MED_COST27), " & _
    "		SUM(MTI_MED_COST.MED_COST28), " & _
    "		SUM(MTI_MED_COST.MED_COST29), " & _
    "		SUM(MTI_MED_COST.MED_COST30), " & _
    "		SUM(MTI_MED_COST.MED_COST31), " & _
    "		SUM(MTI_MED_COST.MED_COST32), " & _
    "		SUM(MTI_MED_COST.MED_COST33), " & _
    "		SUM(MTI_MED_COST.MED_COST34), " & _
    "		SUM(MTI_MED_COST.MED_COST35), " & _
    "		SUM(MTI_MED_COST.MED_COST36), " & _
    "		SUM(MTI_MED_COST.MED_COST37), " & _
    "		SUM(MTI_MED_COST.MED_COST38), " & _
    "		SUM(MTI_MED_COST.MED_COST39), " & _
    "		SUM(MTI_MED_COST.MED_COST40), " & _
    "		SUM(MTI_MED_COST.MED_COST41), " & _
    "		SUM(MTI_MED_COST.MED_COST42), " & _
    "		SUM(MTI_MED_COST.MED_COST43), " & _
    "		SUM(MTI_MED_COST.MED_COST44), " & _
    "		SUM(MTI_MED_COST.MED_COST45), " & _
    "@DATA_CAPTURE_DT, " & _
    "@NEW_REG_DT, " & _
    "@LASTUPDUSER_CD, " & _
    "@LASTUPD_DT" & _
    "	FROM " & _
    "		MTI_MED_COST " & _
    "	WHERE " & _
    "		EXISTS " & _
    "			(SELECT " & _
    "				MTW_MED_COST_INFO.PATIENT_NO, " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
    "			 FROM " & _
    "				MTW_MED_COST_INFO " & _
    "			 WHERE " & _
    "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
    "			) " & _
    "	GROUP BY " & _
    "		MTI_MED_COST.PATIENT_NO, " & _
    "		MTI_MED_COST.HSP_HISTORY_NO "

    '------------------------------------
    '金額がすべて0の実績の削除
    '------------------------------------
    Public Const sqlDel_MTI_MED_COST_AT0_1 As String = _
    " DELETE " & _
    "	FROM " & _
    "		MTI_MED_COST " & _
    "	WHERE " & _
    "		EXISTS " & _
    "			(SELECT " & _
    "				MTW_MED_COST_INFO.PATIENT_NO, " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
    "			 FROM " & _
    "				MTW_MED_COST_INFO " & _
    "			 WHERE " & _
    "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
    "			 ) " & _
    " AND " & _
    "		MTI_MED_COST.CH_NO = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST01 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST02 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST03 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST04 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST05 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST06 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST07 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST08 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST09 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST10 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST11 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST12 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST13 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST14 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST15 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST16 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST17 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST18 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST19 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST20 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST21 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST22 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST23 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST24 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST25 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST26 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST27 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST28 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST29 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST30 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST31 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST32 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST33 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST34 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST35 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST36 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST37 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST38 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST39 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST40 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST41 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST42 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST43 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST44 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST45 = 0 "

    ''' <summary>
    ''' Removes all-zero totals for exactly the patient, admission and period keys in this host's
    ''' work rows, while the AT0_1 statement covers the CH_NO 0 row of each admission. A NULL in any
    ''' cost column makes its "= 0" test unknown, so such a row is kept. This includes a SUM over
    ''' only NULLs, which yields NULL.
    ''' </summary>
    Public Const sqlDel_MTI_MED_COST_AT0_2 As String = _
    " DELETE " & _
    "	FROM " & _
    "		MTI_MED_COST " & _
    "	WHERE " & _
    "		EXISTS " & _
    "			(SELECT " & _
    "				MTW_MED_COST_INFO.PATIENT_NO, " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO, " & _
    "				MTW_MED_COST_INFO.CH_NO " & _
    "			 FROM " & _
    "				MTW_MED_COST_INFO " & _
    "			 WHERE " & _
    "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
    "			 AND " & _
    "				MTW_MED_COST_INFO.CH_NO = MTI_MED_COST.CH_NO " & _
    "			 ) " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST01 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST02 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST03 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST04 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST05 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST06 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST07 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST08 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST09 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST10 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST11 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST12 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST13 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST14 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST15 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST16 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST17 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST18 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST19 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST20 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST21 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST22 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST23 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST24 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST25 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST26 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST27 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST28 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST29 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST30 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST31 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST32 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST33 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST34 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST35 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST36 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST37 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST38 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST39 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST40 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST41 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST42 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST43 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST44 = 0 " & _
    " AND " & _
    "		MTI_MED_COST.MED_COST45 = 0 "

    '------------------------------------
    '抽出処理　MTM_MED_COST_ITM
    '------------------------------------
    Public Const sqlSel_MTM_MED_COST_ITM As String = _
    " SELECT " & _
    "		MTM_MED_COST_ITM.MED_COST_CD, " & _
    "		MTM_MED_COST_ITM.MED_COST_NM, " & _
    "		MTM_MED_COST_ITM.TOTAL_OBJECT_FLG " & _
    " FROM " & _
    "		MTM_MED_COST_ITM " & _
    "	WHERE " & _
    "		MTM_MED_COST_ITM.TOTAL_OBJECT_FLG = @TOTAL_OBJECT_FLG" & _
    " ORDER BY " & _
    "		MTM_MED_COST_ITM.MED_COST_CD "

    '------------------------------------
    'カスタム集計　MTI_HSP
    '------------------------------------
    Public Const sqlSel_MTI_HSP_SUM_PART1 As String = _
    " SELECT " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO, " & _
    "		0 AS CH_NO, " & _
    "		( "

    ''' <summary>
    ''' The full query is PART1, then a cost expression built from the fragments below, then PART2.
    ''' The LEFT JOIN keeps admissions whose CH_NO 0 total was deleted as all zero. For those, CNT
    ''' is 0 and COST is NULL, since every MTI_MED_COST column is NULL. CNT is 1 or 0 per admission,
    ''' not a count of items.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_SUM_PART2 As String = _
    " ) AS COST, " & _
    "		CASE " & _
    "			WHEN " & _
    "				MTI_MED_COST.PATIENT_NO IS NULL " & _
    "					THEN 0 " & _
    "					ELSE 1 " & _
    "		END AS CNT " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "			LEFT JOIN " & _
    "				MTI_MED_COST " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
    "				AND " & _
    "				MTI_HSP.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
    "				AND " & _
    "				MTI_MED_COST.CH_NO = 0 " & _
    "	WHERE " & _
    "		EXISTS " & _
    "			(SELECT " & _
    "				MTW_MED_COST_INFO.PATIENT_NO, " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
    "			 FROM " & _
    "		 		MTW_MED_COST_INFO " & _
    "			 WHERE " & _
    "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "			 AND " & _
    "		 		MTW_MED_COST_INFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
    "		 	 AND " & _
    "		 		MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
    "		 	) "

    '------------------------------------
    'カスタム集計　MTI_CH
    '------------------------------------
    Public Const sqlSel_MTI_CH_SUM_PART1 As String = _
    " SELECT " & _
    "		MTI_CH.PATIENT_NO, " & _
    "		MTI_CH.HSP_HISTORY_NO, " & _
    "		MTI_CH.CH_NO, " & _
    "		( "

    ''' <summary>
    ''' Same shape as the admission query, one row per period touched on this host. Periods whose
    ''' total row was deleted come back with CNT 0 and a NULL COST, so their MTI_CH figures can be
    ''' rewritten rather than left as before.
    ''' </summary>
    Public Const sqlSel_MTI_CH_SUM_PART2 As String = _
    " ) AS COST, " & _
    "		CASE " & _
    "			WHEN " & _
    "				MTI_MED_COST.PATIENT_NO IS NULL " & _
    "					THEN 0 " & _
    "					ELSE 1 " & _
    "		END AS CNT " & _
    "	FROM " & _
    "		MTI_CH " & _
    "			LEFT JOIN " & _
    "				MTI_MED_COST " & _
    "			ON " & _
    "				MTI_CH.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
    "				AND " & _
    "				MTI_CH.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
    "				AND " & _
    "				MTI_CH.CH_NO = MTI_MED_COST.CH_NO " & _
    "	WHERE " & _
    "		EXISTS " & _
    "			(SELECT " & _
    "				MTW_MED_COST_INFO.PATIENT_NO, " & _
    "				MTW_MED_COST_INFO.HSP_HISTORY_NO, " & _
    "				MTW_MED_COST_INFO.CH_NO " & _
    "			 FROM " & _
    "		 		MTW_MED_COST_INFO " & _
    "			 WHERE " & _
    "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "			 AND " & _
    "		 		MTW_MED_COST_INFO.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "		 	 AND " & _
    "		 		MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "			 AND " & _
    "		 		MTW_MED_COST_INFO.CH_NO = MTI_CH.CH_NO " & _
    "		 	) "

    'カスタム集計パート
    Public Const sqlCND_COST_ZERO As String = " 0 "
    ''' <summary>
    ''' The text placed between LEFT and RIGHT must be a two-digit suffix from 01 to 45 so it names
    ''' an existing column. Joined with PLUS, codes 01 and 03 give " (MTI_MED_COST.MED_COST01)  +
    ''' (MTI_MED_COST.MED_COST03) ". The suffix is spliced into the SQL text, not bound as a
    ''' parameter.
    ''' </summary>
    Public Const sqlCND_COST_LEFT As String = " (MTI_MED_COST.MED_COST"
    ''' <summary>
    ''' Each chosen column is written as LEFT, code, RIGHT, so every term is parenthesised on its
    ''' own. PART1 ends with an open parenthesis and PART2 starts with the matching close, so the
    ''' text between them has to be a complete expression. An empty pair of parentheses is a syntax
    ''' error. sqlCND_COST_ZERO, " 0 ", is a complete expression for that gap and gives ( 0 ) AS
    ''' COST.
    ''' </summary>
    Public Const sqlCND_COST_RIGHT As String = ") "
    ''' <summary>
    ''' Goes only between terms, one fewer than the number of chosen items. The terms are added with
    ''' +, not SUM, so one NULL among them makes COST NULL for that row. For example, 100 + NULL +
    ''' 50 gives NULL, not 150.
    ''' </summary>
    Public Const sqlCND_COST_PLUS As String = " + "
    ''' <summary>
    ''' Same alias text that both PART2 strings place after their closing parenthesis. Either sum
    ''' query therefore returns the computed value under the name COST. It comes next to CNT and to
    ''' the key columns PATIENT_NO, HSP_HISTORY_NO and CH_NO, which the MTI_HSP and MTI_CH updates
    ''' take as parameters.
    ''' </summary>
    Public Const sqlCND_COST As String = " AS COST, "

    '------------------------------------
    '更新処理　MTI_HSP
    '------------------------------------
    Public Const sqlUpd_MTI_HSP As String = _
    " UPDATE " & _
    "		MTI_HSP " & _
    "	SET " & _
    "		MTI_HSP.TOTAL_MED_COST = @TOTAL_MED_COST, " & _
    "		MTI_HSP.MED_COST_COUNT = @MED_COST_COUNT ," & _
    "		MTI_HSP.DATA_CAPTURE_DT = @DATA_CAPTURE_DT, " & _
    "		MTI_HSP.LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
    "		MTI_HSP.LASTUPD_DT = @LASTUPD_DT" & _
    " WHERE " & _
    "		MTI_HSP.PATIENT_NO =  @PATIENT_NO" & _
    "	AND " & _
    "		MTI_HSP.HSP_HISTORY_NO = @HSP_HISTORY_NO"

    '------------------------------------
    '更新処理　MTI_CH
    '------------------------------------
    Public Const sqlUpd_MTI_CH As String = _
    " UPDATE " & _
    "		MTI_CH " & _
    "	SET " & _
    "		MTI_CH.TOTAL_MED_COST = @TOTAL_MED_COST, " & _
    "		MTI_CH.MED_COST_COUNT = @MED_COST_COUNT ," & _
    "		MTI_CH.DATA_CAPTURE_DT = @DATA_CAPTURE_DT, " & _
    "		MTI_CH.LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
    "		MTI_CH.LASTUPD_DT = @LASTUPD_DT" & _
    " WHERE " & _
    "		MTI_CH.PATIENT_NO =  @PATIENT_NO" & _
    "	AND " & _
    "		MTI_CH.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
    "	AND " & _
    "		MTI_CH.CH_NO = @CH_NO"

    '------------------------------------
    '更新処理　MTI_HSP（MTI_CHの集計による更新）
    '------------------------------------
    Public Const sqlUpd_MTI_HSP_SUM As String = _
    " UPDATE " & _
    "		MTI_HSP " & _
    "	SET " & _
    "		MTI_HSP.TOTAL_MED_COST = MTI_CH.TOTAL_MED_COST, " & _
    "		MTI_HSP.MED_COST_COUNT = " & _
    "			CASE " & _
    "				WHEN " & _
    "					MTI_CH.MED_COST_COUNT > 0 " & _
    "						THEN 1 " & _
    "						ELSE 0 " & _
    "			END, " & _
    "		MTI_HSP.LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
    "		MTI_HSP.LASTUPD_DT = @LASTUPD_DT" & _
    "	FROM " & _
    "		MTI_HSP " & _
    "			INNER JOIN " & _
    "				(SELECT " & _
    "					MTI_CH.PATIENT_NO, " & _
    "					MTI_CH.HSP_HISTORY_NO, " & _
    "					SUM(MTI_CH.MED_COST_COUNT) AS MED_COST_COUNT, " & _
    "					SUM(MTI_CH.TOTAL_MED_COST) AS TOTAL_MED_COST " & _
    "				 FROM " & _
    "					MTI_CH " & _
    "				 WHERE " & _
    "					EXISTS " & _
    "						(SELECT " & _
    "							MTW_MED_COST_INFO.PATIENT_NO, " & _
    "							MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
    "						 FROM " & _
    "							MTW_MED_COST_INFO " & _
    "						 WHERE " & _
    "							MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
    "							AND " & _
    " 						MTW_MED_COST_INFO.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "							AND " & _
    " 						MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "						) " & _
    "				 GROUP BY " & _
    "					MTI_CH.PATIENT_NO, " & _
    "					MTI_CH.HSP_HISTORY_NO) AS MTI_CH " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "				AND " & _
    "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO "

    '------------------------------------
    '削除処理　MTW_MED_COST_INFO
    '------------------------------------
    Public Const sqlDel_MTW_MED_COST_INFO_ALL As String = _
    " DELETE " & _
    " FROM " & _
    "		MTW_MED_COST_INFO " & _
    "	WHERE " & _
    "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM"

    '------------------------------------
    '削除処理　MTI_MED_COST_DETAILS
    '------------------------------------
    Public Const sqlDel_MTI_MED_COST_DETAILS As String = _
    " DELETE " & _
    "FROM " & _
    "		MTI_MED_COST_DETAILS " & _
    "	WHERE " & _
    "		MTI_MED_COST_DETAILS.PATIENT_NO = @PATIENT_NO" & _
    "	AND " & _
    "		MTI_MED_COST_DETAILS.MED_COST_DATE = @MED_COST_DATE" & _
    "	AND " & _
    "		MTI_MED_COST_DETAILS.SERIAL_NO = @SERIAL_NO"

End Class
