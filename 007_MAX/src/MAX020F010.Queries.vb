Partial Public Class MAX020F010
    Inherits MAX000F020

    ''' <summary>
    ''' SQL文取得
    ''' </summary>
    Private Sub setSQL(ByRef db As XCM.clsDB, ByRef sql As String, _
                           Optional ByVal prcId As Integer = 0)
        'ログ出力
        log(XCM.clsSysMst.logLevel.logDBG, "setSQL", "SQL文作成 Start")

        ' Every case returns a single value aliased COUNTER, and every WHERE clause ends in {0},
        ' where the search condition goes. A predicate always comes before {0}, so the inserted
        ' text must be empty or start with a connector such as AND.
        Try
            ' prcId defaults to 0, and 0 and the numbers not listed (for example 28 to 30, 54 to
            ' 60 or 174 to 180) match no Case. For those, no query is built and no parameter is
            ' declared. The listed numbers fall in bands: 1 to 27 admissions, 31 to 53 department
            ' stays, 61 to 80 diagnoses, 91 to 111 surgeries, 121 to 128 care, 141 to 148 tests,
            ' 161 to 173 outcomes and deaths, and 181 to 188 referral routes.
            Select Case prcId

                ' COUNT on a column skips NULLs, so together with the IS NOT NULL test only
                ' admission rows with a patient number are counted.
                Case 1
                    '患者数(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP " & _
                        "WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}", Nothing)

                ' COUNT still runs over PATIENT_NO, so a row is counted only when both PATIENT_NO
                ' and BYOREKI_NO are present.
                Case 2
                    '病歴数(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP " & _
                        "WHERE MTI_HSP.BYOREKI_NO IS NOT NULL {0}", Nothing)

                ' This counts joined rows, not admissions. An admission with two MTI_CH rows
                ' carrying the flag counts twice. Case 21 instead reports admissions that do not
                ' have exactly one such row.
                Case 3
                    '退院済の場合(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTI_CH" & _
                        "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                        "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO " & _
                        "WHERE " & _
                        "MTI_CH.HSP_FLG = @HSP_FLG" & _
                        " {0}", Nothing)
                    ' The name must match the @HSP_FLG written in the SQL text above. The value is
                    ' fixed at -1 and is not taken from the search condition.
                    db.setParamDa("@HSP_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@HSP_FLG", -1)

                ' As in case 3, this counts joined rows, so an admission with two flagged
                ' main-department rows adds 2.
                Case 4
                    '転退外(主科主診療科の場合)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTI_CH" & _
                        "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                        "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO " & _
                        "WHERE " & _
                        "MTI_CH.MAIN_DPM_FLG = @MAIN_DPM_FLG" & _
                        " {0}", Nothing)
                    ' @MAIN_DPM_FLG is also set in cases 17, 22 and 24, each with -1. With the
                    ' same value, the flagged rows case 4 counts are the rows case 22 expects
                    ' exactly one of per admission, and the stays case 17 takes its diagnoses
                    ' from.
                    db.setParamDa("@MAIN_DPM_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@MAIN_DPM_FLG", -1)

                ' As in case 3, this counts joined rows, so each flagged MTI_CH row of an
                ' admission adds one.
                Case 5
                    '退院した（の場合）
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTI_CH" & _
                        "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                        "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO " & _
                        "WHERE " & _
                        "MTI_CH.OUT_HSP_FLG = @OUT_HSP_FLG" & _
                        " {0}", Nothing)
                    ' Case 23 checks the same flag per admission, also with -1. An admission that
                    ' adds 2 here because it has two flagged rows is also one that case 23
                    ' reports, and one that adds 0 here is reported there too.
                    db.setParamDa("@OUT_HSP_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@OUT_HSP_FLG", -1)

                ' The INNER JOIN keeps only admissions whose DEPT_CD exists in MTM_DEPT. A NULL or
                ' unknown code never matches an equality join, so such admissions drop out.
                Case 6
                    '診療科(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTM_DEPT" & _
                        "					 ON MTI_HSP.DEPT_CD		= MTM_DEPT.DEPT_CD" & _
                        "	WHERE MTM_DEPT.DEPT_CD IS NOT NULL {0}", Nothing)

                ' The INNER JOIN keeps only admissions whose WARD_CD exists in MTM_WARD. A NULL or
                ' unknown ward code is left out.
                Case 7
                    '病棟(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTM_WARD" & _
                        "					 ON MTI_HSP.WARD_CD		= MTM_WARD.WARD_CD" & _
                        "	WHERE MTM_WARD.WARD_CD IS NOT NULL {0}", Nothing)

                ' The test HSP_DAYS > 0 excludes zero, negative and NULL lengths of stay.
                Case 8
                    '在院日数(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	WHERE MTI_HSP.HSP_DAYS > 0 {0}", Nothing)

                ' The admitting doctor is matched against XTM_STAFF.STAFF_CD, so a DOCTOR_CD
                ' missing from the staff table is not counted.
                Case 9
                    '入院医師(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN XTM_STAFF" & _
                        "					 ON MTI_HSP.DOCTOR_CD	= XTM_STAFF.STAFF_CD" & _
                        "	WHERE XTM_STAFF.STAFF_CD IS NOT NULL {0}", Nothing)

                ' Only MTI_HSP is read, so no master table can drop a row. COUNT on PATIENT_NO
                ' still skips a row whose patient number is NULL. A row with HSP_DT set but no
                ' PATIENT_NO is therefore not counted, even though it passes the WHERE test.
                Case 10
                    '入院日(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	WHERE MTI_HSP.HSP_DT IS NOT NULL  {0}", Nothing)

                ' Only admissions whose PLAN_EMERGENCY_CD exists in the master are counted.
                Case 11
                    '入院時救急Pt(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTM_PLAN_EMERGENCY" & _
                        "					 ON MTI_HSP.PLAN_EMERGENCY_CD	= MTM_PLAN_EMERGENCY.PLAN_EMERGENCY_CD" & _
                        "	WHERE MTM_PLAN_EMERGENCY.PLAN_EMERGENCY_CD IS NOT NULL  {0}", Nothing)

                ' Only admissions whose HSP_AIM_CD exists in MTM_HSP_AIM are counted.
                Case 12
                    '入院目的(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTM_HSP_AIM" & _
                        "					 ON MTI_HSP.HSP_AIM_CD	= MTM_HSP_AIM.HSP_AIM_CD" & _
                        "	WHERE MTM_HSP_AIM.HSP_AIM_CD IS NOT NULL  {0}", Nothing)

                ' Only admissions whose HSP_FORM_CD exists in MTM_HSP_FORM are counted.
                Case 13
                    '入院形態(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTM_HSP_FORM" & _
                        "					 ON MTI_HSP.HSP_FORM_CD	= MTM_HSP_FORM.HSP_FORM_CD" & _
                        "	WHERE MTM_HSP_FORM.HSP_FORM_CD IS NOT NULL  {0}", Nothing)

                ' Any non-NULL value of TAKE_AMBULANCE_CHK is counted, whatever that value is.
                Case 14
                    '救急車利用(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	WHERE MTI_HSP.TAKE_AMBULANCE_CHK IS NOT NULL  {0}", Nothing)

                ' This count is independent of case 10. An admission with both an admission date
                ' and a discharge date adds one to each. One with HSP_DT set and OUT_HSP_DT still
                ' NULL adds one to case 10 only.
                Case 15
                    '退院日(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	WHERE MTI_HSP.OUT_HSP_DT IS NOT NULL  {0}", Nothing)

                ' Only admissions whose OUT_HSP_OUTCOME_CD exists in the outcome master are
                ' counted. A NULL code is left out.
                Case 16
                    '退院先(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTM_OUT_HSP_OUTCOME" & _
                        "					 ON MTI_HSP.OUT_HSP_OUTCOME_CD	= MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD" & _
                        "	WHERE MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD IS NOT NULL  {0}", Nothing)

                ' Each diagnosis row on a main-department stay whose division has FIXED_CD 1 adds
                ' one. For example, a main-department stay with two such diagnoses adds 2 here,
                ' and case 24 reports that admission because its count exceeds 1. The flag test in
                ' the ON clause of an INNER JOIN filters the same rows it would in WHERE.
                Case 17
                    '主Dx(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTI_CH" & _
                        "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                        "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO " & _
                        "                AND MTI_CH.MAIN_DPM_FLG     = @MAIN_DPM_FLG" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        "	INNER JOIN MTM_DISEASE_DIV" & _
                        "					 ON MTI_DISEASE.DISEASE_DIV	= MTM_DISEASE_DIV.DISEASE_DIV_CD" & _
                        "	WHERE MTM_DISEASE_DIV.FIXED_CD				= @FIXED_CD {0}", Nothing)
                    ' @MAIN_DPM_FLG is used in an ON clause and @FIXED_CD in WHERE. Both must be
                    ' declared here, because each name appears in the SQL text of this case.
                    db.setParamDa("@MAIN_DPM_FLG", clsDB.Enum_dbType.INTEGER)
                    ' @FIXED_CD is tested in WHERE against the division master. The INNER JOIN has
                    ' already removed diagnoses whose DISEASE_DIV has no MTM_DISEASE_DIV row, so
                    ' only known divisions reach this test.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' The flag test sits in an INNER JOIN. A stay without MAIN_DPM_FLG equal to -1
                    ' therefore removes all of its diagnoses from the count, whatever their
                    ' division.
                    db.setValDa("@MAIN_DPM_FLG", -1)
                    ' The value 1 is also given to @FIXED_CD in cases 24, 52 and 53, and to
                    ' @FIXED_CD_EX in case 163. Changing it here alone would make this count
                    ' disagree with the per-admission check in case 24, which expects exactly one
                    ' of these diagnoses.
                    db.setValDa("@FIXED_CD", 1)

                ' Each flagged diagnosis adds one, whichever department stay it belongs to,
                ' because no main-department test is applied here, unlike case 17. An admission
                ' with a flagged diagnosis in each of two stays adds 2 here and is reported by
                ' case 25.
                Case 18
                    '発病日(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTI_CH" & _
                        "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                        "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        "	WHERE MTI_DISEASE.HSP_CHANCE_DISEASE_FLG	= @HSP_CHANCE_DISEASE_FLG {0}", Nothing)
                    ' @HSP_CHANCE_DISEASE_FLG appears only in the WHERE clause of this case. A
                    ' diagnosis whose flag is NULL, or holds any value other than the one set
                    ' below, fails the equality and is left out.
                    db.setParamDa("@HSP_CHANCE_DISEASE_FLG", clsDB.Enum_dbType.INTEGER)
                    ' Case 25 sets the same -1, so it groups exactly the diagnoses counted here
                    ' per admission.
                    db.setValDa("@HSP_CHANCE_DISEASE_FLG", -1)

                ' This uses the same joins as case 18, keyed on DISEASE_MED_RES_FLG1. Each flagged
                ' diagnosis row adds one, so two flagged rows in one stay add 2. Case 26 checks
                ' the same flag per admission.
                Case 19
                    '他科転科時(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTI_CH" & _
                        "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                        "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        "	WHERE MTI_DISEASE.DISEASE_MED_RES_FLG1		= @DISEASE_MED_RES_FLG1 {0}", Nothing)
                    ' Within one call only this branch of the Select Case runs, so only this case
                    ' declares the name, even though case 26 uses it too.
                    db.setParamDa("@DISEASE_MED_RES_FLG1", clsDB.Enum_dbType.INTEGER)
                    ' Case 26 sets the same -1, so both cases look at the same flagged rows.
                    db.setValDa("@DISEASE_MED_RES_FLG1", -1)

                ' This uses the same joins as case 19, keyed on DISEASE_MED_RES_FLG2 instead of
                ' FLG1. A diagnosis with both flags counts once here and once in case 19. Case 27
                ' is the per-admission check for this flag.
                Case 20
                    '他科転科時(他科へ)(実数)
                    setSubSql(db, "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_HSP" & _
                        "	INNER JOIN MTI_CH" & _
                        "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                        "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        "	WHERE MTI_DISEASE.DISEASE_MED_RES_FLG2		= @DISEASE_MED_RES_FLG2 {0}", Nothing)
                    ' The name is the same as @DISEASE_MED_RES_FLG2 in the WHERE clause above.
                    ' Only diagnoses whose column equals the value set next are counted.
                    db.setParamDa("@DISEASE_MED_RES_FLG2", clsDB.Enum_dbType.INTEGER)
                    ' Case 27 sets the same -1.
                    db.setValDa("@DISEASE_MED_RES_FLG2", -1)

                ' The flag test sits in the ON clause of the LEFT JOIN, not in WHERE, so an
                ' admission with no MTI_CH row carrying the flag still yields one row, with NULLs
                ' on the MTI_CH side. COUNT(MTI_CH.PATIENT_NO) skips those NULLs, and HAVING keeps
                ' only admissions with zero flagged rows or more than one. For example, an
                ' admission with no flagged row gives 0 and is counted, one with exactly one gives
                ' 1 and is left out, and one with two gives 2 and is counted. Moving the flag test
                ' into WHERE would drop the zero case entirely. The outer COUNT(*) counts failing
                ' admissions, not joined rows.
                Case 21
                    '診療科と継続性
                    setSubSql(db, " SELECT	COUNT(*) AS COUNTER " & _
                    " FROM (	SELECT	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO	" & _
                    " FROM MTI_HSP " & _
                    "	INNER JOIN XTI_BASICINFO 					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                    "	 LEFT JOIN MTI_CH					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO					AND @HSP_FLG		= MTI_CH.HSP_FLG" & _
                    " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0} GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO HAVING COUNT(MTI_CH.PATIENT_NO) = 0 OR COUNT(MTI_CH.PATIENT_NO) > 1) AS TMP ", Nothing)

                    ' @HSP_FLG appears only inside the ON clause, so it limits which MTI_CH rows
                    ' can match. It does not limit which admissions are grouped.
                    db.setParamDa("@HSP_FLG", clsDB.Enum_dbType.INTEGER)
                    ' This is the value case 3 uses, so the admissions reported here are those
                    ' whose number of case-3 rows is not exactly one. For example, an admission
                    ' that adds 2 to case 3 adds 1 here, and one that adds 0 to case 3 also adds 1
                    ' here.
                    db.setValDa("@HSP_FLG", -1)

                ' This has the same shape as case 21, keyed on MAIN_DPM_FLG. It reports admissions
                ' with no main-department row or with more than one.
                Case 22
                    '診療科と主科主診療科
                    setSubSql(db, " SELECT	COUNT(*) AS COUNTER " & _
                    " FROM (	SELECT	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO	" & _
                    " FROM MTI_HSP " & _
                    "	INNER JOIN XTI_BASICINFO 					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                    "	 LEFT JOIN MTI_CH					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO					AND @MAIN_DPM_FLG	= MTI_CH.MAIN_DPM_FLG" & _
                    " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0} GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO HAVING COUNT(MTI_CH.PATIENT_NO) = 0 OR COUNT(MTI_CH.PATIENT_NO) > 1) AS TMP ", Nothing)

                    ' The flag sits in the ON clause of the LEFT JOIN. A stay without it becomes a
                    ' row with NULLs on the MTI_CH side, so the admission still forms a group
                    ' instead of disappearing.
                    db.setParamDa("@MAIN_DPM_FLG", clsDB.Enum_dbType.INTEGER)
                    ' Case 4 also uses -1, which ties this check to the rows case 4 counts. An
                    ' admission with two main-department rows adds 2 there and 1 here.
                    db.setValDa("@MAIN_DPM_FLG", -1)

                ' This has the same shape as case 21, keyed on OUT_HSP_FLG. It reports admissions
                ' with no flagged row or with more than one.
                Case 23
                    '診療科と転退外
                    setSubSql(db, " SELECT	COUNT(*) AS COUNTER " & _
                    " FROM (	SELECT	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO	" & _
                    " FROM MTI_HSP " & _
                    "	INNER JOIN XTI_BASICINFO 					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                    "	 LEFT JOIN MTI_CH					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO					AND @OUT_HSP_FLG	= MTI_CH.OUT_HSP_FLG" & _
                    " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0} GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO HAVING COUNT(MTI_CH.PATIENT_NO) = 0 OR COUNT(MTI_CH.PATIENT_NO) > 1) AS TMP ", Nothing)

                    ' As in cases 21 and 22, this parameter only narrows which MTI_CH rows can
                    ' join. Every admission that passes the WHERE test and the INNER JOIN to
                    ' XTI_BASICINFO still forms a group.
                    db.setParamDa("@OUT_HSP_FLG", clsDB.Enum_dbType.INTEGER)
                    ' Case 5 also uses -1. An admission with no flagged row adds 0 to case 5 and 1
                    ' here.
                    db.setValDa("@OUT_HSP_FLG", -1)

                ' Three LEFT JOINs chain from the main-department row to its diagnoses and then to
                ' the division master, and FIXED_CD sits in the last ON clause. The count is taken
                ' on MTM_DISEASE_DIV.DISEASE_DIV_CD, so only diagnoses whose division has FIXED_CD
                ' 1 are counted. An admission that lacks a main-department row, a diagnosis or a
                ' matching division gives 0 and is reported. So is an admission with two or more
                ' such diagnoses.
                Case 24
                    '診療科と主Dx
                    setSubSql(db, " SELECT	COUNT(*) AS COUNTER " & _
                    " FROM (	SELECT	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO	" & _
                    " FROM MTI_HSP " & _
                    "	INNER JOIN XTI_BASICINFO 					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                    "	 LEFT JOIN MTI_CH					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO					AND @MAIN_DPM_FLG	= MTI_CH.MAIN_DPM_FLG " & _
                    " LEFT JOIN MTI_DISEASE					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO " & _
                    " LEFT JOIN MTM_DISEASE_DIV					 ON MTI_DISEASE.DISEASE_DIV	= MTM_DISEASE_DIV.DISEASE_DIV_CD					AND @FIXED_CD		= MTM_DISEASE_DIV.FIXED_CD" & _
                    " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0} GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0 OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1) AS TMP ", Nothing)

                    ' Both parameters appear only in ON clauses, so their values narrow which
                    ' joined rows are counted. They do not narrow which admissions are grouped.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' @MAIN_DPM_FLG limits the first LEFT JOIN. A stay without the flag yields
                    ' NULLs on the MTI_CH side. Those NULLs fail the key equalities of the next
                    ' two joins, so the stay's diagnoses never reach the count.
                    db.setParamDa("@MAIN_DPM_FLG", clsDB.Enum_dbType.STRING)
                    ' This is the value cases 17 and 52 give @FIXED_CD, so case 24 expects exactly
                    ' one of the diagnoses case 17 counts per admission.
                    db.setValDa("@FIXED_CD", 1)
                    ' Case 22 also uses -1. An admission that case 22 reports for having two
                    ' main-department rows is reported here as well when each of those stays has
                    ' one FIXED_CD 1 diagnosis, because the total reaches 2.
                    db.setValDa("@MAIN_DPM_FLG", -1)

                ' MTI_DISEASE is joined on the patient and admission history only, without CH_NO,
                ' so flagged diagnoses from every department stay of the admission are pooled. An
                ' admission with one flagged diagnosis in each of two stays gives 2 and is
                ' reported. An admission with exactly one flagged diagnosis anywhere is not
                ' reported. The flag is in the ON clause, so admissions with none still reach the
                ' HAVING test as 0.
                Case 25
                    '診療科と発病日
                    setSubSql(db, " SELECT	COUNT(*) AS COUNTER " & _
                    " FROM (	SELECT	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO	" & _
                    " FROM MTI_HSP " & _
                    "	INNER JOIN XTI_BASICINFO 					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                    "	 LEFT JOIN MTI_DISEASE					 ON MTI_HSP.PATIENT_NO		= MTI_DISEASE.PATIENT_NO					AND MTI_HSP.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO					AND @HSP_CHANCE_DISEASE_FLG	= MTI_DISEASE.HSP_CHANCE_DISEASE_FLG" & _
                    " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0} GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO HAVING COUNT(MTI_DISEASE.PATIENT_NO) = 0 OR COUNT(MTI_DISEASE.PATIENT_NO) > 1) AS TMP ", Nothing)

                    ' The parameter appears only in the ON clause of the LEFT JOIN. Admissions
                    ' without any flagged diagnosis still form a group and reach HAVING with a
                    ' count of 0.
                    db.setParamDa("@HSP_CHANCE_DISEASE_FLG", clsDB.Enum_dbType.INTEGER)
                    ' Case 18 also uses -1, and this case groups its rows per admission.
                    db.setValDa("@HSP_CHANCE_DISEASE_FLG", -1)

                ' This has the same shape as case 25, keyed on DISEASE_MED_RES_FLG1. Diagnoses
                ' from all stays of the admission are pooled before the HAVING test.
                Case 26
                    '診療科と他科転科時
                    setSubSql(db, " SELECT	COUNT(*) AS COUNTER " & _
                    " FROM (	SELECT	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO	" & _
                    " FROM MTI_HSP " & _
                    "	INNER JOIN XTI_BASICINFO 					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                    "	 LEFT JOIN MTI_DISEASE					 ON MTI_HSP.PATIENT_NO		= MTI_DISEASE.PATIENT_NO					AND MTI_HSP.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO					AND @DISEASE_MED_RES_FLG1	= MTI_DISEASE.DISEASE_MED_RES_FLG1" & _
                    " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0} GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO HAVING COUNT(MTI_DISEASE.PATIENT_NO) = 0 OR COUNT(MTI_DISEASE.PATIENT_NO) > 1) AS TMP ", Nothing)

                    ' Declared for the ON clause of the LEFT JOIN. A diagnosis whose flag is NULL
                    ' or holds another value contributes a NULL row that COUNT skips.
                    db.setParamDa("@DISEASE_MED_RES_FLG1", clsDB.Enum_dbType.INTEGER)
                    ' Case 19 also uses -1.
                    db.setValDa("@DISEASE_MED_RES_FLG1", -1)

                ' This has the same shape as case 25, keyed on DISEASE_MED_RES_FLG2.
                Case 27
                    '診療科と他科転科時(他科へ）
                    setSubSql(db, " SELECT	COUNT(*) AS COUNTER " & _
                    " FROM (	SELECT	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO	" & _
                    " FROM MTI_HSP " & _
                    "	INNER JOIN XTI_BASICINFO 					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                    "	 LEFT JOIN MTI_DISEASE					 ON MTI_HSP.PATIENT_NO		= MTI_DISEASE.PATIENT_NO					AND MTI_HSP.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO					AND @DISEASE_MED_RES_FLG2	= MTI_DISEASE.DISEASE_MED_RES_FLG2" & _
                    " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0} GROUP BY	 MTI_HSP.PATIENT_NO	,MTI_HSP.HSP_HISTORY_NO HAVING COUNT(MTI_DISEASE.PATIENT_NO) = 0 OR COUNT(MTI_DISEASE.PATIENT_NO) > 1) AS TMP ", Nothing)

                    ' As in case 26, the flag narrows which diagnoses join. It does not narrow
                    ' which admissions are grouped.
                    db.setParamDa("@DISEASE_MED_RES_FLG2", clsDB.Enum_dbType.INTEGER)
                    ' Case 20 also uses -1. An admission with exactly one FLG2 diagnosis across
                    ' all its stays gives 1 and is not reported.
                    db.setValDa("@DISEASE_MED_RES_FLG2", -1)


                ' From here the base is MTI_CH joined to MTI_HSP, so counts are per
                ' department-stay row. A stay whose admission row is missing is not counted.
                Case 31
                    '患者数(実数)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        " WHERE MTI_CH.PATIENT_NO IS NOT NULL {0}", Nothing)

                ' The join makes MTI_CH.PATIENT_NO equal a MTI_HSP value, so the counted column is
                ' never NULL, and each joined stay with a BYOREKI_NO adds one. BYOREKI_NO is read
                ' from MTI_CH here, while case 2 reads the MTI_HSP column.
                Case 32
                    '病歴数(実数)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        " WHERE MTI_CH.BYOREKI_NO IS NOT NULL {0}", Nothing)

                ' The master is reduced to distinct ZIP_CD values before the join so that a postal
                ' code listed on several address rows matches each stay only once. Without
                ' DISTINCT, a code with three address rows would count the stay three times. The
                ' derived table keeps the name MTM_ADDRESS, so the WHERE clause refers to it and
                ' not to the base table.
                Case 33
                    '郵便番号マスタ存在(実数)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN (SELECT DISTINCT ZIP_CD FROM MTM_ADDRESS) AS MTM_ADDRESS" & _
                        "					 ON MTI_CH.ZIP_CD		= MTM_ADDRESS.ZIP_CD" & _
                        " WHERE MTM_ADDRESS.ZIP_CD IS NOT NULL {0}", Nothing)

                ' The WHERE test on MTM_AREA.AREA_CD drops rows where the LEFT JOIN found no area.
                ' Only stays whose AREA_CD exists in MTM_AREA are counted, and a NULL or unknown
                ' code is left out.
                Case 34
                    '地域区分マスタ存在(実数)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	LEFT JOIN MTM_AREA" & _
                        "					 ON MTI_CH.AREA_CD		= MTM_AREA.AREA_CD" & _
                        " WHERE MTM_AREA.AREA_CD IS NOT NULL {0}", Nothing)

                ' As in case 34, the WHERE test removes stays whose DEPT_CD has no MTM_DEPT row.
                Case 35
                    '診療科マスタ存在(実数)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                          "FROM MTI_CH" & _
                          "	INNER JOIN MTI_HSP" & _
                          "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                          "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                          "	LEFT JOIN MTM_DEPT" & _
                          "					 ON MTI_CH.DEPT_CD		= MTM_DEPT.DEPT_CD" & _
                          " WHERE MTM_DEPT.DEPT_CD IS NOT NULL {0}", Nothing)

                ' The join to MTI_WARD uses all three stay keys, so a stay with two main-ward rows
                ' counts twice.
                Case 36
                    '病棟マスタ存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_WARD" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_WARD.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_WARD.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_WARD.CH_NO" & _
                        " WHERE MTI_WARD.MAIN_WARD_FLG =@MAIN_WARD_FLG {0}", Nothing)
                    ' @MAIN_WARD_FLG is tested in WHERE after an INNER JOIN. A stay with no ward
                    ' row, or with only unflagged ward rows, is not counted.
                    db.setParamDa("@MAIN_WARD_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@MAIN_WARD_FLG", -1)

                ' This reads HSP_DAYS from MTI_CH, not the MTI_HSP column that case 8 tests, so
                ' the count is per department stay. A stay recorded with 0 days is left out, and
                ' so is one with NULL.
                Case 37
                    '在院日数存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        " WHERE MTI_CH.HSP_DAYS > 0 {0}", Nothing)

                ' The parentheses hold the flag test and the DOCTOR_CD test together ahead of {0}.
                ' A stay with two main-doctor rows in MTI_DOCTOR counts twice.
                Case 38
                    '主治医主科主診療科(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DOCTOR" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DOCTOR.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DOCTOR.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DOCTOR.CH_NO" & _
                        " WHERE ( MTI_DOCTOR.MAIN_DOCTOR_FLG = @MAIN_DOCTOR_FLG" & _
                        " AND MTI_CH.DOCTOR_CD IS NOT NULL ) {0}", Nothing)
                    ' With -1 in the WHERE test, a stay whose doctor rows all lack the flag adds
                    ' nothing, even when MTI_CH.DOCTOR_CD is set.
                    db.setParamDa("@MAIN_DOCTOR_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@MAIN_DOCTOR_FLG", -1)

                ' Only the presence of START_DT on the stay is tested. Case 40 reads START_DT as
                ' well, comparing it with the birth date when the age is 0.
                Case 39
                    '転科年月日(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        " WHERE MTI_CH.START_DT IS NOT NULL {0}", Nothing)

                ' An age of 0 is accepted only when the stay starts on the birth date. For
                ' example, START_DAY_AGE 0 with START_DT equal to BIRTH_DT counts, while
                ' START_DAY_AGE 0 with START_DT a day after birth does not. A NULL age is not
                ' counted. The outer parentheses keep the OR together so that an appended AND
                ' condition applies to both branches.
                Case 40
                    '(転科時)年齢(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN XTI_BASICINFO" & _
                        "					 ON MTI_CH.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO" & _
                        " WHERE (MTI_CH.START_DAY_AGE > 0" & _
                        "		OR (MTI_CH.START_DAY_AGE = 0 AND XTI_BASICINFO.BIRTH_DT = MTI_CH.START_DT)) " & _
                        " {0}", Nothing)

                ' The equality join already requires START_CNL_CD to match a master key, so every
                ' joined row meets the IS NOT NULL test. A stay with a NULL or unknown start route
                ' drops out at the join.
                Case 41
                    '転科時(入棟)経路マスタ存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_HSP_CNL" & _
                        "					 ON MTI_CH.START_CNL_CD		= MTM_HSP_CNL.HSP_CNL_CD" & _
                        " WHERE MTM_HSP_CNL.HSP_CNL_CD IS NOT NULL {0}", Nothing)

                ' This is the same join as case 41, but the filter is FIXED_CD3 = 5 rather than
                ' plain presence in the master.
                Case 42
                    '転科時(入棟)経路マスタ存在(入院を含む)(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_HSP_CNL" & _
                        "					 ON MTI_CH.START_CNL_CD		= MTM_HSP_CNL.HSP_CNL_CD" & _
                        " WHERE MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3 {0}", Nothing)
                    ' FIXED_CD3 is tested in WHERE after an INNER JOIN, so stays whose route is
                    ' missing from MTM_HSP_CNL are already gone. Case 181 uses a LEFT JOIN with
                    ' the same test and keeps the same rows.
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    '値設定(固定）
                    db.setValDa("@FIXED_CD3", 5)

                ' Cases 43 and 44 share identical SQL and differ only in the FIXED_CD value, 1
                ' here and 9 there. Their text has to be kept in step.
                Case 43
                    '転科時(入棟)経路マスタ存在(固定コード1)(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_HSP_CNL" & _
                        "					 ON MTI_CH.START_CNL_CD		= MTM_HSP_CNL.HSP_CNL_CD" & _
                        " WHERE MTM_HSP_CNL.FIXED_CD = @FIXED_CD {0}", Nothing)
                    ' @FIXED_CD filters MTM_HSP_CNL here. Other cases use the same name against
                    ' MTM_DISEASE_DIV or MTM_OUT_HSP_OUTCOME, so its meaning depends on the SQL of
                    ' each case.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    '値設定(固定）
                    db.setValDa("@FIXED_CD", 1)

                ' This is identical to case 43 except for the fixed value 9.
                Case 44
                    '転科時(入棟)経路マスタ存在(入院以外を含む)(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_HSP_CNL" & _
                        "					 ON MTI_CH.START_CNL_CD		= MTM_HSP_CNL.HSP_CNL_CD" & _
                        " WHERE MTM_HSP_CNL.FIXED_CD = @FIXED_CD {0}", Nothing)
                    ' A route row with FIXED_CD 1 counts in case 43 and not here, and one with
                    ' FIXED_CD 9 counts here and not in case 43.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    '値設定(固定）
                    db.setValDa("@FIXED_CD", 9)

                ' Only stays with an END_DT are counted.
                Case 45
                    '転科時(入棟)以外経路マスタ存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        " WHERE MTI_CH.END_DT IS NOT NULL {0}", Nothing)

                ' This mirrors case 40 for the end of the stay. END_DAY_AGE 0 counts only when
                ' END_DT equals BIRTH_DT, and a NULL age is not counted. The outer parentheses
                ' keep an appended condition from binding only to the second branch.
                Case 46
                    '転科時(転棟)年齢(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN XTI_BASICINFO" & _
                        "					 ON MTI_CH.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO" & _
                        " WHERE (MTI_CH.END_DAY_AGE > 0" & _
                        "	  OR (MTI_CH.END_DAY_AGE = 0 AND XTI_BASICINFO.BIRTH_DT = MTI_CH.END_DT)) " & _
                        " {0}", Nothing)

                ' The end route END_CNL_CD is looked up in MTM_OUT_HSP_CNL, a different master
                ' from MTM_HSP_CNL, which case 41 uses for the start route. A stay with no
                ' END_CNL_CD is dropped by the INNER JOIN.
                Case 47
                    '転科時(転棟)退棟経路マスタ存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_OUT_HSP_CNL" & _
                        "					 ON MTI_CH.END_CNL_CD		= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" & _
                        " WHERE MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD IS NOT NULL {0}", Nothing)

                ' This is the same join as case 47, filtered on FIXED_CD3 = 5.
                Case 48
                    '転科時(転棟)退棟経路マスタ存在(退院を含む)(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_OUT_HSP_CNL" & _
                        "					 ON MTI_CH.END_CNL_CD		= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" & _
                        " WHERE MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3 {0}", Nothing)
                    ' As case 42 does for the start route, this compares FIXED_CD3 with 5, here on
                    ' the end-route master. Case 185 applies the same value through a LEFT JOIN
                    ' and keeps the same rows.
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    '値設定(固定）
                    db.setValDa("@FIXED_CD3", 5)

                ' This is the same join as case 47, filtered on FIXED_CD = 1. The value is the
                ' only difference from a FIXED_CD check with another number.
                Case 49
                    '転科時(転棟)退棟経路マスタ存在(退院以外を含む)(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_OUT_HSP_CNL" & _
                        "					 ON MTI_CH.END_CNL_CD		= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" & _
                        " WHERE MTM_OUT_HSP_CNL.FIXED_CD = @FIXED_CD {0}", Nothing)
                    ' @FIXED_CD is tested on MTM_OUT_HSP_CNL. A route row with FIXED_CD 1 counts.
                    ' Case 43 makes the same test on the start-route master.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    '値設定(固定）
                    db.setValDa("@FIXED_CD", 1)

                ' Each stay whose END_OUTCOME_CD is in the outcome master adds one. Case 16 makes
                ' the same master check per admission on MTI_HSP.OUT_HSP_OUTCOME_CD. This case
                ' reads the code of each stay.
                Case 50
                    '転科時(転棟)退棟先マスタ存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_OUT_HSP_OUTCOME" & _
                        "					 ON MTI_CH.END_OUTCOME_CD	= MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD" & _
                        " WHERE MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD IS NOT NULL {0}", Nothing)

                ' FIXED_CD is in the ON clause of an INNER JOIN, so only end outcomes present in
                ' the master with FIXED_CD 3 are counted.
                Case 51
                    '転科時(転棟)退棟先マスタ存在(退院を含む)(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTM_OUT_HSP_OUTCOME" & _
                        "					 ON MTI_CH.END_OUTCOME_CD	= MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD" & _
                        "					AND @FIXED_CD		= MTM_OUT_HSP_OUTCOME.FIXED_CD" & _
                        " WHERE MTI_CH.END_OUTCOME_CD IS NOT NULL {0}", Nothing)
                    ' Because the FIXED_CD test is in the ON clause, an outcome that exists in the
                    ' master with another FIXED_CD fails the join, and the stay is not counted.
                    ' Every row that survives the equality join meets the WHERE test on
                    ' END_OUTCOME_CD.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    '値設定(固定）
                    db.setValDa("@FIXED_CD", 3)

                ' The FIXED_CD test in the ON clause limits matches to divisions with FIXED_CD 1.
                ' Each matching diagnosis adds one.
                Case 52
                    '診断(傷病)マスタ存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        "	INNER JOIN MTM_DISEASE_DIV" & _
                        "					 ON MTI_DISEASE.DISEASE_DIV	= MTM_DISEASE_DIV.DISEASE_DIV_CD" & _
                        "					AND @FIXED_CD		= MTM_DISEASE_DIV.FIXED_CD" & _
                        " WHERE MTM_DISEASE_DIV.DISEASE_DIV_CD IS NOT NULL {0}", Nothing)
                    ' The parameter sits in the ON clause of an INNER JOIN. A diagnosis whose
                    ' division is missing from the master, or has another FIXED_CD, is dropped
                    ' before WHERE. For example, a stay with three diagnoses of which only one
                    ' division has FIXED_CD 1 adds 1.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    '値設定(固定）
                    db.setValDa("@FIXED_CD", 1)

                ' Unlike cases 21 to 27, this groups per department stay (patient, history and
                ' CH_NO), so one admission can contribute several failing stays. A stay is
                ' reported when none of its diagnoses, or more than one, has a division with
                ' FIXED_CD 1. The INNER JOINs to XTI_BASICINFO and MTI_HSP limit the check to
                ' stays whose patient and admission rows exist.
                Case 53
                    '診断区分マスタ存在(継続性)
                    setSubSql(db, " SELECT	COUNT(*) AS COUNTER " & _
                    " FROM (	SELECT	 MTI_CH.PATIENT_NO	,MTI_CH.HSP_HISTORY_NO	,MTI_CH.CH_NO	" & _
                    " FROM MTI_CH " & _
                    "	INNER JOIN XTI_BASICINFO 					 ON MTI_CH.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                    "	INNER JOIN MTI_HSP					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO	 LEFT JOIN MTI_DISEASE					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO	 LEFT JOIN MTM_DISEASE_DIV					 ON MTI_DISEASE.DISEASE_DIV	= MTM_DISEASE_DIV.DISEASE_DIV_CD					AND @FIXED_CD		= MTM_DISEASE_DIV.FIXED_CD" & _
                    " WHERE MTI_CH.PATIENT_NO IS NOT NULL {0} GROUP BY	 MTI_CH.PATIENT_NO	,MTI_CH.HSP_HISTORY_NO	,MTI_CH.CH_NO HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0 OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1) AS TMP ", Nothing)

                    ' Declared for the ON clause of the last LEFT JOIN. It limits which division
                    ' rows join but never removes a stay from the grouping.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' With the value 1, a stay is reported when 0 or at least 2 of its diagnoses
                    ' have a FIXED_CD 1 division. A stay with one such diagnosis and one of
                    ' another division gives 1 and is not reported.
                    db.setValDa("@FIXED_CD", 1)
                ' From here the second argument to setSubSql is a table name instead of Nothing.
                ' It is MTI_DISEASE for 61 to 80, MTI_OPE for 91 to 111, MTI_CARE for 121 to 128
                ' and MTI_TEST for 141 to 148, matching the detail table joined in each SQL.
                ' Counts here are per diagnosis row.
                Case 61
                    '診断(傷病)存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.PATIENT_NO IS NOT NULL {0}", "MTI_DISEASE")
                ' Each diagnosis row of a joined stay that has an ICD10_CD adds one. Unlike cases
                ' 65 to 71, no second code is required.
                Case 62
                    '診断(傷病)ICD-10存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' This checks ICD9_CD instead of ICD10_CD. A diagnosis with both codes counts here
                ' and in case 62.
                Case 63
                    '診断(傷病)ICD-9CM存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD9_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' This counts DEATH_GRP_CD whatever DEATH_DISEASE_FLG holds. Case 78 counts the
                ' same code only on flagged diagnoses.
                Case 64
                    '診断(傷病)ICD10死因傷病名中項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.DEATH_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' Cases 65 to 71 all require ICD10_CD as well, so a group code recorded without an
                ' ICD-10 code is not counted.
                Case 65
                    '診断(傷病)ICD10中項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.L_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' Like case 65, this needs both ICD10_CD and a group code, here M_GRP_CD. A
                ' diagnosis with ICD10_CD and M_GRP_CD but a NULL S_GRP_CD counts here and not in
                ' case 67.
                Case 66
                    '診断(傷病)ICD10小項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.M_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' S_GRP_CD is the group code required alongside ICD10_CD. A row missing either one
                ' is not counted.
                Case 67
                    '診断(傷病)ICD10詳細分類項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.S_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' GRP300_CD is required together with ICD10_CD. The paired tests of cases 65 to 71
                ' are independent, so one diagnosis can count in several of them.
                Case 68
                    '診断(傷病)ICD10分類項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.GRP300_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' A_GRP_CD must be present together with ICD10_CD.
                Case 69
                    '診断(傷病)ICD10分類中項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.A_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' B_GRP_CD must be present together with ICD10_CD. A diagnosis with B_GRP_CD but
                ' no ICD10_CD is left out.
                Case 70
                    '診断(傷病)ICD10中項目区分存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.B_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' C_GRP_CD must be present together with ICD10_CD. This is the last of the seven
                ' paired checks that begin at case 65.
                Case 71
                    '診断(傷病)ICD10小分類項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.C_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' The INNER JOIN to MTM_DISEASE_DIV and the ICD10_CD test must both hold. A
                ' diagnosis with a valid division but no ICD-10 code is not counted.
                Case 72
                    '診断(傷病)DX区分マスタ存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        "	INNER JOIN MTM_DISEASE_DIV" & _
                        "					 ON MTI_DISEASE.DISEASE_DIV	= MTM_DISEASE_DIV.DISEASE_DIV_CD" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' The INNER JOIN to MTM_DISEASE_OUTCOME and the ICD10_CD test must both hold.
                Case 73
                    '診断(傷病)傷病転帰マスタ存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        "	INNER JOIN MTM_DISEASE_OUTCOME" & _
                        "					 ON MTI_DISEASE.DISEASE_OUTCOME_CD	= MTM_DISEASE_OUTCOME.DISEASE_OUTCOME_CD" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL {0}", "MTI_DISEASE")
                ' ONSET_DT is checked only on diagnoses that have an ICD10_CD. A diagnosis with an
                ' onset date but no ICD-10 code adds nothing.
                Case 74
                    '診断(傷病)発病日存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.ONSET_DT IS NOT NULL {0}", "MTI_DISEASE")
                ' DIAGNOSIS_DT is checked under the same ICD10_CD requirement as case 74. The two
                ' dates are tested independently and are not compared with each other.
                Case 75
                    '診断(傷病)診断日存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.DIAGNOSIS_DT IS NOT NULL {0}", "MTI_DISEASE")
                ' END_DT here is the diagnosis column in MTI_DISEASE, not MTI_CH.END_DT, which
                ' case 45 tests. The ICD10_CD requirement applies as well.
                Case 76
                    '診断(傷病)終了日存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " & _
                        " AND MTI_DISEASE.END_DT IS NOT NULL {0}", "MTI_DISEASE")
                ' Only the flag is tested, with no ICD10_CD requirement, unlike cases 65 to 76.
                ' Each flagged diagnosis row adds one.
                Case 77
                    '診断(傷病)死亡傷病存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.DEATH_DISEASE_FLG =@DEATH_DISEASE_FLG {0}", "MTI_DISEASE")
                    ' The name is the same as @DEATH_DISEASE_FLG in the WHERE clause. A diagnosis
                    ' whose flag is NULL never equals the value and is not counted.
                    db.setParamDa("@DEATH_DISEASE_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@DEATH_DISEASE_FLG", -1)

                ' Unlike case 64, this requires the DEATH_DISEASE_FLG flag as well as
                ' DEATH_GRP_CD.
                Case 78
                    '診断(傷病)ICD10死因傷病名中項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.DEATH_DISEASE_FLG =@DEATH_DISEASE_FLG " & _
                        "  AND MTI_DISEASE.DEATH_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                    ' Case 78 uses the same -1 as case 77 and adds one more condition, so its rows
                    ' are a subset of case 77's. A flagged diagnosis without DEATH_GRP_CD counts
                    ' in case 77 only.
                    db.setParamDa("@DEATH_DISEASE_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@DEATH_DISEASE_FLG", -1)

                ' This tests DEATH_CAUSE_FLG, a column separate from DEATH_DISEASE_FLG in case 77.
                ' A diagnosis carrying both flags counts in each case.
                Case 79
                    '診断(傷病)死因存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.DEATH_CAUSE_FLG =@DEATH_CAUSE_FLG {0}", "MTI_DISEASE")
                    ' Case 80 uses the same -1, and its rows are the subset of this case that also
                    ' carry CAUSE_DEATH_GRP_CD.
                    db.setParamDa("@DEATH_CAUSE_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@DEATH_CAUSE_FLG", -1)

                ' This requires the DEATH_CAUSE_FLG flag as well as CAUSE_DEATH_GRP_CD, pairing
                ' with case 79.
                Case 80
                    '診断(傷病)ICD10死因中項目存在(継続性)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_DISEASE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
                        " WHERE MTI_DISEASE.DEATH_CAUSE_FLG =@DEATH_CAUSE_FLG " & _
                        "  AND MTI_DISEASE.CAUSE_DEATH_GRP_CD IS NOT NULL {0}", "MTI_DISEASE")
                    ' As in case 79, a NULL or other flag value fails the equality test, and the
                    ' diagnosis is left out whatever its CAUSE_DEATH_GRP_CD.
                    db.setParamDa("@DEATH_CAUSE_FLG", clsDB.Enum_dbType.INTEGER)
                    '値設定(固定）
                    db.setValDa("@DEATH_CAUSE_FLG", -1)

                ' This counts surgery rows: each MTI_OPE row of a stay adds one.
                Case 91
                    '手術(実数)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	WHERE MTI_OPE.PATIENT_NO IS NOT NULL {0}", "MTI_OPE")

                ' Each surgery row with an ICD9CM_CD adds one. The surgery table names this column
                ' ICD9CM_CD, while MTI_DISEASE in case 63 uses ICD9_CD.
                Case 92
                    '手術ICD-9-CM存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	WHERE MTI_OPE.ICD9CM_CD IS NOT NULL {0}", "MTI_OPE")

                ' Only L_GRP_CD is tested. Unlike the diagnosis checks, no ICD code is required
                ' alongside it.
                Case 93
                    '手術大項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                          "FROM MTI_CH" & _
                          "	INNER JOIN MTI_HSP" & _
                          "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                          "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                          "	INNER JOIN MTI_OPE" & _
                          "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                          "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                          "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                          "	WHERE MTI_OPE.L_GRP_CD IS NOT NULL {0}", "MTI_OPE")

                ' This tests M_GRP_CD on each surgery row, with no other column required.
                Case 94
                    '手術中項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	WHERE MTI_OPE.M_GRP_CD IS NOT NULL {0}", "MTI_OPE")

                ' For surgeries the third grouping level is DIGS3_GRP_CD, not S_GRP_CD as on
                ' diagnoses.
                Case 95
                    '手術小項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                         "FROM MTI_CH" & _
                         "	INNER JOIN MTI_HSP" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                         "	INNER JOIN MTI_OPE" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                         "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                         "	WHERE MTI_OPE.DIGS3_GRP_CD IS NOT NULL {0}", "MTI_OPE")

                ' OPE_DT is tested for presence only here. Cases 103 and 108 also compare it with
                ' the admission and discharge dates.
                Case 96
                    '手術年月日存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                         "FROM MTI_CH" & _
                         "	INNER JOIN MTI_HSP" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                         "	INNER JOIN MTI_OPE" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                         "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                         "	WHERE MTI_OPE.OPE_DT IS NOT NULL {0}", "MTI_OPE")

                ' OPE_TIME is tested independently of OPE_DT, so a surgery with a time but no date
                ' still counts here.
                Case 97
                    '手術開始時刻存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	WHERE MTI_OPE.OPE_TIME IS NOT NULL {0}", "MTI_OPE")

                ' END_DT here is the surgery column in MTI_OPE. It is unrelated to MTI_CH.END_DT
                ' in case 45 and MTI_DISEASE.END_DT in case 76.
                Case 98
                    '手術終了年月日存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	WHERE MTI_OPE.END_DT IS NOT NULL {0}", "MTI_OPE")

                ' Only the presence of END_TIME is tested. It is not compared with OPE_TIME.
                Case 99
                    '手術終了時刻存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                     "FROM MTI_CH" & _
                     "	INNER JOIN MTI_HSP" & _
                     "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                     "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                     "	INNER JOIN MTI_OPE" & _
                     "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                     "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                     "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                     "	WHERE MTI_OPE.END_TIME IS NOT NULL {0}", "MTI_OPE")

                ' SPT_DISEASE_NM is tested only for NULL. No master lookup is made on the name.
                Case 100
                    '手術病名存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                            "FROM MTI_CH" & _
                            "	INNER JOIN MTI_HSP" & _
                            "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                            "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                            "	INNER JOIN MTI_OPE" & _
                            "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                            "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                            "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                            "	WHERE MTI_OPE.SPT_DISEASE_NM IS NOT NULL {0}", "MTI_OPE")
                ' Only the presence of OPE_REQUIRED_TIME is tested. Its value is not checked
                ' against OPE_TIME or END_TIME.
                Case 101
                    '手術所要時間存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                           "FROM MTI_CH" & _
                           "	INNER JOIN MTI_HSP" & _
                           "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                           "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                           "	INNER JOIN MTI_OPE" & _
                           "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                           "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                           "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                           "	WHERE MTI_OPE.OPE_REQUIRED_TIME IS NOT NULL {0}", "MTI_OPE")

                ' EXISTS tests for at least one surgeon row per surgery without joining the
                ' surgeon table. A surgery with three surgeon rows therefore still counts once,
                ' and a join in its place would count it three times. The subquery matches on all
                ' four keys, including OPE_SERIAL_NO, so surgeons recorded for another surgery in
                ' the same stay do not count.
                Case 102
                    '術者存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                           "FROM MTI_CH" & _
                           "	INNER JOIN MTI_HSP" & _
                           "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                           "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                           "	INNER JOIN MTI_OPE" & _
                           "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                           "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                           "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                           "	WHERE EXISTS ( SELECT * FROM MTI_OPE_DOCTOR" & _
                           "				  WHERE MTI_OPE_DOCTOR.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                           "					AND MTI_OPE_DOCTOR.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                           "					AND MTI_OPE_DOCTOR.CH_NO			= MTI_OPE.CH_NO" & _
                           "					AND MTI_OPE_DOCTOR.OPE_SERIAL_NO	= MTI_OPE.OPE_SERIAL_NO" & _
                           "				) {0}", "MTI_OPE")

                ' A surgery counts if it has positive preoperative days, or if it took place on
                ' the admission date, where zero days is expected. For example, PRE_OPE_DAYS 0
                ' with OPE_DT equal to HSP_DT counts, while PRE_OPE_DAYS 0 on a later date does
                ' not. The INNER JOIN to MTM_OPE_DIV also drops surgeries whose OPE_DIV is not in
                ' the master. The parentheses keep an appended condition applying to both
                ' branches.
                Case 103
                    '術前時間存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                          "FROM MTI_CH" & _
                          "	INNER JOIN MTI_HSP" & _
                          "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                          "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                          "	INNER JOIN MTI_OPE" & _
                          "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                          "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                          "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                          "	INNER JOIN MTM_OPE_DIV" & _
                          "					 ON MTI_OPE.OPE_DIV			= MTM_OPE_DIV.OPE_DIV_CD" & _
                          "	WHERE (MTI_OPE.PRE_OPE_DAYS > 0 " & _
                          "	   OR  MTI_OPE.OPE_DT = MTI_HSP.HSP_DT) {0}", "MTI_OPE")

                ' The INNER JOIN to MTM_OPE_DIV already requires OPE_DIV to exist in the master.
                Case 104
                    '手術区分存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                         "FROM MTI_CH" & _
                         "	INNER JOIN MTI_HSP" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                         "	INNER JOIN MTI_OPE" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                         "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                         "	INNER JOIN MTM_OPE_DIV" & _
                         "					 ON MTI_OPE.OPE_DIV			= MTM_OPE_DIV.OPE_DIV_CD" & _
                         "	WHERE MTI_OPE.OPE_DIV IS NOT NULL {0}", "MTI_OPE")

                ' Only surgeries whose ANESTHESIA_DIV1 exists in MTM_ANESTHESIA are counted.
                Case 105
                    '麻酔->方法->麻酔手法1存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	INNER JOIN MTM_ANESTHESIA" & _
                        "					 ON MTI_OPE.ANESTHESIA_DIV1			= MTM_ANESTHESIA.ANESTHESIA_CD" & _
                        "	WHERE MTI_OPE.ANESTHESIA_DIV1 IS NOT NULL {0}", "MTI_OPE")

                ' ASST_DIV1 is checked against MTM_OPE_ASST_DIV.
                Case 106
                    '手術->方法->手術手技1存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                     "FROM MTI_CH" & _
                     "	INNER JOIN MTI_HSP" & _
                     "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                     "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                     "	INNER JOIN MTI_OPE" & _
                     "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                     "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                     "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                     "	INNER JOIN MTM_OPE_ASST_DIV" & _
                     "					 ON MTI_OPE.ASST_DIV1			= MTM_OPE_ASST_DIV.OPE_ASST_DIV_CD" & _
                     "	WHERE MTI_OPE.ASST_DIV1 IS NOT NULL {0}", "MTI_OPE")

                ' ASST_DIV2 is checked against a separate table, MTM_OPE_ASST_DIV2, not against
                ' the master used for ASST_DIV1.
                Case 107
                    '手術->方法->手術手技2存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	INNER JOIN MTM_OPE_ASST_DIV2" & _
                        "					 ON MTI_OPE.ASST_DIV2			= MTM_OPE_ASST_DIV2.OPE_ASST_DIV_CD" & _
                        "	WHERE MTI_OPE.ASST_DIV2 IS NOT NULL {0}", "MTI_OPE")

                ' This mirrors case 103 for postoperative days. Zero is accepted only when the
                ' surgery date equals the discharge date OUT_HSP_DT. The INNER JOIN to MTM_OPE_DIV
                ' again limits the count to surgeries with a known OPE_DIV.
                Case 108
                    '術後時間存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                         "FROM MTI_CH" & _
                         "	INNER JOIN MTI_HSP" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                         "	INNER JOIN MTI_OPE" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                         "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                         "	INNER JOIN MTM_OPE_DIV" & _
                         "					 ON MTI_OPE.OPE_DIV			= MTM_OPE_DIV.OPE_DIV_CD" & _
                         "	WHERE (MTI_OPE.AFTER_OPE_DAYS > 0 " & _
                         "	   OR  MTI_OPE.OPE_DT = MTI_HSP.OUT_HSP_DT) {0}", "MTI_OPE")

                ' Only the presence of SCORE_CD is tested. No master table is joined here, so any
                ' non-NULL code counts.
                Case 109
                    'スコアコードマスタ存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                         "FROM MTI_CH" & _
                         "	INNER JOIN MTI_HSP" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                         "	INNER JOIN MTI_OPE" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                         "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                         "	WHERE MTI_OPE.SCORE_CD IS NOT NULL {0}", "MTI_OPE")

                ' Only the presence of REMARKS1 is tested, with no master join.
                Case 110
                    '手術名マスタ存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	WHERE MTI_OPE.REMARKS1 IS NOT NULL {0}", "MTI_OPE")

                ' Only the presence of REMARKS2 is tested. Cases 110 and 111 are independent, so a
                ' surgery with both remarks counts in each.
                Case 111
                    '手術メモ存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_OPE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_OPE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_OPE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_OPE.CH_NO" & _
                        "	WHERE MTI_OPE.REMARKS2 IS NOT NULL {0}", "MTI_OPE")

                ' This counts care rows: each MTI_CARE row of a stay adds one.
                Case 121
                    '看護行為(実数)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_CARE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_CARE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_CARE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_CARE.CH_NO" & _
                        "	WHERE MTI_CARE.PATIENT_NO IS NOT NULL {0}", "MTI_CARE")

                ' Each care row with an ICD9CM_CD adds one. The column name is the same as in the
                ' surgery table in case 92.
                Case 122
                    'ICD-9CM存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                        "FROM MTI_CH" & _
                        "	INNER JOIN MTI_HSP" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                        "	INNER JOIN MTI_CARE" & _
                        "					 ON MTI_CH.PATIENT_NO		= MTI_CARE.PATIENT_NO" & _
                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_CARE.HSP_HISTORY_NO" & _
                        "					AND MTI_CH.CH_NO			= MTI_CARE.CH_NO" & _
                        "	WHERE " & _
                        "		MTI_CARE.ICD9CM_CD IS NOT NULL  {0}", "MTI_CARE")

                ' L_GRP_CD is read from MTI_CARE. The surgery column of the same name in case 93
                ' plays no part.
                Case 123
                    '処置行為大項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                    "FROM MTI_CH" & _
                    "	INNER JOIN MTI_HSP" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                    "	INNER JOIN MTI_CARE" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_CARE.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_CARE.HSP_HISTORY_NO" & _
                    "					AND MTI_CH.CH_NO			= MTI_CARE.CH_NO" & _
                    "	WHERE " & _
                    "		MTI_CARE.L_GRP_CD IS NOT NULL  {0}", "MTI_CARE")

                ' This tests M_GRP_CD on care rows, one count per MTI_CARE row.
                Case 124
                    '処置行為中項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                    "FROM MTI_CH" & _
                    "	INNER JOIN MTI_HSP" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                    "	INNER JOIN MTI_CARE" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_CARE.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_CARE.HSP_HISTORY_NO" & _
                    "					AND MTI_CH.CH_NO			= MTI_CARE.CH_NO" & _
                    "	WHERE " & _
                    "		MTI_CARE.M_GRP_CD IS NOT NULL  {0}", "MTI_CARE")

                ' As for surgeries, the third grouping level of care rows is DIGS3_GRP_CD.
                Case 125
                    '処置行為小項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                    "FROM MTI_CH" & _
                    "	INNER JOIN MTI_HSP" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                    "	INNER JOIN MTI_CARE" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_CARE.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_CARE.HSP_HISTORY_NO" & _
                    "					AND MTI_CH.CH_NO			= MTI_CARE.CH_NO" & _
                    "	WHERE " & _
                    "		MTI_CARE.DIGS3_GRP_CD IS NOT NULL  {0}", "MTI_CARE")

                ' Only the presence of CARE_DT is tested. The date is not compared with the
                ' START_DT or END_DT of the stay.
                Case 126
                    '処置日存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                    "FROM MTI_CH" & _
                    "	INNER JOIN MTI_HSP" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                    "	INNER JOIN MTI_CARE" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_CARE.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_CARE.HSP_HISTORY_NO" & _
                    "					AND MTI_CH.CH_NO			= MTI_CARE.CH_NO" & _
                    "	WHERE " & _
                    "		MTI_CARE.CARE_DT IS NOT NULL  {0}", "MTI_CARE")

                ' The WHERE test on the master column drops rows where the LEFT JOIN found
                ' nothing. Only care rows whose ASST_DIV exists in MTM_CARE_ASST_DIV are counted.
                Case 127
                    '処置行為マスタ存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                    "FROM MTI_CH" & _
                    "	INNER JOIN MTI_HSP" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                    "	INNER JOIN MTI_CARE" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_CARE.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_CARE.HSP_HISTORY_NO" & _
                    "					AND MTI_CH.CH_NO			= MTI_CARE.CH_NO" & _
                    "			LEFT JOIN " & _
                    "				MTM_CARE_ASST_DIV " & _
                    "			ON " & _
                    "				MTI_CARE.ASST_DIV = MTM_CARE_ASST_DIV.CARE_ASST_DIV_CD " & _
                    "	WHERE " & _
                    "		MTM_CARE_ASST_DIV.CARE_ASST_DIV_CD IS NOT NULL  {0}", "MTI_CARE")

                ' As in case 127, only care rows whose CARE_DIV exists in MTM_CARE_DIV are
                ' counted.
                Case 128
                    '処置行為区分マスタ存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                    "FROM MTI_CH" & _
                    "	INNER JOIN MTI_HSP" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                    "	INNER JOIN MTI_CARE" & _
                    "					 ON MTI_CH.PATIENT_NO		= MTI_CARE.PATIENT_NO" & _
                    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_CARE.HSP_HISTORY_NO" & _
                    "					AND MTI_CH.CH_NO			= MTI_CARE.CH_NO" & _
                    "			LEFT JOIN " & _
                    "				MTM_CARE_DIV " & _
                    "			ON " & _
                    "				MTI_CARE.CARE_DIV = MTM_CARE_DIV.CARE_DIV_CD " & _
                    "	WHERE " & _
                    "		MTM_CARE_DIV.CARE_DIV_CD IS NOT NULL  {0}", "MTI_CARE")

                ' This counts test rows: each MTI_TEST row of a stay adds one.
                Case 141
                    '検査(実数)
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                     "FROM MTI_CH" & _
                     "	INNER JOIN MTI_HSP" & _
                     "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                     "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                     "	INNER JOIN MTI_TEST" & _
                     "					 ON MTI_CH.PATIENT_NO		= MTI_TEST.PATIENT_NO" & _
                     "					AND MTI_CH.HSP_HISTORY_NO	= MTI_TEST.HSP_HISTORY_NO" & _
                     "					AND MTI_CH.CH_NO			= MTI_TEST.CH_NO" & _
                     "	WHERE MTI_TEST.PATIENT_NO IS NOT NULL {0}", "MTI_TEST")

                ' Test rows with an ICD9CM_CD are counted, one per MTI_TEST row.
                Case 142
                    '検診ICD-9CM存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	INNER JOIN MTI_TEST" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_TEST.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_TEST.HSP_HISTORY_NO" & _
                       "					AND MTI_CH.CH_NO			= MTI_TEST.CH_NO" & _
                       "	WHERE " & _
                       "		MTI_TEST.ICD9CM_CD IS NOT NULL  {0}", "MTI_TEST")


                ' This tests L_GRP_CD on test rows.
                Case 143
                    '検査大項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	INNER JOIN MTI_TEST" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_TEST.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_TEST.HSP_HISTORY_NO" & _
                       "					AND MTI_CH.CH_NO			= MTI_TEST.CH_NO" & _
                       "	WHERE " & _
                       "		MTI_TEST.L_GRP_CD IS NOT NULL  {0}", "MTI_TEST")

                ' This tests M_GRP_CD on test rows.
                Case 144
                    '検査中項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	INNER JOIN MTI_TEST" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_TEST.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_TEST.HSP_HISTORY_NO" & _
                       "					AND MTI_CH.CH_NO			= MTI_TEST.CH_NO" & _
                       "	WHERE " & _
                       "		MTI_TEST.M_GRP_CD IS NOT NULL  {0}", "MTI_TEST")

                ' This tests DIGS3_GRP_CD on test rows, in line with the care and surgery checks.
                Case 145
                    '検診小項目存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	INNER JOIN MTI_TEST" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_TEST.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_TEST.HSP_HISTORY_NO" & _
                       "					AND MTI_CH.CH_NO			= MTI_TEST.CH_NO" & _
                       "	WHERE " & _
                       "		MTI_TEST.DIGS3_GRP_CD IS NOT NULL  {0}", "MTI_TEST")

                ' Only the presence of TEST_DT is tested. Like CARE_DT in case 126, it is not
                ' compared with the stay dates.
                Case 146
                    '検査日存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	INNER JOIN MTI_TEST" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_TEST.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_TEST.HSP_HISTORY_NO" & _
                       "					AND MTI_CH.CH_NO			= MTI_TEST.CH_NO" & _
                       "	WHERE " & _
                       "		MTI_TEST.TEST_DT IS NOT NULL  {0}", "MTI_TEST")

                ' The WHERE test on the master column removes test rows whose ASST_DIV has no
                ' MTM_TEST_ASST_DIV row.
                Case 147
                    '検診マスタ存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	INNER JOIN MTI_TEST" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_TEST.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_TEST.HSP_HISTORY_NO" & _
                       "					AND MTI_CH.CH_NO			= MTI_TEST.CH_NO" & _
                       "			LEFT JOIN " & _
                       "				MTM_TEST_ASST_DIV " & _
                       "			ON " & _
                       "				MTI_TEST.ASST_DIV = MTM_TEST_ASST_DIV.TEST_ASST_DIV_CD " & _
                       "	WHERE " & _
                       "		MTM_TEST_ASST_DIV.TEST_ASST_DIV_CD IS NOT NULL  {0}", "MTI_TEST")

                ' The WHERE test removes test rows whose TEST_DIV has no MTM_TEST_DIV row.
                Case 148
                    '検診区分マスタ存在
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	INNER JOIN MTI_TEST" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_TEST.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_TEST.HSP_HISTORY_NO" & _
                       "					AND MTI_CH.CH_NO			= MTI_TEST.CH_NO" & _
                       "			LEFT JOIN " & _
                       "				MTM_TEST_DIV " & _
                       "			ON " & _
                       "				MTI_TEST.TEST_DIV = MTM_TEST_DIV.TEST_DIV_CD " & _
                       "	WHERE " & _
                       "		MTM_TEST_DIV.TEST_DIV_CD IS NOT NULL  {0}", "MTI_TEST")

                ' This counts stays whose end outcome has FIXED_CD 3. The WHERE test on
                ' MTM_OUT_HSP_OUTCOME discards rows where the LEFT JOIN found no master row, so
                ' stays with a missing or unknown END_OUTCOME_CD are not counted. The count is per
                ' stay, so a patient with several such stays counts several times. Case 162 counts
                ' the same rows per patient.
                Case 161
                    ' Nothing is passed as the second argument, as in cases 1 to 53, because no
                    ' detail table of the 61 to 148 ranges is joined. The {0} condition can refer
                    ' to MTI_CH, MTI_HSP and MTM_OUT_HSP_OUTCOME.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(MTI_CH.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		MTI_CH " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			LEFT JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "	WHERE " & _
                    "		MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD {0}", Nothing)
                    ' Declared for the WHERE test on MTM_OUT_HSP_OUTCOME.FIXED_CD. A stay whose
                    ' outcome is missing from the master has NULL there and never equals the
                    ' value.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' The same 3 is given to @FIXED_CD in case 51 and in every case from 161 to
                    ' 173, each time against the outcome master.
                    db.setValDa("@FIXED_CD", 3)
                ' This uses the same filter as case 161, but DISTINCT on the patient makes each
                ' patient count once. A patient with two matching stays gives 2 in case 161 and 1
                ' here. The {0} condition sits inside the derived table, so it is applied before
                ' DISTINCT. It may refer only to MTI_CH, MTI_HSP and MTM_OUT_HSP_OUTCOME, because
                ' the alias A is not in scope inside its own definition.
                Case 162
                    ' The join equalities guarantee a non-NULL PATIENT_NO in every derived row, so
                    ' COUNT(A.PATIENT_NO) is the number of distinct patients.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(A.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		(SELECT DISTINCT " & _
                    "			 MTI_CH.PATIENT_NO " & _
                    "		 FROM " & _
                    "			MTI_CH " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			LEFT JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "		 WHERE " & _
                    "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "			{0} ) A ", Nothing)
                    ' The parameter is used inside the derived table, so its test runs before
                    ' DISTINCT.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' Case 161 uses the same value. For the same {0} condition, this count of
                    ' distinct patients cannot exceed case 161's count of stays.
                    db.setValDa("@FIXED_CD", 3)
                ' This counts diagnosis rows, not stays. Each diagnosis of a stay whose end
                ' outcome has FIXED_CD 3, and whose division has FIXED_CD 1, adds one. @FIXED_CD
                ' and @FIXED_CD_EX test different master tables, so swapping their values changes
                ' the result. Because WHERE tests MTM_DISEASE_DIV, diagnoses with no division in
                ' the master are not counted, even though that join is a LEFT JOIN.
                Case 163
                    ' MTM_OUT_HSP_OUTCOME is joined with INNER here and with LEFT in case 161.
                    ' With the WHERE test on its FIXED_CD, both forms keep the same stays.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(MTI_CH.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		MTI_CH " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_DISEASE " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
                    "				AND " & _
                    "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "			LEFT JOIN " & _
                    "				MTM_DISEASE_DIV " & _
                    "			ON " & _
                    "				MTI_DISEASE.DISEASE_DIV = MTM_DISEASE_DIV.DISEASE_DIV_CD " & _
                    "	WHERE " & _
                    "		MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "		AND " & _
                    "		MTM_DISEASE_DIV.FIXED_CD = @FIXED_CD_EX {0}", Nothing)
                    ' This one is tested against MTM_OUT_HSP_OUTCOME.FIXED_CD, the end outcome of
                    ' the stay.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This one is tested against MTM_DISEASE_DIV.FIXED_CD. A second name is needed
                    ' because the two masters take different values.
                    db.setParamDa("@FIXED_CD_EX", clsDB.Enum_dbType.STRING)
                    ' 3 is the outcome value used by case 161.
                    db.setValDa("@FIXED_CD", 3)
                    ' 1 is the division value used in cases 17, 52 and 53.
                    db.setValDa("@FIXED_CD_EX", 1)
                ' MTI_DEATH joins MTI_CH on PATIENT_NO alone, so one death row matches every stay
                ' of that patient whose end outcome has FIXED_CD 3, across all admissions. The
                ' count is per joined row. A patient with one death row and two such stays gives 2
                ' here. Cases 165 to 168, 172 and 173 wrap the same join in SELECT DISTINCT on the
                ' patient so that each patient counts once.
                Case 164
                    ' If a patient has two MTI_DEATH rows whose location has FIXED_CD 1 and two
                    ' stays with outcome FIXED_CD 3, the join yields four rows and this case gives
                    ' 4.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(MTI_DEATH.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		MTI_DEATH " & _
                    "			INNER JOIN " & _
                    "				MTI_CH " & _
                    "			ON " & _
                    "				MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "			LEFT JOIN " & _
                    "				MTM_DEATH_LCT " & _
                    "			ON " & _
                    "				MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                    "	WHERE " & _
                    "		MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "		AND " & _
                    "		MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX {0}", Nothing)
                    ' Used against the outcome master of the stay.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' Used against MTM_DEATH_LCT.FIXED_CD. A death row with no location in that
                    ' master has NULL there and is removed.
                    db.setParamDa("@FIXED_CD_EX", clsDB.Enum_dbType.STRING)
                    ' 3 is the outcome value shared by cases 161 to 173.
                    db.setValDa("@FIXED_CD", 3)
                    ' Cases 165 to 168, 172 and 173 give @FIXED_CD_EX the same 1, so their
                    ' per-patient counts use the same location filter as this row count.
                    db.setValDa("@FIXED_CD_EX", 1)

                ' This counts distinct patients that pass the filter of case 164 and have a
                ' DEATH_DT. DISTINCT runs after WHERE, so a patient counts once if any one of the
                ' joined rows qualifies. The WHERE test on MTM_DEATH_LCT drops death rows whose
                ' location is not in that master. The {0} condition is applied inside the derived
                ' table, before DISTINCT.
                Case 165
                    ' All three tests apply to one joined row. The death columns repeat on every
                    ' stay of the patient, so one stay with outcome FIXED_CD 3 is enough for the
                    ' patient to count.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(A.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		(SELECT DISTINCT " & _
                    "			 MTI_DEATH.PATIENT_NO " & _
                    "		 FROM " & _
                    "			MTI_DEATH " & _
                    "			INNER JOIN " & _
                    "				MTI_CH " & _
                    "			ON " & _
                    "				MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "			LEFT JOIN " & _
                    "				MTM_DEATH_LCT " & _
                    "			ON " & _
                    "				MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                    "			WHERE " & _
                    "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "				AND " & _
                    "				MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" & _
                    "				AND " & _
                    "				MTI_DEATH.DEATH_DT IS NOT NULL " & _
                    "				{0} ) A ", Nothing)
                    ' This filters the outcome master, as in case 164.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This filters the location master, as in case 164.
                    db.setParamDa("@FIXED_CD_EX", clsDB.Enum_dbType.STRING)
                    ' 3, the same as in case 164.
                    db.setValDa("@FIXED_CD", 3)
                    ' 1, the same as in case 164. Case 165 is therefore the number of distinct
                    ' patients among case 164's rows whose death row also has a DEATH_DT.
                    db.setValDa("@FIXED_CD_EX", 1)

                ' This matches case 165 but requires DEATH_TIME instead of DEATH_DT.
                Case 166
                    ' A patient with a DEATH_DT but no DEATH_TIME counts in case 165 and not here.
                    ' The two checks are independent.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(A.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		(SELECT DISTINCT " & _
                    "			 MTI_DEATH.PATIENT_NO " & _
                    "		 FROM " & _
                    "			MTI_DEATH " & _
                    "			INNER JOIN " & _
                    "				MTI_CH " & _
                    "			ON " & _
                    "				MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "			LEFT JOIN " & _
                    "				MTM_DEATH_LCT " & _
                    "			ON " & _
                    "				MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                    "			WHERE " & _
                    "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "				AND " & _
                    "				MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" & _
                    "				AND " & _
                    "				MTI_DEATH.DEATH_TIME IS NOT NULL " & _
                    "				{0} ) A ", Nothing)
                    ' This filters the outcome master, as in case 165.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This filters the location master, as in case 165.
                    db.setParamDa("@FIXED_CD_EX", clsDB.Enum_dbType.STRING)
                    ' 3, the outcome value of cases 161 to 173.
                    db.setValDa("@FIXED_CD", 3)
                    ' 1, the location value of cases 164 to 168, 172 and 173.
                    db.setValDa("@FIXED_CD_EX", 1)
                ' The INNER JOIN to MTM_DEATH_DIV limits the count to death rows whose DEATH_DIV
                ' exists in that master. Otherwise this follows case 165: the same outcome and
                ' location filters, with distinct patients counted.
                Case 167
                    ' The equality join to MTM_DEATH_DIV means DEATH_DIV_CD is never NULL in
                    ' joined rows, so the IS NOT NULL test holds for each of them and the
                    ' filtering comes from the join. A death row with a NULL or unknown DEATH_DIV
                    ' drops out.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(A.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		(SELECT DISTINCT " & _
                    "			 MTI_DEATH.PATIENT_NO " & _
                    "		 FROM " & _
                    "			MTI_DEATH " & _
                    "			INNER JOIN " & _
                    "				MTI_CH " & _
                    "			ON " & _
                    "				MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "			INNER JOIN " & _
                    "				MTM_DEATH_DIV " & _
                    "			ON " & _
                    "				MTI_DEATH.DEATH_DIV = MTM_DEATH_DIV.DEATH_DIV_CD " & _
                    "			LEFT JOIN " & _
                    "				MTM_DEATH_LCT " & _
                    "			ON " & _
                    "				MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                    "			WHERE " & _
                    "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "				AND " & _
                    "				MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" & _
                    "				AND " & _
                    "				MTM_DEATH_DIV.DEATH_DIV_CD IS NOT NULL " & _
                    "				{0} ) A ", Nothing)
                    ' This filters the outcome master.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This filters the location master, tested in WHERE after its LEFT JOIN.
                    db.setParamDa("@FIXED_CD_EX", clsDB.Enum_dbType.STRING)
                    ' 3, as in case 165.
                    db.setValDa("@FIXED_CD", 3)
                    ' 1, as in case 165.
                    db.setValDa("@FIXED_CD_EX", 1)
                ' Any non-NULL AUTOPSY_CHK counts here. Case 172 narrows this to the value 1.
                Case 168
                    ' The test is on the death row. DISTINCT makes a patient count once, even if
                    ' several death rows have AUTOPSY_CHK set or several stays qualify.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(A.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		(SELECT DISTINCT " & _
                    "			 MTI_DEATH.PATIENT_NO " & _
                    "		 FROM " & _
                    "			MTI_DEATH " & _
                    "			INNER JOIN " & _
                    "				MTI_CH " & _
                    "			ON " & _
                    "				MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "			LEFT JOIN " & _
                    "				MTM_DEATH_LCT " & _
                    "			ON " & _
                    "				MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                    "			WHERE " & _
                    "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "				AND " & _
                    "				MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" & _
                    "				AND " & _
                    "				MTI_DEATH.AUTOPSY_CHK IS NOT NULL " & _
                    "				{0} ) A ", Nothing)
                    ' This filters the outcome master.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This filters the location master.
                    db.setParamDa("@FIXED_CD_EX", clsDB.Enum_dbType.STRING)
                    ' 3, as in case 165.
                    db.setValDa("@FIXED_CD", 3)
                    ' 1, as in case 165.
                    db.setValDa("@FIXED_CD_EX", 1)
                ' The parentheses group the two flag tests so that the FIXED_CD test and any
                ' appended condition apply to both branches. Without them, AND binds tighter than
                ' OR, and DEATH_CAUSE_FLG rows would pass without the outcome filter. A diagnosis
                ' carrying both flags is one row and counts once here, but once in case 170 and
                ' again in case 171, so the sum of 170 and 171 can exceed this count.
                Case 169
                    ' Each diagnosis row on a stay with outcome FIXED_CD 3 counts once when either
                    ' flag matches. For example, three such diagnoses, one with each flag alone
                    ' and one with both, give 3 here, 2 in case 170 and 2 in case 171.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(MTI_CH.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		MTI_CH " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_DISEASE " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
                    "				AND " & _
                    "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "	WHERE " & _
                    "		MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "		AND " & _
                    "		(MTI_DISEASE.DEATH_DISEASE_FLG = @DEATH_DISEASE_FLG" & _
                    "		OR " & _
                    "		MTI_DISEASE.DEATH_CAUSE_FLG = @DEATH_CAUSE_FLG) " & _
                    " {0}", Nothing)
                    ' Both flag parameters get -1, but each name in the SQL needs its own declared
                    ' parameter.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This one is used by the first branch of the OR.
                    db.setParamDa("@DEATH_DISEASE_FLG", clsDB.Enum_dbType.STRING)
                    ' This one is used by the second branch of the OR.
                    db.setParamDa("@DEATH_CAUSE_FLG", clsDB.Enum_dbType.STRING)
                    ' 3, the outcome value of cases 161 to 173.
                    db.setValDa("@FIXED_CD", 3)
                    ' -1, as case 77 uses for the same column.
                    db.setValDa("@DEATH_DISEASE_FLG", -1)
                    ' -1, as case 79 uses for the same column.
                    db.setValDa("@DEATH_CAUSE_FLG", -1)
                ' This adds the outcome filter to the condition of case 77. Only flagged diagnoses
                ' on stays whose end outcome has FIXED_CD 3 are counted.
                Case 170
                    ' The count is per diagnosis row, not per stay or per patient, so a stay with
                    ' two flagged diagnoses adds 2.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(MTI_CH.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		MTI_CH " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_DISEASE " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
                    "				AND " & _
                    "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "	WHERE " & _
                    "		MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "		AND " & _
                    "		MTI_DISEASE.DEATH_DISEASE_FLG = @DEATH_DISEASE_FLG" & _
                    " {0}", Nothing)
                    ' This filters the outcome master of the stay.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This is tested against DEATH_DISEASE_FLG in WHERE.
                    db.setParamDa("@DEATH_DISEASE_FLG", clsDB.Enum_dbType.STRING)
                    ' 3, as in case 169.
                    db.setValDa("@FIXED_CD", 3)
                    ' -1, as in case 169, so every row counted here is also counted there.
                    db.setValDa("@DEATH_DISEASE_FLG", -1)
                ' Counts only DEATH_CAUSE_FLG rows. A diagnosis that also has DEATH_DISEASE_FLG is
                ' counted in case 170 as well.
                Case 171
                    ' Each row is a diagnosis with DEATH_CAUSE_FLG on a stay with outcome FIXED_CD
                    ' 3. Case 79 applies the same flag without the outcome filter.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(MTI_CH.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		MTI_CH " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_DISEASE " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
                    "				AND " & _
                    "				MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "	WHERE " & _
                    "		MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "		AND " & _
                    "		MTI_DISEASE.DEATH_CAUSE_FLG = @DEATH_CAUSE_FLG {0}", Nothing)
                    ' This filters the outcome master of the stay.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This is tested against DEATH_CAUSE_FLG in WHERE.
                    db.setParamDa("@DEATH_CAUSE_FLG", clsDB.Enum_dbType.STRING)
                    ' 3, as in case 169.
                    db.setValDa("@FIXED_CD", 3)
                    ' -1, as in case 169, so every row counted here is also counted there.
                    db.setValDa("@DEATH_CAUSE_FLG", -1)
                ' AUTOPSY_CHK is compared with the fixed value 1, not -1 as the flag columns are.
                Case 172
                    ' This uses the same joins and the same outcome and location filters as case
                    ' 168, plus a value test that also rules out NULL. The patients counted here
                    ' are therefore a subset of case 168's.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(A.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		(SELECT DISTINCT " & _
                    "			 MTI_DEATH.PATIENT_NO " & _
                    "		 FROM " & _
                    "			MTI_DEATH " & _
                    "			INNER JOIN " & _
                    "				MTI_CH " & _
                    "			ON " & _
                    "				MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "			LEFT JOIN " & _
                    "				MTM_DEATH_LCT " & _
                    "			ON " & _
                    "				MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                    "			WHERE " & _
                    "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "				AND " & _
                    "				MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" & _
                    "				AND " & _
                    "				MTI_DEATH.AUTOPSY_CHK = @AUTOPSY_CHK" & _
                    "				{0} ) A ", Nothing)
                    ' This filters the outcome master.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This filters the location master.
                    db.setParamDa("@FIXED_CD_EX", clsDB.Enum_dbType.STRING)
                    ' This is tested against AUTOPSY_CHK. A NULL or other value fails the
                    ' equality.
                    db.setParamDa("@AUTOPSY_CHK", clsDB.Enum_dbType.STRING)
                    ' 3, as in case 168.
                    db.setValDa("@FIXED_CD", 3)
                    ' 1, as in case 168.
                    db.setValDa("@FIXED_CD_EX", 1)
                    ' Only a death row whose AUTOPSY_CHK equals 1 qualifies the patient.
                    db.setValDa("@AUTOPSY_CHK", 1)
                ' This matches case 165 but requires AUTOPSY_NO.
                Case 173
                    ' AUTOPSY_NO is tested for presence only. It is independent of AUTOPSY_CHK in
                    ' cases 168 and 172.
                    setSubSql(db, " SELECT " & _
                    "		COUNT(A.PATIENT_NO) AS COUNTER " & _
                    " FROM " & _
                    "		(SELECT DISTINCT " & _
                    "			 MTI_DEATH.PATIENT_NO " & _
                    "		 FROM " & _
                    "			MTI_DEATH " & _
                    "			INNER JOIN " & _
                    "				MTI_CH " & _
                    "			ON " & _
                    "				MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                    "			INNER JOIN " & _
                    "				MTI_HSP " & _
                    "			ON " & _
                    "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                    "				AND " & _
                    "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                    "			INNER JOIN " & _
                    "				MTM_OUT_HSP_OUTCOME " & _
                    "			ON " & _
                    "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                    "			LEFT JOIN " & _
                    "				MTM_DEATH_LCT " & _
                    "			ON " & _
                    "				MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                    "			WHERE " & _
                    "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                    "				AND " & _
                    "				MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" & _
                    "				AND " & _
                    "				MTI_DEATH.AUTOPSY_NO IS NOT NULL " & _
                    "				{0} ) A ", Nothing)
                    ' This filters the outcome master.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    ' This filters the location master.
                    db.setParamDa("@FIXED_CD_EX", clsDB.Enum_dbType.STRING)
                    ' 3, as in case 165.
                    db.setValDa("@FIXED_CD", 3)
                    ' 1, as in case 165.
                    db.setValDa("@FIXED_CD_EX", 1)
                ' The FIXED_CD3 test in WHERE drops stays whose START_CNL_CD has no MTM_HSP_CNL
                ' row, even though the join is a LEFT JOIN. The route filter matches case 42.
                ' Cases 182 to 184 add a referral-source field on top of it.
                Case 181
                    ' 入棟時経路
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	LEFT JOIN MTM_HSP_CNL" & _
                       "					 ON MTI_CH.START_CNL_CD		= MTM_HSP_CNL.HSP_CNL_CD" & _
                       " WHERE " & _
                       "		MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3 {0}", Nothing)
                    '値設定(固定）
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    ' 5 matches case 42, so for the same condition this case and case 42 count the
                    ' same stays.
                    db.setValDa("@FIXED_CD3", 5)
                ' This adds INTRODUCED_CD presence to the filter of case 181, so its count never
                ' exceeds case 181's. A stay with that route but no code counts in case 181 only.
                Case 182
                    ' 紹介元機関コード
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	LEFT JOIN MTM_HSP_CNL" & _
                       "					 ON MTI_CH.START_CNL_CD		= MTM_HSP_CNL.HSP_CNL_CD" & _
                       " WHERE " & _
                       "		MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
                       "		AND " & _
                       "		MTI_CH.INTRODUCED_CD IS NOT NULL  {0}", Nothing)
                    '値設定(固定）
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    ' The same 5 as in case 181.
                    db.setValDa("@FIXED_CD3", 5)
                ' This adds INTRODUCED_NM presence to the route filter of case 181. It is checked
                ' independently of INTRODUCED_CD in case 182.
                Case 183
                    ' 紹介元機関名
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                       "FROM MTI_CH" & _
                       "	INNER JOIN MTI_HSP" & _
                       "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                       "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                       "	LEFT JOIN MTM_HSP_CNL" & _
                       "					 ON MTI_CH.START_CNL_CD		= MTM_HSP_CNL.HSP_CNL_CD" & _
                       " WHERE " & _
                       "		MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
                       "		AND " & _
                       "		MTI_CH.INTRODUCED_NM IS NOT NULL  {0}", Nothing)
                    '値設定(固定）
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    ' The same 5 as in case 181.
                    db.setValDa("@FIXED_CD3", 5)
                ' This adds INTRODUCED_DOCTOR_NM presence to the route filter of case 181. A stay
                ' with a referring doctor's name but another route is not counted.
                Case 184
                    ' 紹介元機関医師名
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                         "FROM MTI_CH" & _
                         "	INNER JOIN MTI_HSP" & _
                         "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                         "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                         "	LEFT JOIN MTM_HSP_CNL" & _
                         "					 ON MTI_CH.START_CNL_CD		= MTM_HSP_CNL.HSP_CNL_CD" & _
                         " WHERE " & _
                         "		MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
                         "		AND " & _
                         "		MTI_CH.INTRODUCED_DOCTOR_NM IS NOT NULL  {0}", Nothing)
                    '値設定(固定）
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    ' The same 5 as in case 181.
                    db.setValDa("@FIXED_CD3", 5)
                ' Cases 185 to 188 apply the same FIXED_CD3 = 5 filter to the discharge route in
                ' MTM_OUT_HSP_CNL. Cases 186 to 188 add a referral-destination field.
                Case 185
                    ' 退棟先経路
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                            "FROM MTI_CH" & _
                            "	INNER JOIN MTI_HSP" & _
                            "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                            "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                            "	LEFT JOIN MTM_OUT_HSP_CNL" & _
                            "					 ON MTI_CH.END_CNL_CD		= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" & _
                            " WHERE " & _
                            "		MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
                            " {0}", Nothing)
                    '値設定(固定）
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    ' 5 matches case 48, which filters the end route on FIXED_CD3 through an INNER
                    ' JOIN. The WHERE test here makes the LEFT JOIN keep the same stays.
                    db.setValDa("@FIXED_CD3", 5)
                ' This adds REFERENCE_CD presence to the filter of case 185, so its count never
                ' exceeds case 185's.
                Case 186
                    ' 紹介先機関コード
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                            "FROM MTI_CH" & _
                            "	INNER JOIN MTI_HSP" & _
                            "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                            "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                            "	LEFT JOIN MTM_OUT_HSP_CNL" & _
                            "					 ON MTI_CH.END_CNL_CD		= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" & _
                            " WHERE " & _
                            "		MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
                            "		AND " & _
                            "		MTI_CH.REFERENCE_CD IS NOT NULL  {0}", Nothing)
                    '値設定(固定）
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    ' The same 5 as in case 185.
                    db.setValDa("@FIXED_CD3", 5)
                ' This adds REFERENCE_NM presence to the route filter of case 185. It is checked
                ' independently of REFERENCE_CD in case 186.
                Case 187
                    ' 紹介先機関名
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                             "FROM MTI_CH" & _
                             "	INNER JOIN MTI_HSP" & _
                             "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                             "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                             "	LEFT JOIN MTM_OUT_HSP_CNL" & _
                             "					 ON MTI_CH.END_CNL_CD		= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" & _
                             " WHERE " & _
                             "		MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
                             "		AND " & _
                             "		MTI_CH.REFERENCE_NM IS NOT NULL  {0}", Nothing)
                    '値設定(固定）
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    ' The same 5 as in case 185.
                    db.setValDa("@FIXED_CD3", 5)
                ' This adds REFERENCE_DOCTOR_NM presence to the route filter of case 185. A stay
                ' with that name but an end route without FIXED_CD3 5 is not counted.
                Case 188
                    ' 紹介先機関医師名
                    setSubSql(db, "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER  " & _
                           "FROM MTI_CH" & _
                           "	INNER JOIN MTI_HSP" & _
                           "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                           "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
                           "	LEFT JOIN MTM_OUT_HSP_CNL" & _
                           "					 ON MTI_CH.END_CNL_CD		= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" & _
                           " WHERE " & _
                           "		MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" & _
                           "		AND " & _
                           "		MTI_CH.REFERENCE_DOCTOR_NM IS NOT NULL  {0}", Nothing)
                    '値設定(固定）
                    db.setParamDa("@FIXED_CD3", clsDB.Enum_dbType.STRING)
                    ' The same 5 as in case 185. This is the last case, so a prcId above 188
                    ' matches no branch and the method leaves without building a query.
                    db.setValDa("@FIXED_CD3", 5)
            End Select

        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its original stack trace.
            ' The caller receives it unchanged.
            Throw
        End Try

    End Sub

End Class
