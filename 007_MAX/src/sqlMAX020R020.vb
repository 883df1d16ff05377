''' <summary>
''' Builds the SQL text for a batch of row-level data checks, each of which copies offending rows
''' into the work table MTW_CHK_OBJECT under the caller's host name. Every public INSERT constant is
''' the private column list in sqlIns_MTI_HSP_CHK followed by a SELECT over MTI_CH joined to MTI_HSP
''' and XTI_BASICINFO, sometimes also to one detail table (MTI_DISEASE, MTI_OPE, MTI_CARE or
''' MTI_TEST) and one lookup table, with a WHERE that keeps the rows breaking a single rule. Each of
''' those statements ends in a {0} slot that the caller fills with extra conditions, or with
''' nothing, before running it. The prm constants name the placeholders to bind,
''' sqlDel_MTW_CHK_CH_OBJECT clears one host's work rows, and sqlSel_MTW_CHK_CH_OBJECT reports how
''' many remain under the column named by itmCOUNTER.
''' </summary>
Friend Class sqlMAX020R020

    '************************************************************************************************
    ' SQL文　定義　　
    '************************************************************************************************

#Region " 宣言部 "

    ''' <summary>
    ''' Target column list shared by every check INSERT: fourteen columns of MTW_CHK_OBJECT, in the
    ''' order each SELECT below must supply its values, because INSERT ... SELECT matches values by
    ''' position, not by name. A check that adds, drops or reorders a SELECT item either fails on a
    ''' count mismatch or writes values into the wrong columns. The public constants join this text
    ''' with &amp; inside Const declarations, so the full statements are fixed at compile time and
    ''' an edit here changes every check at once. The trailing ") " leaves a space before the SELECT
    ''' that follows.
    ''' </summary>
    Private Const sqlIns_MTI_HSP_CHK As String = _
            " INSERT INTO " & _
            "	MTW_CHK_OBJECT" & _
            "(" & _
            "   HOST_NM" & _
            " ,PATIENT_NO" & _
            " ,HSP_HISTORY_NO" & _
            " ,CH_NO" & _
            " ,PATIENT_NM" & _
            " ,BYOREKI_NO" & _
            " ,CODE" & _
            " ,DEPT_CD" & _
            " ,DOCTOR_CD" & _
            " ,END_DT" & _
            " ,RECORD_MNGSTATUS_CD" & _
            " ,REG_PERSON_CD" & _
            " ,LASTUPDUSER_CD" & _
            " ,LASTUPD_DT" & _
            ") "

    ''' <summary>
    ''' Reports MTI_CH rows whose BYOREKI_NO is NULL. The seventh SELECT item, which lands in CODE,
    ''' is BYOREKI_NO again, so every row this check writes has CODE NULL. Both INNER JOINs act as
    ''' filters: an MTI_CH row with no MTI_HSP row for the same PATIENT_NO and HSP_HISTORY_NO, or no
    ''' XTI_BASICINFO row for the patient, is never examined. RECORD_MNGSTATUS_CD is always written
    ''' as NULL, while HOST_NM, LASTUPDUSER_CD and LASTUPD_DT come from bound parameters. The {0}
    ''' slot follows the last condition, so text placed there must start with a connective such as
    ''' AND.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK1_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "	 WHERE " & _
            "		MTI_CH.BYOREKI_NO IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Finds MTI_CH rows whose ZIP_CD has no row in MTM_ADDRESS: the LEFT JOIN keeps every MTI_CH
    ''' row, and the test for NULL on MTM_ADDRESS.ZIP_CD keeps only those that found no partner. A
    ''' NULL ZIP_CD never equals anything, so it is reported as well; a ZIP_CD that is missing from
    ''' MTM_ADDRESS and a NULL ZIP_CD each give one entry, while a ZIP_CD present in MTM_ADDRESS
    ''' gives none. The offending ZIP_CD is copied into CODE. Duplicate ZIP_CD rows in MTM_ADDRESS
    ''' only multiply matched rows, which the WHERE discards, so they never add entries.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK2_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.ZIP_CD " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_ADDRESS " & _
            "			ON " & _
            "				MTI_CH.ZIP_CD = MTM_ADDRESS.ZIP_CD " & _
            "	 WHERE " & _
            "		MTM_ADDRESS.ZIP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Applies the same not-in-lookup test to AREA_CD against MTM_AREA, writing the unmatched or
    ''' NULL AREA_CD into CODE. The SELECT has no DISTINCT, so an MTI_CH row that matches several
    ''' MTI_HSP rows or several XTI_BASICINFO rows is written once per combination. If the join
    ''' columns in MTM_AREA are renamed, both the ON clause and the WHERE must change together,
    ''' since a WHERE that tests a column that is always filled would report nothing.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK3_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.AREA_CD " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_AREA " & _
            "			ON " & _
            "				MTI_CH.AREA_CD = MTM_AREA.AREA_CD " & _
            "	 WHERE " & _
            "		MTM_AREA.AREA_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Reports MTI_CH rows whose DEPT_CD is NULL or absent from MTM_DEPT. DEPT_CD is selected
    ''' twice, once as the CODE value and once for the DEPT_CD column, so both columns of the
    ''' written row hold the same value. For example, an MTI_CH row with a DEPT_CD that MTM_DEPT
    ''' lacks produces one entry carrying that value twice, and a row whose DEPT_CD is found in
    ''' MTM_DEPT produces none.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK4_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_DEPT " & _
            "			ON " & _
            "				MTI_CH.DEPT_CD = MTM_DEPT.DEPT_CD " & _
            "	 WHERE " & _
            "		MTM_DEPT.DEPT_CD IS NULL " & _
            " {0}"

    Public Const sqlIns_MTI_CH_CHK5_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.WARD_CD " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				(SELECT " & _
            "					PATIENT_NO, " & _
            "					HSP_HISTORY_NO, " & _
            "					CH_NO, " & _
            "					WARD_CD " & _
            "				 FROM " & _
            "					MTI_WARD " & _
            "				WHERE " & _
            "					MAIN_WARD_FLG =  @MAIN_WARD_FLG" & _
            "				) AS MTI_WARD " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_WARD.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_WARD.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_WARD.CH_NO " & _
            "	 WHERE " & _
            "		MTI_WARD.WARD_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' ISNULL(MTI_CH.HSP_DAYS, 0) turns a NULL into 0 before the comparison, so NULL, 0 and
    ''' negative values are all reported: 5 passes, while 0, -3 and NULL each give an entry. Without
    ''' the ISNULL, a NULL would compare as unknown and be skipped. The raw HSP_DAYS, which can be
    ''' NULL, is what gets copied into CODE.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK6_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.HSP_DAYS " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "	 WHERE " & _
            "		ISNULL(MTI_CH.HSP_DAYS, 0) <= 0 " & _
            " {0}"

    Public Const sqlIns_MTI_CH_CHK7_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
            "	FROM " & _
            "		MTI_CH " & _
            "			INNER JOIN MTI_HSP " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
            "				AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
            "			INNER JOIN XTI_BASICINFO " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
            "			LEFT JOIN " & _
            "				(SELECT " & _
            "					PATIENT_NO, HSP_HISTORY_NO, CH_NO, DOCTOR_CD " & _
            "				 FROM " & _
            "					MTI_DOCTOR " & _
            "				WHERE " & _
            "					MAIN_DOCTOR_FLG =  @MAIN_DOCTOR_FLG" & _
            "				) AS MTI_DOCTOR " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DOCTOR.PATIENT_NO " & _
            "				AND MTI_CH.HSP_HISTORY_NO = MTI_DOCTOR.HSP_HISTORY_NO " & _
            "				AND MTI_CH.CH_NO = MTI_DOCTOR.CH_NO " & _
            "	 WHERE " & _
            "		( MTI_DOCTOR.DOCTOR_CD IS NULL OR MTI_CH.DOCTOR_CD IS NULL ) " & _
            " {0}"

    ''' <summary>
    ''' Only a NULL START_DT is reported; any non-NULL date passes, whatever its value. CODE
    ''' receives START_DT, so it is NULL on every row written here. Conditions supplied through {0}
    ''' may refer to MTI_CH, MTI_HSP or XTI_BASICINFO by these table names, since all three are in
    ''' scope at that point.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK8_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.START_DT " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "	 WHERE " & _
            "		MTI_CH.START_DT IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Reports START_DAY_AGE when it is NULL, or when it is 0 but XTI_BASICINFO.BIRTH_DT differs
    ''' from MTI_CH.START_DT or START_DT is NULL. A 0 is accepted only when the two dates are equal.
    ''' START_DAY_AGE 0 with equal dates passes, 0 with different dates is reported, and 0 with
    ''' START_DT NULL is reported. If BIRTH_DT is NULL while START_DT is set, the &lt;&gt; test
    ''' yields unknown and START_DT IS NULL is false, so the row is not reported. The {0} slot
    ''' follows the closing parenthesis directly, keeping the OR group intact.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK9_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.START_DAY_AGE " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "	 WHERE " & _
            "		   (MTI_CH.START_DAY_AGE IS NULL" & _
            "		OR (MTI_CH.START_DAY_AGE = 0 AND (XTI_BASICINFO.BIRTH_DT <> MTI_CH.START_DT OR MTI_CH.START_DT IS NULL))) {0}"

    ''' <summary>
    ''' Tests START_CNL_CD against MTM_HSP_CNL. The join pairs columns with different names,
    ''' START_CNL_CD on the MTI_CH side and HSP_CNL_CD on the lookup side, and the WHERE tests the
    ''' lookup side, so an unmatched or NULL START_CNL_CD is reported and copied into CODE. The
    ''' INTRODUCED_CD, INTRODUCED_NM and INTRODUCED_DOCTOR_NM checks further down join the same
    ''' lookup on the same columns.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK10_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.START_CNL_CD " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_HSP_CNL " & _
            "			ON " & _
            "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
            "	 WHERE " & _
            "		MTM_HSP_CNL.HSP_CNL_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Reports MTI_CH rows with no END_DT. END_DT is selected twice, for CODE and for END_DT, so
    ''' both columns of the written row are NULL here. The later END_DAY_AGE check also reports a
    ''' NULL END_DT when END_DAY_AGE is 0, so one MTI_CH row can show up under both checks.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK11_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.END_DT " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "	 WHERE " & _
            "		MTI_CH.END_DT IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Applies the START_DAY_AGE rule to END_DAY_AGE and END_DT. END_DAY_AGE NULL is reported.
    ''' END_DAY_AGE 0 is reported unless BIRTH_DT equals END_DT. Any non-zero END_DAY_AGE, such as
    ''' 12, passes whatever the dates are. With END_DAY_AGE 0 and END_DT NULL, the IS NULL branch
    ''' reports the row, but with BIRTH_DT NULL and END_DT set, the comparison is unknown and the
    ''' row passes. As in the START_DAY_AGE check, {0} follows the closing parenthesis so that
    ''' appended conditions combine with the whole group.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK12_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.END_DAY_AGE " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "	 WHERE " & _
            "			(MTI_CH.END_DAY_AGE IS NULL" & _
            "		OR  (MTI_CH.END_DAY_AGE = 0 AND (XTI_BASICINFO.BIRTH_DT <> MTI_CH.END_DT OR MTI_CH.END_DT IS NULL))) {0}"

    ''' <summary>
    ''' Tests END_CNL_CD against MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD, reporting unmatched or NULL values
    ''' and copying them into CODE. The REFERENCE_CD, REFERENCE_NM and REFERENCE_DOCTOR_NM checks
    ''' later in the class join the same lookup on the same column pair, so a rename in
    ''' MTM_OUT_HSP_CNL affects all of them.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK13_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.END_CNL_CD " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_OUT_HSP_CNL " & _
            "			ON " & _
            "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
            "	 WHERE " & _
            "		MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests END_OUTCOME_CD against MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD and copies the unmatched
    ''' or NULL value into CODE. The MTI_CH checks from BYOREKI_NO through this one all run without
    ''' DISTINCT and put the checked value in CODE, which sets them apart from the detail-table
    ''' checks that follow.
    ''' </summary>
    Public Const sqlIns_MTI_CH_CHK14_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT @HOST_NM" & _
            "	,MTI_CH.PATIENT_NO " & _
            "	,MTI_CH.HSP_HISTORY_NO " & _
            "	,MTI_CH.CH_NO " & _
            "	,XTI_BASICINFO.PATIENT_NM " & _
            "	,MTI_CH.BYOREKI_NO " & _
            "	,MTI_CH.END_OUTCOME_CD " & _
            "	,MTI_CH.DEPT_CD " & _
            "	,MTI_CH.DOCTOR_CD " & _
            "	,MTI_CH.END_DT " & _
            "	,NULL " & _
            "	,MTI_CH.REG_PERSON_CD " & _
            " ,@LASTUPDUSER_CD,@LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_OUT_HSP_OUTCOME " & _
            "			ON " & _
            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
            "	 WHERE " & _
            "		MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD IS NULL " & _
            " {0}"

#End Region

    ''' <summary>
    ''' Shared SELECT DISTINCT projection and base joins for the MTI_DISEASE checks: the same
    ''' fourteen items that the INSERT list expects, with NULL in the CODE position and in
    ''' RECORD_MNGSTATUS_CD. It carries no INSERT prefix, no WHERE and no {0}, so on its own it is a
    ''' plain SELECT over every joined MTI_CH row. The disease checks below repeat this text inline
    ''' instead of concatenating it, so editing it does not change them.
    ''' </summary>
    Private Const sqlSel_MTI_CH_TAB_DISEASE As String = _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO "

    ''' <summary>
    ''' The INNER JOIN to MTI_DISEASE on PATIENT_NO, HSP_HISTORY_NO and CH_NO limits the check to
    ''' MTI_CH rows that have at least one disease row. A row is reported when any of its disease
    ''' rows has both ICD10_CD and ICD9_CD NULL. DISTINCT collapses the result to one entry per
    ''' MTI_CH row and patient name: three disease rows lacking both codes under one MTI_CH row
    ''' still produce a single entry. CODE is NULL, so the written row does not say which disease
    ''' row failed.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK1_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NULL " & _
            "		AND " & _
            "		MTI_DISEASE.ICD9_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Only disease rows that have an ICD10_CD are tested for a missing L_GRP_CD, so rows without
    ''' ICD10_CD are left to the first disease check. A disease row with no codes at all and no
    ''' L_GRP_CD is reported there, not here. If one MTI_CH row has a disease row with L_GRP_CD set
    ''' and another without it, that MTI_CH row is still reported once.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK2_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.L_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Same ICD10_CD-present test, applied to M_GRP_CD. Take an MTI_CH row with two disease rows,
    ''' one with M_GRP_CD set and one with it NULL, both carrying ICD10_CD: it gets one entry. An
    ''' MTI_CH row whose only disease row lacks ICD10_CD gets none from this check, whatever its
    ''' M_GRP_CD holds.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK3_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.M_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Applies the ICD10_CD-present test to S_GRP_CD. Each group-code check runs on its own, so a
    ''' disease row missing L_GRP_CD, M_GRP_CD and S_GRP_CD produces three entries from three
    ''' statements. Those entries are identical, because the written row has no column naming the
    ''' check that produced it.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK4_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.S_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Applies the same ICD10_CD-present test to GRP300_CD, with the same single entry per MTI_CH
    ''' row after DISTINCT. Only an IS NULL test is made, so any stored GRP300_CD value passes,
    ''' without being looked up anywhere.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK5_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.GRP300_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Applies the ICD10_CD-present test to A_GRP_CD. Like the other group checks, it reads only
    ''' MTI_DISEASE and does not look the value up in any other table.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK6_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.A_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Applies the ICD10_CD-present test to B_GRP_CD. The joins and projection match the A_GRP_CD
    ''' and C_GRP_CD checks character for character, so only the final IS NULL line sets them apart.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK7_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.B_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Applies the ICD10_CD-present test to C_GRP_CD. It is the last of the MTI_DISEASE group-code
    ''' checks, each of which keeps the same two-part WHERE: ICD10_CD must be present and the tested
    ''' column absent.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK8_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.C_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' After the INNER JOIN to MTI_DISEASE, each disease row is LEFT JOINed to MTM_DISEASE_DIV on
    ''' DISEASE_DIV = DISEASE_DIV_CD. The WHERE keeps rows that have an ICD10_CD but whose
    ''' DISEASE_DIV found no lookup row, including a NULL DISEASE_DIV. Since the LEFT JOIN follows
    ''' the INNER JOIN, an MTI_CH row with no disease rows is still excluded. DISTINCT then reduces
    ''' several failing disease rows to one entry.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK9_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "			LEFT JOIN " & _
            "				MTM_DISEASE_DIV " & _
            "			ON " & _
            "				MTI_DISEASE.DISEASE_DIV = MTM_DISEASE_DIV.DISEASE_DIV_CD " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTM_DISEASE_DIV.DISEASE_DIV_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests DISEASE_OUTCOME_CD against MTM_DISEASE_OUTCOME, using the same column name on both
    ''' sides, and only for disease rows that have an ICD10_CD. An unmatched or NULL outcome code on
    ''' any qualifying disease row reports its MTI_CH row once.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK10_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "			LEFT JOIN " & _
            "				MTM_DISEASE_OUTCOME " & _
            "			ON " & _
            "				MTI_DISEASE.DISEASE_OUTCOME_CD = MTM_DISEASE_OUTCOME.DISEASE_OUTCOME_CD " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTM_DISEASE_OUTCOME.DISEASE_OUTCOME_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Reports MTI_CH rows having a disease row with an ICD10_CD and no ONSET_DT. The date is only
    ''' tested for NULL; it is not compared with MTI_CH.START_DT or any other date.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK11_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.ONSET_DT IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Same pattern for DIAGNOSIS_DT. No order between DIAGNOSIS_DT and ONSET_DT is enforced; each
    ''' is checked only for presence, in its own statement.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK12_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.DIAGNOSIS_DT IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_DISEASE.END_DT for NULL. The END_DT written to the work table is MTI_CH.END_DT,
    ''' not the disease date being tested, so it can hold a value even though the disease END_DT
    ''' that triggered the entry is empty.
    ''' </summary>
    Public Const sqlIns_MTI_DISEASE_CHK13_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.ICD10_CD IS NOT NULL " & _
            "		AND " & _
            "		MTI_DISEASE.END_DT IS NULL " & _
            " {0}"

    Public Const sqlIns_MTI_DISEASE_CHK14_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.DEATH_DISEASE_FLG = @DEATH_DISEASE_FLG" & _
            "		AND " & _
            "		MTI_DISEASE.DEATH_GRP_CD IS NULL " & _
            " {0}"

    Public Const sqlIns_MTI_DISEASE_CHK15_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_DISEASE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_DISEASE.DEATH_CAUSE_FLG = @DEATH_CAUSE_FLG" & _
            "		AND " & _
            "		MTI_DISEASE.CAUSE_DEATH_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Holds the same text, character for character, as sqlSel_MTI_CH_TAB_DISEASE, kept under a
    ''' separate name. Like that constant, it is a SELECT with no INSERT prefix, WHERE or {0}, and
    ''' the MTI_OPE checks below repeat its text inline instead of building on it.
    ''' </summary>
    Private Const sqlSel_MTI_CH_TAB_OPE As String = _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO "

    ''' <summary>
    ''' The INNER JOIN to MTI_OPE on the three keys limits this check to MTI_CH rows that have
    ''' operation rows. Any operation row with ICD9CM_CD NULL reports its MTI_CH row once after
    ''' DISTINCT. Unlike the disease checks, there is no code-present precondition, so every MTI_OPE
    ''' row is tested.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK1_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.ICD9CM_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Reports a NULL L_GRP_CD on any MTI_OPE row. Since no ICD9CM_CD-present condition guards it,
    ''' an operation row missing both ICD9CM_CD and L_GRP_CD is reported by this check and by the
    ''' ICD9CM_CD check.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK2_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.L_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Same presence test on MTI_OPE.M_GRP_CD. For an MTI_CH row with three operation rows of which
    ''' two lack M_GRP_CD, the join yields two matching rows and DISTINCT leaves one entry.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK3_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.M_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Same presence test on MTI_OPE.DIGS3_GRP_CD. The value is not checked against any lookup
    ''' table, so any non-NULL text passes.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK4_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.DIGS3_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Reports MTI_CH rows having an operation row with no OPE_DT. The date is not compared with
    ''' MTI_CH.START_DT or END_DT.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK5_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.OPE_DT IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.OPE_TIME for NULL. It is independent of OPE_DT, so a row missing both gives
    ''' entries from both checks.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK6_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.OPE_TIME IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.END_DT for NULL. As in the disease END_DT check, the END_DT copied into the
    ''' work table comes from MTI_CH, not from the operation row being tested.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK7_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.END_DT IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.END_TIME for NULL. No order between the start and end values is enforced; each
    ''' is tested only for presence.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK8_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.END_TIME IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.SPT_DISEASE_NM for NULL. Only a NULL is caught, so any stored text passes.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK9_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.SPT_DISEASE_NM IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.OPE_REQUIRED_TIME for NULL. It is not derived from or compared with OPE_TIME
    ''' and END_TIME.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK10_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.OPE_REQUIRED_TIME IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Finds operation rows that have no MTI_OPE_DOCTOR row. The subquery reduces MTI_OPE_DOCTOR to
    ''' distinct (PATIENT_NO, HSP_HISTORY_NO, CH_NO, OPE_SERIAL_NO) keys, so an operation with three
    ''' doctor rows joins once. The LEFT JOIN matches on all four keys, including OPE_SERIAL_NO,
    ''' which ties each operation row to its own doctors. A NULL PATIENT_NO on the joined side
    ''' therefore means the operation has no doctor row at all. For example, an operation with
    ''' serial 2 but doctor rows only for serial 1 is reported.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK11_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				(SELECT DISTINCT " & _
            "					PATIENT_NO, " & _
            "					HSP_HISTORY_NO, " & _
            "					CH_NO, " & _
            "					OPE_SERIAL_NO " & _
            "				 FROM " & _
            "					MTI_OPE_DOCTOR " & _
            "				) AS MTI_OPE_DOCTOR " & _
            "			ON " & _
            "				MTI_OPE.PATIENT_NO = MTI_OPE_DOCTOR.PATIENT_NO " & _
            "				AND " & _
            "				MTI_OPE.HSP_HISTORY_NO = MTI_OPE_DOCTOR.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_OPE.CH_NO = MTI_OPE_DOCTOR.CH_NO " & _
            "				AND " & _
            "				MTI_OPE.OPE_SERIAL_NO = MTI_OPE_DOCTOR.OPE_SERIAL_NO " & _
            "	 WHERE " & _
            "		MTI_OPE_DOCTOR.PATIENT_NO IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Reports PRE_OPE_DAYS that is zero, negative or NULL: 3 passes, while 0, -1 and NULL are each
    ''' reported. The explicit IS NULL branch is needed because NULL &lt;= 0 evaluates to unknown.
    ''' The outer parentheses keep an AND from {0} applied to both branches of the OR.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK12_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		(MTI_OPE.PRE_OPE_DAYS <= 0 " & _
            "		 OR " & _
            "		MTI_OPE.PRE_OPE_DAYS IS NULL) " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.OPE_DIV against MTM_OPE_DIV.OPE_DIV_CD with a LEFT JOIN and a NULL test on the
    ''' lookup key. A missing or NULL OPE_DIV on any operation row reports its MTI_CH row once.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK13_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_OPE_DIV " & _
            "			ON " & _
            "				MTI_OPE.OPE_DIV = MTM_OPE_DIV.OPE_DIV_CD " & _
            "	 WHERE " & _
            "		MTM_OPE_DIV.OPE_DIV_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Looks up ANESTHESIA_DIV1 in MTM_ANESTHESIA.ANESTHESIA_CD. Only this one column of MTI_OPE is
    ''' tested, and a NULL value counts as not found.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK14_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_ANESTHESIA " & _
            "			ON " & _
            "				MTI_OPE.ANESTHESIA_DIV1 = MTM_ANESTHESIA.ANESTHESIA_CD " & _
            "	 WHERE " & _
            "		MTM_ANESTHESIA.ANESTHESIA_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Looks up ASST_DIV1 in MTM_OPE_ASST_DIV.OPE_ASST_DIV_CD. The ASST_DIV2 check uses a different
    ''' lookup table with the same key column name, so a value accepted here can still fail there.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK15_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_OPE_ASST_DIV " & _
            "			ON " & _
            "				MTI_OPE.ASST_DIV1 = MTM_OPE_ASST_DIV.OPE_ASST_DIV_CD " & _
            "	 WHERE " & _
            "		MTM_OPE_ASST_DIV.OPE_ASST_DIV_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Looks up ASST_DIV2 in MTM_OPE_ASST_DIV2, not in MTM_OPE_ASST_DIV. The key column name
    ''' OPE_ASST_DIV_CD is the same in both tables, so the table name is the only difference from
    ''' the ASST_DIV1 check.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK16_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_OPE_ASST_DIV2 " & _
            "			ON " & _
            "				MTI_OPE.ASST_DIV2 = MTM_OPE_ASST_DIV2.OPE_ASST_DIV_CD " & _
            "	 WHERE " & _
            "		MTM_OPE_ASST_DIV2.OPE_ASST_DIV_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Uses the same zero-or-negative-or-NULL rule as PRE_OPE_DAYS, applied to AFTER_OPE_DAYS. The
    ''' explicit OR IS NULL form gives the same result as the ISNULL(..., 0) &lt;= 0 form used for
    ''' HSP_DAYS: NULL, 0 and -2 are reported and 1 passes.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK17_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		(MTI_OPE.AFTER_OPE_DAYS <= 0 " & _
            "		 OR " & _
            "		MTI_OPE.AFTER_OPE_DAYS IS NULL) " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.SCORE_CD for NULL only. Unlike the division codes, it is not looked up in a
    ''' lookup table.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK18_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.SCORE_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.REMARKS1 for NULL. Any operation row of an MTI_CH row lacking it is enough to
    ''' report that MTI_CH row.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK19_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.REMARKS1 IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_OPE.REMARKS2 for NULL. It is independent of the REMARKS1 check, so an operation
    ''' row lacking both produces an entry from each. This is the last of the MTI_OPE checks.
    ''' </summary>
    Public Const sqlIns_MTI_OPE_CHK20_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "		MTI_OPE.REMARKS2 IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Holds the same shared projection and base joins for the MTI_CARE checks, identical in text
    ''' to the disease and operation versions. The care checks below repeat the text inline instead
    ''' of concatenating it.
    ''' </summary>
    Private Const sqlSel_MTI_CH_TAB_CARE As String = _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO "

    ''' <summary>
    ''' The INNER JOIN to MTI_CARE on the three keys limits this check to MTI_CH rows that have care
    ''' rows. Any care row with ICD9CM_CD NULL reports its MTI_CH row once after DISTINCT, with CODE
    ''' left NULL.
    ''' </summary>
    Public Const sqlIns_MTI_CARE_CHK1_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CARE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_CARE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_CARE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_CARE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_CARE.ICD9CM_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_CARE.L_GRP_CD for NULL with no ICD9CM_CD-present guard, so a care row missing both
    ''' codes is reported by this check and by the ICD9CM_CD check.
    ''' </summary>
    Public Const sqlIns_MTI_CARE_CHK2_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CARE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_CARE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_CARE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_CARE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_CARE.L_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_CARE.M_GRP_CD for NULL. Two failing care rows under one MTI_CH row produce one
    ''' entry.
    ''' </summary>
    Public Const sqlIns_MTI_CARE_CHK3_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CARE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_CARE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_CARE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_CARE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_CARE.M_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_CARE.DIGS3_GRP_CD for NULL. There is no lookup, so any non-NULL value passes.
    ''' </summary>
    Public Const sqlIns_MTI_CARE_CHK4_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CARE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_CARE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_CARE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_CARE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_CARE.DIGS3_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_CARE.CARE_DT for NULL. The date is not compared with the MTI_CH dates.
    ''' </summary>
    Public Const sqlIns_MTI_CARE_CHK5_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CARE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_CARE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_CARE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_CARE.CH_NO " & _
            "	 WHERE " & _
            "		MTI_CARE.CARE_DT IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Looks up MTI_CARE.ASST_DIV in MTM_CARE_ASST_DIV.CARE_ASST_DIV_CD through a LEFT JOIN. An
    ''' unmatched or NULL ASST_DIV on any care row reports the MTI_CH row once.
    ''' </summary>
    Public Const sqlIns_MTI_CARE_CHK6_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CARE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_CARE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_CARE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_CARE.CH_NO " & _
            "			LEFT JOIN " & _
            "				MTM_CARE_ASST_DIV " & _
            "			ON " & _
            "				MTI_CARE.ASST_DIV = MTM_CARE_ASST_DIV.CARE_ASST_DIV_CD " & _
            "	 WHERE " & _
            "		MTM_CARE_ASST_DIV.CARE_ASST_DIV_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Looks up MTI_CARE.CARE_DIV in MTM_CARE_DIV.CARE_DIV_CD. It is the last MTI_CARE check and
    ''' follows the same LEFT JOIN and NULL-key test as ASST_DIV.
    ''' </summary>
    Public Const sqlIns_MTI_CARE_CHK7_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CARE " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_CARE.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_CARE.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_CARE.CH_NO " & _
            "			LEFT JOIN " & _
            "				MTM_CARE_DIV " & _
            "			ON " & _
            "				MTI_CARE.CARE_DIV = MTM_CARE_DIV.CARE_DIV_CD " & _
            "	 WHERE " & _
            "		MTM_CARE_DIV.CARE_DIV_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Holds the shared projection and base joins for the MTI_TEST checks, with the same text as
    ''' the other three prefix constants. The test checks below repeat it inline.
    ''' </summary>
    Private Const sqlSel_MTI_CH_TAB_TEST As String = _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO "

    ''' <summary>
    ''' The INNER JOIN to MTI_TEST on the three keys limits this check to MTI_CH rows that have test
    ''' rows. A NULL ICD9CM_CD on any of them reports the MTI_CH row once.
    ''' </summary>
    Public Const sqlIns_MTI_TEST_CHK1_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_TEST " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_TEST.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_TEST.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_TEST.CH_NO " & _
            "	 WHERE " & _
            "		MTI_TEST.ICD9CM_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_TEST.L_GRP_CD for NULL with no guard on ICD9CM_CD, so a row lacking both is
    ''' reported by this check and by the ICD9CM_CD check.
    ''' </summary>
    Public Const sqlIns_MTI_TEST_CHK2_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_TEST " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_TEST.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_TEST.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_TEST.CH_NO " & _
            "	 WHERE " & _
            "		MTI_TEST.L_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_TEST.M_GRP_CD for NULL. Entries are collapsed by DISTINCT to one per MTI_CH row
    ''' and patient name.
    ''' </summary>
    Public Const sqlIns_MTI_TEST_CHK3_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_TEST " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_TEST.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_TEST.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_TEST.CH_NO " & _
            "	 WHERE " & _
            "		MTI_TEST.M_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_TEST.DIGS3_GRP_CD for NULL, without a lookup.
    ''' </summary>
    Public Const sqlIns_MTI_TEST_CHK4_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_TEST " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_TEST.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_TEST.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_TEST.CH_NO " & _
            "	 WHERE " & _
            "		MTI_TEST.DIGS3_GRP_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Tests MTI_TEST.TEST_DT for NULL. The date's value is not compared with anything.
    ''' </summary>
    Public Const sqlIns_MTI_TEST_CHK5_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_TEST " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_TEST.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_TEST.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_TEST.CH_NO " & _
            "	 WHERE " & _
            "		MTI_TEST.TEST_DT IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Looks up MTI_TEST.ASST_DIV in MTM_TEST_ASST_DIV.TEST_ASST_DIV_CD, so an unmatched or NULL
    ''' ASST_DIV is reported. The care and operation assistant checks use their own lookup tables.
    ''' </summary>
    Public Const sqlIns_MTI_TEST_CHK6_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_TEST " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_TEST.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_TEST.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_TEST.CH_NO " & _
            "			LEFT JOIN " & _
            "				MTM_TEST_ASST_DIV " & _
            "			ON " & _
            "				MTI_TEST.ASST_DIV = MTM_TEST_ASST_DIV.TEST_ASST_DIV_CD " & _
            "	 WHERE " & _
            "		MTM_TEST_ASST_DIV.TEST_ASST_DIV_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Looks up MTI_TEST.TEST_DIV in MTM_TEST_DIV.TEST_DIV_CD. It is the last detail-table check,
    ''' and like the rest it leaves CODE NULL.
    ''' </summary>
    Public Const sqlIns_MTI_TEST_CHK7_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		NULL, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "				MTI_TEST " & _
            "			ON " & _
            "				MTI_CH.PATIENT_NO = MTI_TEST.PATIENT_NO " & _
            "				AND " & _
            "				MTI_CH.HSP_HISTORY_NO = MTI_TEST.HSP_HISTORY_NO " & _
            "				AND " & _
            "				MTI_CH.CH_NO = MTI_TEST.CH_NO " & _
            "			LEFT JOIN " & _
            "				MTM_TEST_DIV " & _
            "			ON " & _
            "				MTI_TEST.TEST_DIV = MTM_TEST_DIV.TEST_DIV_CD " & _
            "	 WHERE " & _
            "		MTM_TEST_DIV.TEST_DIV_CD IS NULL " & _
            " {0}"

    '
    '   MTI_HSP_CNLデータチェック
    '
    Public Const sqlIns_MTI_HSP_CNL_CHK1_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		MTI_CH.INTRODUCED_CD, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_HSP_CNL " & _
            "			ON " & _
            "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
            "	 WHERE " & _
            "		MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
            "		AND " & _
            "		MTI_CH.INTRODUCED_CD IS NULL " & _
            " {0}"

    Public Const sqlIns_MTI_HSP_CNL_CHK2_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		MTI_CH.INTRODUCED_NM, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_HSP_CNL " & _
            "			ON " & _
            "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
            "	 WHERE " & _
            "		MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
            "		AND " & _
            "		MTI_CH.INTRODUCED_NM IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Uses the same START_CNL_CD and FIXED_CD3 condition as the INTRODUCED_CD and INTRODUCED_NM
    ''' checks and reports a NULL INTRODUCED_DOCTOR_NM. For example, a qualifying row with
    ''' INTRODUCED_NM set but INTRODUCED_DOCTOR_NM NULL is reported here only. A row whose lookup
    ''' FIXED_CD3 differs from the parameter is not checked at all.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CNL_CHK3_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		MTI_CH.INTRODUCED_DOCTOR_NM, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_HSP_CNL " & _
            "			ON " & _
            "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
            "	 WHERE " & _
            "		MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
            "		AND " & _
            "		MTI_CH.INTRODUCED_DOCTOR_NM IS NULL " & _
            " {0}"

    Public Const sqlIns_MTI_HSP_CNL_CHK4_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		MTI_CH.REFERENCE_CD, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_OUT_HSP_CNL " & _
            "			ON " & _
            "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
            "	 WHERE " & _
            "		MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
            "		AND " & _
            "		MTI_CH.REFERENCE_CD IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Uses the END_CNL_CD and FIXED_CD3 condition from the REFERENCE_CD check and reports a NULL
    ''' REFERENCE_NM, which fills the CODE column as NULL.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CNL_CHK5_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		MTI_CH.REFERENCE_NM, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_OUT_HSP_CNL " & _
            "			ON " & _
            "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
            "	 WHERE " & _
            "		MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
            "		AND " & _
            "		MTI_CH.REFERENCE_NM IS NULL " & _
            " {0}"

    ''' <summary>
    ''' Reports a NULL REFERENCE_DOCTOR_NM under the same END_CNL_CD and FIXED_CD3 condition. As
    ''' with all the check INSERTs, the {0} text is added after the AND chain, so it must start with
    ''' its own connective.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CNL_CHK6_PRT As String = _
            sqlIns_MTI_HSP_CHK & _
            "	SELECT DISTINCT @HOST_NM, " & _
            "		MTI_CH.PATIENT_NO, " & _
            "		MTI_CH.HSP_HISTORY_NO, " & _
            "		MTI_CH.CH_NO, " & _
            "		XTI_BASICINFO.PATIENT_NM, " & _
            "		MTI_CH.BYOREKI_NO, " & _
            "		MTI_CH.REFERENCE_DOCTOR_NM, " & _
            "		MTI_CH.DEPT_CD, " & _
            "		MTI_CH.DOCTOR_CD, " & _
            "		MTI_CH.END_DT, " & _
            "		NULL, " & _
            "		MTI_CH.REG_PERSON_CD, " & _
            "@LASTUPDUSER_CD, @LASTUPD_DT" & _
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
            "			LEFT JOIN " & _
            "				MTM_OUT_HSP_CNL " & _
            "			ON " & _
            "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
            "	 WHERE " & _
            "		MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
            "		AND " & _
            "		MTI_CH.REFERENCE_DOCTOR_NM IS NULL " & _
            " {0}"

    Public Const sqlDel_MTW_CHK_CH_OBJECT As String = _
            " DELETE " & _
            "	FROM " & _
            "		MTW_CHK_OBJECT " & _
            " WHERE " & _
            "		HOST_NM = @HOST_NM"

    ''' <summary>
    ''' Counts the MTW_CHK_OBJECT rows for one host and returns them in a single row under the alias
    ''' COUNTER, which itmCOUNTER names for the reader. COUNT(*) returns 0, not NULL, when nothing
    ''' matches, so a host with no findings reads as zero. The count covers rows from every check
    ''' run since the last delete for that host.
    ''' </summary>
    Public Const sqlSel_MTW_CHK_CH_OBJECT As String = _
            " SELECT " & _
            "		COUNT(*) AS COUNTER " & _
            "	FROM " & _
            "		MTW_CHK_OBJECT " & _
            " WHERE " & _
            "		HOST_NM = @HOST_NM"

#Region " パラメータ定義 "
    Public Const prmMAIN_WARD_FLG As String = "@MAIN_WARD_FLG"
    ''' <summary>
    ''' Names the placeholder compared with MTI_DOCTOR.MAIN_DOCTOR_FLG in the doctor check; only
    ''' that statement contains it.
    ''' </summary>
    Public Const prmMAIN_DOCTOR_FLG As String = "@MAIN_DOCTOR_FLG"
    ''' <summary>
    ''' Names the placeholder compared with FIXED_CD3 in all the checks that join MTM_HSP_CNL or
    ''' MTM_OUT_HSP_CNL on that column, including the unnumbered INTRODUCED_CD check.
    ''' </summary>
    Public Const prmFIXED_CD3 As String = "@FIXED_CD3"
    ''' <summary>
    ''' Names the placeholder that the DEATH_GRP_CD check compares with
    ''' MTI_DISEASE.DEATH_DISEASE_FLG.
    ''' </summary>
    Public Const prmDEATH_DISEASE_FLG As String = "@DEATH_DISEASE_FLG"
    ''' <summary>
    ''' Names the placeholder that the CAUSE_DEATH_GRP_CD check compares with
    ''' MTI_DISEASE.DEATH_CAUSE_FLG.
    ''' </summary>
    Public Const prmDEATH_CAUSE_FLG As String = "@DEATH_CAUSE_FLG"
#End Region

#Region " 項目定義 "
    ''' <summary>
    ''' Names the placeholder used by every check INSERT as the first SELECT item, and by the DELETE
    ''' and the COUNT as their only filter; keeping the same value across them ties a run's rows
    ''' together.
    ''' </summary>
    Public Const prmHOST_NM As String = "@HOST_NM"
    ''' <summary>
    ''' Names the placeholder for the value written into LASTUPDUSER_CD by every check INSERT; the
    ''' DELETE and COUNT statements do not use it.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    ''' <summary>
    ''' Names the placeholder for the value written into LASTUPD_DT by every check INSERT. It is
    ''' used only by those INSERTs.
    ''' </summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
    ''' <summary>
    ''' Column alias returned by sqlSel_MTW_CHK_CH_OBJECT; it must match the AS COUNTER text there
    ''' for a lookup by name to find the count.
    ''' </summary>
    Public Const itmCOUNTER As String = "COUNTER"

#End Region

End Class
