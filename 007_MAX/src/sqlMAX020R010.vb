Friend Class sqlMAX020R010

#Region "定数定義(パラメータ)"
    Public Const prmHSP_FLG As String = "@HSP_FLG"
    Public Const prmMAIN_DPM_FLG As String = "@MAIN_DPM_FLG"
    Public Const prmOUT_HSP_FLG As String = "@OUT_HSP_FLG"
    Public Const prmHSP_CHANCE_DISEASE_FLG As String = "@HSP_CHANCE_DISEASE_FLG"
    Public Const prmDISEASE_MED_RES_FLG1 As String = "@DISEASE_MED_RES_FLG1"
    Public Const prmDISEASE_MED_RES_FLG2 As String = "@DISEASE_MED_RES_FLG2"
    Public Const prmFIXED_CD As String = "@FIXED_CD"
    Public Const prmHOST_NM As String = "@HOST_NM"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
#End Region

#Region "共通項目"
    ''' <summary>
    ''' Column alias returned by sqlSel_MTW_CHK_HSP_OBJECT, for reading the count from the result
    ''' row.
    ''' </summary>
    Public Const itmCOUNTER As String = "COUNTER"
#End Region

#Region "入院データチェック"
    ''' <summary>
    ''' Shared 13-column insert header, so each SELECT appended to it must supply exactly 13 values
    ''' in this order. The ninth value (CODE) carries the field that failed the check.
    ''' </summary>
    Private Const sqlIns_MTI_HSP_CHK As String = _
     " INSERT INTO 	MTW_CHK_HSP_OBJECT(  " & _
     " HOST_NM " & _
     ",PATIENT_NO " & _
     ",HSP_HISTORY_NO " & _
     ",BYOREKI_NO " & _
     ",PATIENT_NM " & _
     ",DEPT_CD " & _
     ",DOCTOR_CD " & _
     ",OUT_HSP_DT " & _
     ",CODE " & _
     ",RECORD_MNGSTATUS_CD " & _
     ",REG_PERSON_CD " & _
     ",LASTUPDUSER_CD " & _
     ",LASTUPD_DT) "

    ''' <summary>
    ''' Check 1 reports admissions with no BYOREKI_NO, so CODE is NULL for every row it inserts.
    ''' Like every check here, it uses an inner join to XTI_BASICINFO, so an admission whose patient
    ''' has no basic-info row is never reported. The {0} follows a complete condition, so any
    ''' substituted text must begin with a connective such as AND.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK1_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT  @HOST_NM" & _
     "	,MTI_HSP.PATIENT_NO " & _
     "	,MTI_HSP.HSP_HISTORY_NO " & _
     "	,MTI_HSP.BYOREKI_NO " & _
     "	,XTI_BASICINFO.PATIENT_NM " & _
     "	,MTI_HSP.DEPT_CD " & _
     "	,MTI_HSP.DOCTOR_CD " & _
     "	,MTI_HSP.OUT_HSP_DT " & _
     "	,MTI_HSP.BYOREKI_NO " & _
     "	,NULL " & _
     " " & _
     ",NULL " & _
     " " & _
     ",@LASTUPDUSER_CD " & _
     ",@LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "	 WHERE " & _
     "		MTI_HSP.BYOREKI_NO IS NULL  {0}"

    ''' <summary>
    ''' Header for the count-based MTI_CH checks, which is deliberately left open at the LEFT JOIN's
    ''' ON clause. Each CHK constant appends one "AND flag = parameter" term before the footer.
    ''' Keeping the flag test in ON rather than WHERE lets admissions with no matching MTI_CH row
    ''' survive with NULL MTI_CH columns, so the later COUNT sees zero instead of the admission
    ''' vanishing.
    ''' </summary>
    Private Const sqlIns_MTI_HSP_H As String = _
     " INSERT INTO 	MTW_CHK_HSP_OBJECT(  " & _
     " HOST_NM " & _
     ",PATIENT_NO " & _
     ",HSP_HISTORY_NO " & _
     ",BYOREKI_NO " & _
     ",PATIENT_NM " & _
     ",DEPT_CD " & _
     ",DOCTOR_CD " & _
     ",OUT_HSP_DT " & _
     ",CODE " & _
     ",RECORD_MNGSTATUS_CD " & _
     ",REG_PERSON_CD " & _
     ",LASTUPDUSER_CD " & _
     ",LASTUPD_DT) " & _
     " SELECT " & _
     "@HOST_NM" & _
     "	,MTI_HSP.PATIENT_NO " & _
     "	,MTI_HSP.HSP_HISTORY_NO " & _
     "	,MTI_HSP.BYOREKI_NO " & _
     "	,XTI_BASICINFO.PATIENT_NM " & _
     "	,MTI_HSP.DEPT_CD " & _
     "	,MTI_HSP.DOCTOR_CD " & _
     "	,MTI_HSP.OUT_HSP_DT " & _
     "	,NULL AS CODE " & _
     "	,NULL AS RECORD_MNGSTATUS_CD " & _
     "	,NULL AS REG_PERSON_CD " & _
     " " & _
     ",@LASTUPDUSER_CD " & _
     ",@LASTUPD_DT" & _
     " FROM " & _
     "	(SELECT" & _
     "	 MTI_HSP.PATIENT_NO" & _
     "	,MTI_HSP.HSP_HISTORY_NO" & _
     "	 FROM MTI_HSP " & _
     "	INNER JOIN XTI_BASICINFO " & _
     "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
     "	 LEFT JOIN MTI_CH" & _
     "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
     "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO"
    ''' <summary>
    ''' The footer closes the grouped derived table TMP, which yields only PATIENT_NO and
    ''' HSP_HISTORY_NO. TMP is then joined back to MTI_HSP and XTI_BASICINFO to fetch the display
    ''' columns. HAVING keeps counts of 0 or above 1, so exactly one matching row is required. For
    ''' example, two MTI_CH rows whose flag equals the parameter give a count of 2 and the admission
    ''' is reported, while one matching row and one non-matching row give 1 and it is not. The {0}
    ''' filters admissions before grouping.
    ''' </summary>
    Private Const sqlIns_MTI_HSP_F As String = " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" & _
     " GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO" & _
     " HAVING COUNT(MTI_CH.PATIENT_NO) = 0" & _
     " OR COUNT(MTI_CH.PATIENT_NO) > 1) AS TMP " & _
     "	INNER JOIN XTI_BASICINFO " & _
     "					 ON TMP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
     "	INNER JOIN MTI_HSP" & _
     "					 ON TMP.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
     "					AND TMP.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO"


    Public Const sqlIns_MTI_HSP_CHK2_PRT As String = sqlIns_MTI_HSP_H & _
     "					AND @HSP_FLG		= MTI_CH.HSP_FLG" & _
     sqlIns_MTI_HSP_F

    Public Const sqlIns_MTI_HSP_CHK3_PRT As String = sqlIns_MTI_HSP_H & _
     "					AND @MAIN_DPM_FLG	= MTI_CH.MAIN_DPM_FLG" & _
     sqlIns_MTI_HSP_F

    Public Const sqlIns_MTI_HSP_CHK4_PRT As String = sqlIns_MTI_HSP_H & _
     "					AND @OUT_HSP_FLG	= MTI_CH.OUT_HSP_FLG" & _
     sqlIns_MTI_HSP_F

    ''' <summary>
    ''' Check 5 uses a LEFT JOIN and IS NULL test to report admissions whose DEPT_CD has no MTM_DEPT
    ''' row. A NULL DEPT_CD never matches the join, so it is reported too.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK5_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.DEPT_CD, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "			LEFT JOIN " & _
     "				MTM_DEPT " & _
     "			ON " & _
     "				MTI_HSP.DEPT_CD = MTM_DEPT.DEPT_CD " & _
     "	WHERE " & _
     "		MTM_DEPT.DEPT_CD IS NULL  {0}"

    ''' <summary>
    ''' Check 6 uses the same anti-join pattern to report a WARD_CD missing from MTM_WARD, including
    ''' NULL. CODE holds the ward code.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK6_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.WARD_CD, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "			LEFT JOIN " & _
     "				MTM_WARD " & _
     "			ON " & _
     "				MTI_HSP.WARD_CD = MTM_WARD.WARD_CD " & _
     "	WHERE " & _
     "		MTM_WARD.WARD_CD IS NULL  {0}"

    ''' <summary>
    ''' Check 7 reports a non-positive length of stay. ISNULL maps a missing HSP_DAYS to 0, so NULL,
    ''' 0 and -1 are all reported, while 1 is not.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK7_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.HSP_DAYS, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "	WHERE " & _
     "		ISNULL(MTI_HSP.HSP_DAYS, 0) <= 0  {0}"

    ''' <summary>
    ''' Check 8 reports a DOCTOR_CD with no match in XTM_STAFF.STAFF_CD, including NULL. The doctor
    ''' code appears both in DOCTOR_CD and in CODE.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK8_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.DOCTOR_CD, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "			LEFT JOIN " & _
     "				XTM_STAFF " & _
     "			ON " & _
     "				MTI_HSP.DOCTOR_CD = XTM_STAFF.STAFF_CD " & _
     "	WHERE " & _
     "		XTM_STAFF.STAFF_CD IS NULL  {0}"

    ''' <summary>
    ''' Check 9 reports a missing HSP_DT. CODE is therefore always NULL in the rows it inserts.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK9_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.HSP_DT, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "	WHERE " & _
     "		MTI_HSP.HSP_DT IS NULL  {0}"

    ''' <summary>
    ''' Check 10 uses the anti-join against MTM_PLAN_EMERGENCY, so a NULL PLAN_EMERGENCY_CD is also
    ''' reported.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK10_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.PLAN_EMERGENCY_CD, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "			LEFT JOIN " & _
     "				MTM_PLAN_EMERGENCY " & _
     "			ON " & _
     "				MTI_HSP.PLAN_EMERGENCY_CD = MTM_PLAN_EMERGENCY.PLAN_EMERGENCY_CD " & _
     "	WHERE " & _
     "		MTM_PLAN_EMERGENCY.PLAN_EMERGENCY_CD IS NULL  {0}"

    ''' <summary>
    ''' Check 11 uses the anti-join against MTM_HSP_AIM on HSP_AIM_CD, including NULL codes.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK11_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.HSP_AIM_CD, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "			LEFT JOIN " & _
     "				MTM_HSP_AIM " & _
     "			ON " & _
     "				MTI_HSP.HSP_AIM_CD = MTM_HSP_AIM.HSP_AIM_CD " & _
     "	WHERE " & _
     "		MTM_HSP_AIM.HSP_AIM_CD IS NULL  {0}"

    ''' <summary>
    ''' Check 12 uses the anti-join against MTM_HSP_FORM on HSP_FORM_CD, including NULL codes.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK12_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.HSP_FORM_CD, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "			LEFT JOIN " & _
     "				MTM_HSP_FORM " & _
     "			ON " & _
     "				MTI_HSP.HSP_FORM_CD = MTM_HSP_FORM.HSP_FORM_CD " & _
     "	WHERE " & _
     "		MTM_HSP_FORM.HSP_FORM_CD IS NULL  {0}"

    ''' <summary>
    ''' Check 13 tests only for NULL. Any non-NULL TAKE_AMBULANCE_CHK passes, because no code table
    ''' is consulted.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK13_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.TAKE_AMBULANCE_CHK, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "	WHERE " & _
     "		MTI_HSP.TAKE_AMBULANCE_CHK IS NULL  {0}"

    ''' <summary>
    ''' Check 14 reports a missing OUT_HSP_DT. CODE is therefore always NULL for the rows it
    ''' inserts.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK14_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.OUT_HSP_DT, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "	WHERE " & _
     "		MTI_HSP.OUT_HSP_DT IS NULL  {0}"

    ''' <summary>
    ''' Check 15 uses the anti-join against MTM_OUT_HSP_OUTCOME, including NULL outcome codes.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK15_PRT As String = sqlIns_MTI_HSP_CHK & _
     "	SELECT @HOST_NM, 		MTI_HSP.PATIENT_NO, 		MTI_HSP.HSP_HISTORY_NO, 		MTI_HSP.BYOREKI_NO, 		XTI_BASICINFO.PATIENT_NM, 		MTI_HSP.DEPT_CD, 		MTI_HSP.DOCTOR_CD, 		MTI_HSP.OUT_HSP_DT, 		MTI_HSP.OUT_HSP_OUTCOME_CD, 		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
     "	FROM " & _
     "		MTI_HSP " & _
     "			INNER JOIN " & _
     "				XTI_BASICINFO " & _
     "			ON " & _
     "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
     "			LEFT JOIN " & _
     "				MTM_OUT_HSP_OUTCOME " & _
     "			ON " & _
     "				MTI_HSP.OUT_HSP_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
     "	WHERE " & _
     "		MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD IS NULL  {0}"

#Region "疾病データチェック"

    ''' <summary>
    ''' Header mirroring sqlIns_MTI_HSP_H but counting MTI_DISEASE rows per admission. It is again
    ''' left open in the ON clause so each disease check can append its own flag condition there.
    ''' </summary>
    Private Const sqlIns_MTI_DISEASE_H As String = _
     " INSERT INTO 	MTW_CHK_HSP_OBJECT(  " & _
     " HOST_NM " & _
     ",PATIENT_NO " & _
     ",HSP_HISTORY_NO " & _
     ",BYOREKI_NO " & _
     ",PATIENT_NM " & _
     ",DEPT_CD " & _
     ",DOCTOR_CD " & _
     ",OUT_HSP_DT " & _
     ",CODE " & _
     ",RECORD_MNGSTATUS_CD " & _
     ",REG_PERSON_CD " & _
     ",LASTUPDUSER_CD " & _
     ",LASTUPD_DT) " & _
     " SELECT " & _
     "@HOST_NM" & _
     "	,MTI_HSP.PATIENT_NO " & _
     "	,MTI_HSP.HSP_HISTORY_NO " & _
     "	,MTI_HSP.BYOREKI_NO " & _
     "	,XTI_BASICINFO.PATIENT_NM " & _
     "	,MTI_HSP.DEPT_CD " & _
     "	,MTI_HSP.DOCTOR_CD " & _
     "	,MTI_HSP.OUT_HSP_DT " & _
     "	,NULL AS CODE " & _
     "	,NULL AS RECORD_MNGSTATUS_CD " & _
     "	,NULL AS REG_PERSON_CD " & _
     " " & _
     ",@LASTUPDUSER_CD " & _
     ",@LASTUPD_DT" & _
     " FROM (" & _
     "	SELECT" & _
     "	 MTI_HSP.PATIENT_NO" & _
     "	,MTI_HSP.HSP_HISTORY_NO" & _
     "	 FROM MTI_HSP " & _
     "	INNER JOIN XTI_BASICINFO " & _
     "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
     "	 LEFT JOIN MTI_DISEASE" & _
     "					 ON MTI_HSP.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
     "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO"

    ''' <summary>
    ''' The footer keeps admissions with zero or more than one matching disease row, so exactly one
    ''' is required, then joins TMP back for the display columns. Its {0} follows a complete
    ''' condition and needs a leading connective.
    ''' </summary>
    Private Const sqlIns_MTI_DISEASE_F As String = " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" & _
     " GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO" & _
     " HAVING COUNT(MTI_DISEASE.PATIENT_NO) = 0" & _
     " OR COUNT(MTI_DISEASE.PATIENT_NO) > 1) AS TMP " & _
     "	INNER JOIN XTI_BASICINFO " & _
     "					 ON TMP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
     "	INNER JOIN MTI_HSP" & _
     "					 ON TMP.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
     "					AND TMP.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO"


    ''' <summary>
    ''' Check 16 requires exactly one MTI_DISEASE row per admission with HSP_CHANCE_DISEASE_FLG
    ''' equal to the parameter.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK16_PRT As String = sqlIns_MTI_DISEASE_H & _
     "					AND @HSP_CHANCE_DISEASE_FLG	= MTI_DISEASE.HSP_CHANCE_DISEASE_FLG" & _
     sqlIns_MTI_DISEASE_F

    Public Const sqlIns_MTI_HSP_CHK17_PRT As String = sqlIns_MTI_DISEASE_H & _
     "					AND @DISEASE_MED_RES_FLG1	= MTI_DISEASE.DISEASE_MED_RES_FLG1" & _
     sqlIns_MTI_DISEASE_F

    Public Const sqlIns_MTI_HSP_CHK18_PRT As String = sqlIns_MTI_DISEASE_H & _
     "					AND @DISEASE_MED_RES_FLG2	= MTI_DISEASE.DISEASE_MED_RES_FLG2" & _
     sqlIns_MTI_DISEASE_F
#End Region

#End Region

#Region "チェック用一時データ削除"
    Public Const sqlDel_MTW_CHK_HSP_OBJECT As String = _
     " DELETE " & _
     "	FROM " & _
     "		MTW_CHK_HSP_OBJECT " & _
     " WHERE " & _
     "		HOST_NM = @HOST_NM"
#End Region

#Region "チェック用一時データ参照"
    ''' <summary>
    ''' Returns one row whose COUNTER is the number of flagged rows for the host across all checks.
    ''' It cannot tell which check produced them, and 0 means nothing has been inserted for that
    ''' host since its last delete.
    ''' </summary>
    Public Const sqlSel_MTW_CHK_HSP_OBJECT As String = _
     " SELECT " & _
     "		COUNT(*) AS COUNTER " & _
     "	FROM " & _
     "		MTW_CHK_HSP_OBJECT " & _
     " WHERE " & _
     "		HOST_NM = @HOST_NM"
#End Region

End Class
