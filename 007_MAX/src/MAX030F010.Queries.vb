' Builds the SQL statement for one query, chosen by prcId, over MTI_HSP and its related MTI_CH,
' MTI_OPE, MTI_WARD, MTI_EMERGENCY, MTI_CB and MTI_DISEASE rows, and loads it into the db object.
' Most cases pass a template holding a {0} slot to setSubSql; the per-record lookups build a
' complete parameterized string in sql and hand it straight to db.setSQLDa. Count cases return one
' COUNTER column, while list and lookup cases return rows. Cases that need fixed codes or flags
' declare and fill them on db after the SQL is set. Cases 21, 22, 33 and 34 choose their date rule
' from strENV0067 or strENV0071.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports XCM.DBMaintenance

Partial Public Class MAX030F010
    Inherits MAX000F020

#Region "SQL生成"
    ''' <summary>
    ''' SQL文字列設定メソッド
    ''' </summary>
    ''' <param name="db">ＤＢオブジェクト</param>
    ''' <param name="sql">設定するSQL文字列</param>
    ''' <param name="prcId">処理区分</param>
    Private Sub setSQL(ByRef db As XCM.clsDB, ByRef sql As String, Optional ByVal prcId As Integer = 0)

        'ログ出力
        log(XCM.clsSysMst.logLevel.logDBG, "setSQL", "SQL文作成 Start")

        ' Every exception from the SQL setup or the db calls passes through this block and is
        ' rethrown to the caller.
        Try

            ' prcId defaults to 0, which matches no Case, so a call without it sets no SQL and
            ' leaves db and sql unchanged.
            Select Case prcId

                'データ数取得用
                Case 1

                    ' Counts MTI_HSP rows only, with no join, so COUNTER is the number of rows
                    ' that pass the filter put in {0}. The True flag is used wherever {0} is the
                    ' first filter in the template; every template that already has its own WHERE
                    ' passes False.
                    setSubSql(db, " SELECT " & _
    "		COUNT(MTI_HSP.PATIENT_NO) AS COUNTER " & _
    " FROM " & _
    "		MTI_HSP " & _
    " {0}", True)

                    '一覧用
                Case 2

                    ' Lists MTI_HSP rows together with the patient name. The LEFT JOIN keeps an
                    ' MTI_HSP row even when XTI_BASICINFO has no match; in that case PATIENT_NM
                    ' comes back as NULL.
                    setSubSql(db, " SELECT " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		XTI_BASICINFO.PATIENT_NM, " & _
    "		MTI_HSP.HSP_HISTORY_NO, " & _
    "		MTI_HSP.HSP_DT, " & _
    "		MTI_HSP.OUT_HSP_DT, " & _
    "		MTI_HSP.BYOREKI_NO, " & _
    "		MTI_HSP.DEPT_CD, " & _
    "		MTI_HSP.DOCTOR_CD " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "			LEFT JOIN " & _
    "				XTI_BASICINFO " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    " {0}", True)

                    '入院
                    '重複データ取得用
                Case 3

                    ' Finds the same patient's MTI_HSP rows with a lower HSP_HISTORY_NO than the
                    ' given one. @PATIENT_NO and @HSP_HISTORY_NO are not declared in this case, so
                    ' they must be bound on db after this call and before the query runs.
                    sql = " SELECT " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO, " & _
    "		MTI_HSP.HSP_DT, " & _
    "		MTI_HSP.OUT_HSP_DT " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "	WHERE " & _
    "		MTI_HSP.PATIENT_NO = @PATIENT_NO " & _
    "    AND " & _
    "		MTI_HSP.HSP_HISTORY_NO < @HSP_HISTORY_NO"

                    ' With HSP_HISTORY_NO sorted descending, the nearest earlier row comes first.
                    ' For example, with @HSP_HISTORY_NO = 5 and stored histories 2, 4 and 6, the
                    ' rows come back as 4 and then 2.
                    sql = sql & " ORDER BY " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO DESC "

                    'SQLをセット
                    db.setSQLDa(sql, False)

                    'デバッグの場合
                    If System.Diagnostics.Debugger.IsAttached Then
                        ' The finished statement is written to the debug output only while a
                        ' debugger is attached, so normal runs print nothing.
                        System.Diagnostics.Debug.Print(sql)
                    End If

                Case 4

                    ' This is the mirror of case 3. It finds rows for the same patient with a
                    ' higher HSP_HISTORY_NO, and it needs the same two parameters bound after the
                    ' call.
                    sql = " SELECT " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO, " & _
    "		MTI_HSP.HSP_DT, " & _
    "		MTI_HSP.OUT_HSP_DT " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "	WHERE " & _
    "		MTI_HSP.PATIENT_NO = @PATIENT_NO " & _
    "    AND " & _
    "		MTI_HSP.HSP_HISTORY_NO > @HSP_HISTORY_NO"

                    ' The ascending order puts the nearest later row first. With @HSP_HISTORY_NO =
                    ' 5 and histories 2, 4, 6 and 7, the rows come back as 6 and then 7.
                    sql = sql & " ORDER BY " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO "

                    'SQLをセット
                    db.setSQLDa(sql, False)

                    'デバッグの場合
                    If System.Diagnostics.Debugger.IsAttached Then
                        System.Diagnostics.Debug.Print(sql)
                    End If

                Case 5

                    ' Counts the (PATIENT_NO, HSP_HISTORY_NO) pairs that have more than one joined
                    ' MTI_CH row. A row is joined only if its end outcome maps to FIXED_CD
                    ' @FIXED_CD_A and its start code's FIXED_CD differs from @FIXED_CD_B. ISNULL
                    ' turns a NULL FIXED_CD into '', so such rows still pass the <> test. An
                    ' admission with two qualifying MTI_CH rows groups to 2 > 1 and adds 1 to
                    ' COUNTER; an admission with one such row adds nothing.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.PATIENT_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT DISTINCT " & _
    "			MTI_HSP.PATIENT_NO, " & _
    "			MTI_HSP.HSP_HISTORY_NO " & _
    "		 FROM " & _
    "			MTI_HSP " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					MTI_CH " & _
    "				ON " & _
    "					MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND " & _
    "					MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "				INNER JOIN " & _
    "					MTM_OUT_HSP_OUTCOME " & _
    "				ON " & _
    "					MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
    "					AND " & _
    "					MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD_A" & _
    "				INNER JOIN " & _
    "					MTM_HSP_CNL " & _
    "				ON " & _
    "					MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
    "					AND " & _
    "					ISNULL(MTM_HSP_CNL.FIXED_CD, '') <> @FIXED_CD_B" & _
    "		 {0}" & _
    " GROUP BY " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO " & _
    "	HAVING COUNT(MTI_HSP.HSP_HISTORY_NO) > 1) AS TMP ", True)

                    ' Each parameter is declared with its type before its value is assigned, and
                    ' the same order is followed in every case below.
                    db.setParamDa("@FIXED_CD_A", clsDB.Enum_dbType.STRING)
                    db.setParamDa("@FIXED_CD_B", clsDB.Enum_dbType.STRING)

                    ' The join requires the end outcome's FIXED_CD to equal 3.
                    db.setValDa("@FIXED_CD_A", 3)
                    ' The start code's FIXED_CD must not equal 9.
                    db.setValDa("@FIXED_CD_B", 9)

                Case 6

                    ' Counts the admissions that have more than one MTI_CH × MTI_DISEASE pair
                    ' whose HSP_CHANCE_DISEASE_FLG matches the flag. The join multiplies rows, so
                    ' two flagged disease rows on one MTI_CH row also give 2 > 1 and count the
                    ' admission, exactly as two MTI_CH rows with one flagged disease each would.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.PATIENT_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT " & _
    "			MTI_HSP.PATIENT_NO, " & _
    "			COUNT(MTI_HSP.HSP_HISTORY_NO) AS COUNTER " & _
    "		 FROM " & _
    "			MTI_HSP " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					(MTI_CH " & _
    "						INNER JOIN " & _
    "							MTI_DISEASE " & _
    "						ON " & _
    "							MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
    "							AND " & _
    "							MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
    "							AND " & _
    "							MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
    "							AND " & _
    "							MTI_DISEASE.HSP_CHANCE_DISEASE_FLG = @HSP_CHANCE_DISEASE_FLG) " & _
    "				ON " & _
    "					MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND " & _
    "					MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "		 {0}" & _
    " GROUP BY " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO " & _
    "	HAVING COUNT(MTI_HSP.HSP_HISTORY_NO) > 1) AS TMP ", True)

                    ' The same -1 value is used for the flags in cases 7 and 8. These flags are
                    ' bound as INTEGER, unlike the STRING FIXED_CD parameters.
                    db.setParamDa("@HSP_CHANCE_DISEASE_FLG", clsDB.Enum_dbType.INTEGER)
                    db.setValDa("@HSP_CHANCE_DISEASE_FLG", -1)

                ' Case 7 has the same shape as case 6, but it tests DISEASE_MED_RES_FLG1 instead.
                Case 7

                    ' An admission contributes 1 to COUNTER when its joined rows with
                    ' DISEASE_MED_RES_FLG1 = -1 number at least two, whether they come from
                    ' different MTI_CH rows or from one.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.PATIENT_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT " & _
    "			MTI_HSP.PATIENT_NO, " & _
    "			COUNT(MTI_HSP.HSP_HISTORY_NO) AS COUNTER " & _
    "		 FROM " & _
    "			MTI_HSP " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					(MTI_CH " & _
    "						INNER JOIN " & _
    "							MTI_DISEASE " & _
    "						ON " & _
    "							MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
    "							AND " & _
    "							MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
    "							AND " & _
    "							MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
    "							AND " & _
    "							MTI_DISEASE.DISEASE_MED_RES_FLG1 = @DISEASE_MED_RES_FLG1) " & _
    "				ON " & _
    "					MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND " & _
    "					MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "		 {0}" & _
    " GROUP BY " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO " & _
    "	HAVING COUNT(MTI_HSP.HSP_HISTORY_NO) > 1) AS TMP ", True)

                    db.setParamDa("@DISEASE_MED_RES_FLG1", clsDB.Enum_dbType.INTEGER)
                    db.setValDa("@DISEASE_MED_RES_FLG1", -1)

                ' Case 8 has the same shape as cases 6 and 7, but it tests DISEASE_MED_RES_FLG2
                ' instead.
                Case 8

                    ' The parenthesized MTI_CH-to-MTI_DISEASE join is resolved first, so only
                    ' MTI_CH rows that carry a matching disease row take part in the outer join to
                    ' MTI_HSP.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.PATIENT_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT " & _
    "			MTI_HSP.PATIENT_NO, " & _
    "			COUNT(MTI_HSP.HSP_HISTORY_NO) AS COUNTER " & _
    "		 FROM " & _
    "			MTI_HSP " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					(MTI_CH " & _
    "						INNER JOIN " & _
    "							MTI_DISEASE " & _
    "						ON " & _
    "							MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
    "							AND " & _
    "							MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
    "							AND " & _
    "							MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
    "							AND " & _
    "							MTI_DISEASE.DISEASE_MED_RES_FLG2 = @DISEASE_MED_RES_FLG2) " & _
    "				ON " & _
    "					MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND " & _
    "					MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "		 {0}" & _
    " GROUP BY " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO " & _
    "	HAVING COUNT(MTI_HSP.HSP_HISTORY_NO) > 1) AS TMP ", True)

                    db.setParamDa("@DISEASE_MED_RES_FLG2", clsDB.Enum_dbType.INTEGER)
                    db.setValDa("@DISEASE_MED_RES_FLG2", -1)

                Case 9

                    ' Lists admissions much like case 2, with the patient name, BYOREKI_NO,
                    ' DEPT_CD, DOCTOR_CD and OUT_HSP_DT but without HSP_DT. The LEFT JOIN keeps
                    ' rows that lack basic info.
                    setSubSql(db, " SELECT " & _
    "		MTI_HSP.PATIENT_NO, " & _
    "		MTI_HSP.HSP_HISTORY_NO, " & _
    "		MTI_HSP.BYOREKI_NO, " & _
    "		XTI_BASICINFO.PATIENT_NM, " & _
    "		MTI_HSP.DEPT_CD, " & _
    "		MTI_HSP.DOCTOR_CD, " & _
    "		MTI_HSP.OUT_HSP_DT " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "			LEFT JOIN " & _
    "				XTI_BASICINFO " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "	{0}", True)

                ' Case 10 returns the START_DT and END_DT of one admission's MTI_CH rows in CH_NO
                ' order. It skips any row whose START_CNL_CD appears among the MTM_HSP_CNL codes
                ' with the given FIXED_CD.
                Case 10

                    'SQL文字列
                    sql = "SELECT START_DT,END_DT" & _
                        "	 FROM MTI_CH" & _
                        "	WHERE PATIENT_NO = @PATIENT_NO" & _
                        "	  AND HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
                        "   AND START_CNL_CD NOT IN ( SELECT HSP_CNL_CD FROM MTM_HSP_CNL WHERE FIXED_CD = @FIXED_CD)" & _
                        "	ORDER BY CH_NO"

                    'SQLをセット
                    db.setSQLDa(sql, False)

                    'デバッグの場合
                    If System.Diagnostics.Debugger.IsAttached Then
                        ' None of @PATIENT_NO, @HSP_HISTORY_NO or @FIXED_CD is declared in this
                        ' case, so all three have to be bound on db before the statement runs.
                        System.Diagnostics.Debug.Print(sql)
                    End If

                    'データ数取得用
                Case 11

                    ' Counts distinct patients, not admissions. A patient is counted when an
                    ' admission has at least one MTI_CH row, an OUT_HSP_OUTCOME_CD whose FIXED_CD
                    ' is 3, and the patient has any MTI_DEATH row. A patient with two such
                    ' admissions still adds only 1 to COUNTER.
                    setSubSql(db, " SELECT " & _
    "		COUNT(DISTINCT MTI_HSP.PATIENT_NO) AS COUNTER " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "			INNER JOIN " & _
    "				MTI_CH " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "				AND " & _
    "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "			INNER JOIN " & _
    "				MTM_OUT_HSP_OUTCOME " & _
    "			ON " & _
    "				MTI_HSP.OUT_HSP_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
    "				AND " & _
    "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
    "			INNER JOIN " & _
    "				MTI_DEATH " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = MTI_DEATH.PATIENT_NO " & _
    "	{0}", True)

                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 3)

                ' Case 12 narrows case 11. It also requires an XTI_BASICINFO row and an MTI_DEATH
                ' row whose DEATH_DT differs from the admission's OUT_HSP_DT.
                Case 12

                    ' Because the DEATH_DT test sits in the join, a patient counts if any one of
                    ' their MTI_DEATH rows has a different date, even when another row matches
                    ' OUT_HSP_DT.
                    setSubSql(db, " SELECT " & _
    "		COUNT(DISTINCT MTI_HSP.PATIENT_NO) AS COUNTER " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "			INNER JOIN " & _
    "				XTI_BASICINFO " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "			INNER JOIN " & _
    "				MTI_CH " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "				AND " & _
    "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "			INNER JOIN " & _
    "				MTM_OUT_HSP_OUTCOME " & _
    "			ON " & _
    "				MTI_HSP.OUT_HSP_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
    "				AND " & _
    "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD " & _
    "			INNER JOIN " & _
    "				MTI_DEATH " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = MTI_DEATH.PATIENT_NO " & _
    "				AND " & _
    "				MTI_HSP.OUT_HSP_DT <> MTI_DEATH.DEATH_DT " & _
    "	{0}", True)

                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 3)

                Case 13

                    ' Counts every MTI_CH row that has a matching MTI_HSP row and passes the {0}
                    ' filter. An MTI_CH row with no matching admission is never counted.
                    setSubSql(db, " SELECT " & _
    "		COUNT(MTI_CH.CH_NO) AS COUNTER " & _
    "	FROM " & _
    "		MTI_HSP " & _
    "			INNER JOIN " & _
    "				MTI_CH " & _
    "			ON " & _
    "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "				AND " & _
    "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "	{0}", True)

                Case 14

                    ' Lists MTI_CH rows whose START_CNL_CD maps to an MTM_HSP_CNL code with
                    ' FIXED_CD 1. The final INNER JOIN tests MTI_CH columns, so an admission
                    ' without MTI_CH rows is dropped even though MTI_CH is LEFT JOINed.
                    setSubSql(db, " SELECT " & _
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
    "				MTM_HSP_CNL.FIXED_CD = @FIXED_CD " & _
    "	{0}", True)

                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 1)

                ' For one MTI_CH row given by @CH_NO, case 15 returns the dates of earlier rows in
                ' the same admission whose END_CNL_CD maps to MTM_OUT_HSP_CNL FIXED_CD 1.
                Case 15

                    'SQL文字列
                    sql = " SELECT " & _
    "		MTI_CH.START_DT, " & _
    "		MTI_CH.END_DT " & _
    "	FROM " & _
    "		MTI_CH " & _
    "			INNER JOIN " & _
    "				MTM_OUT_HSP_CNL " & _
    "			ON " & _
    "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
    "				AND " & _
    "				MTM_OUT_HSP_CNL.FIXED_CD = @FIXED_CD " & _
    "	WHERE " & _
    "		MTI_CH.PATIENT_NO = @PATIENT_NO" & _
    "		AND " & _
    "		MTI_CH.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
    "		AND " & _
    "		MTI_CH.CH_NO < @CH_NO "

                    ' Sorting by CH_NO descending puts the closest earlier row first. For example,
                    ' with @CH_NO = 3 and rows 1 and 2 both qualifying, row 2 comes back before
                    ' row 1.
                    sql = sql & " ORDER BY " & _
    "		MTI_CH.CH_NO DESC "

                    'SQLをセット
                    db.setSQLDa(sql, False)

                    'デバッグの場合
                    If System.Diagnostics.Debugger.IsAttached Then
                        System.Diagnostics.Debug.Print(sql)
                    End If

                    ' Only @FIXED_CD is declared in this case; @PATIENT_NO, @HSP_HISTORY_NO and
                    ' @CH_NO still need binding before the query runs.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 1)

                ' Case 16 matches case 14, except that it tests the END_CNL_CD of MTI_CH against
                ' MTM_OUT_HSP_CNL rather than the start code.
                Case 16

                    ' As in case 14, the INNER JOIN on MTI_CH.END_CNL_CD drops admissions that
                    ' have no MTI_CH row, so only admission rows paired with a qualifying MTI_CH
                    ' row are listed.
                    setSubSql(db, " SELECT " & _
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
    "				MTM_OUT_HSP_CNL.FIXED_CD = @FIXED_CD " & _
    "	{0}", True)

                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 1)

                ' Case 17 is the forward counterpart of case 15. It returns later MTI_CH rows in
                ' the same admission whose START_CNL_CD maps to MTM_HSP_CNL FIXED_CD 1.
                Case 17

                    'SQL文字列
                    sql = " SELECT " & _
    "		MTI_CH.START_DT, " & _
    "		MTI_CH.END_DT " & _
    "	FROM " & _
    "		MTI_CH " & _
    "			INNER JOIN " & _
    "				MTM_HSP_CNL " & _
    "			ON " & _
    "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
    "				AND " & _
    "				MTM_HSP_CNL.FIXED_CD = @FIXED_CD " & _
    "	WHERE " & _
    "		MTI_CH.PATIENT_NO = @PATIENT_NO" & _
    "		AND " & _
    "		MTI_CH.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
    "		AND " & _
    "		MTI_CH.CH_NO > @CH_NO "

                    ' The ascending order puts the closest later row first. With @CH_NO = 2 and
                    ' rows 3 and 5 qualifying, row 3 comes back before row 5.
                    sql = sql & " ORDER BY " & _
    "		MTI_CH.CH_NO "

                    'SQLをセット
                    db.setSQLDa(sql, False)

                    'デバッグの場合
                    If System.Diagnostics.Debugger.IsAttached Then
                        System.Diagnostics.Debug.Print(sql)
                    End If

                    ' @PATIENT_NO, @HSP_HISTORY_NO and @CH_NO are not declared in this case and
                    ' need binding separately.
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 1)

                    'データ数取得用
                Case 18

                    ' Counts the MTI_CH rows that start before their admission's HSP_DT. The
                    ' template already holds a WHERE, so False is passed and {0} follows that
                    ' condition.
                    setSubSql(db, " SELECT " & _
                "		COUNT(MTI_CH.CH_NO) AS COUNTER " & _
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
                "		{0}", False)

                ' Counts the MTI_CH rows whose END_DT falls after their admission's OUT_HSP_DT. If
                ' OUT_HSP_DT is NULL, the comparison is unknown and that row is not counted.
                Case 19

                    'データ数取得用
                    setSubSql(db, " SELECT " & _
    "		COUNT(MTI_CH.CH_NO) AS COUNTER " & _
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
    "		{0}", False)

                    '重複データ数取得用
                Case 20

                    ' Counts the MTI_OPE rows that match both an admission and an MTI_CH row on
                    ' the full key of PATIENT_NO, HSP_HISTORY_NO and CH_NO.
                    setSubSql(db, " SELECT " & _
    "		COUNT(MTI_OPE.OPE_SERIAL_NO) AS COUNTER " & _
    "	FROM " & _
    "		MTI_OPE " & _
    "			INNER JOIN " & _
    "				MTI_HSP " & _
    "			ON " & _
    "				MTI_OPE.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
    "				AND " & _
    "				MTI_OPE.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
    "			INNER JOIN " & _
    "				MTI_CH " & _
    "			ON " & _
    "				MTI_OPE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "				AND " & _
    "				MTI_OPE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "				AND " & _
    "				MTI_OPE.CH_NO = MTI_CH.CH_NO " & _
    "	{0}", True)

                ' Case 21 counts the MTI_CH rows that have an operation dated more than one day
                ' before a reference date. strENV0067 decides whether that reference is the
                ' channel start or the admission date.
                Case 21


                    Select Case strENV0067

                        ' DATEADD(dd, -1, START_DT) > OPE_DT counts only operations at least two
                        ' days before START_DT. With START_DT on the 10th, the left side is the
                        ' 9th, so an OPE_DT on the 8th counts and one on the 9th does not.
                        Case CStr(datEnv.Enum_ENV0067.PostOpeCheckAfterOperationEndDt)

                            'SQL文字列
                            sql = " SELECT " & _
            "		COUNT(TMP.CH_NO) AS COUNTER " & _
            "	FROM " & _
            "		(SELECT DISTINCT " & _
            "			MTI_CH.PATIENT_NO, " & _
            "			MTI_CH.HSP_HISTORY_NO, " & _
            "			MTI_CH.CH_NO " & _
            "		 FROM " & _
            "			MTI_CH " & _
            "				INNER JOIN " & _
            "					MTI_HSP " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
            "					AND " & _
            "					MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
            "				INNER JOIN " & _
            "					XTI_BASICINFO " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
            "				INNER JOIN " & _
            "					MTI_OPE " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
            "					AND " & _
            "					MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
            "					AND " & _
            "					MTI_CH.CH_NO = MTI_OPE.CH_NO " & _
            "		 WHERE " & _
            "			DATEADD(dd, -1, MTI_CH.START_DT) > MTI_OPE.OPE_DT " & _
            "			{0}"

                        ' This branch applies the same one-day margin, but it measures against the
                        ' admission's HSP_DT instead of the channel start.
                        Case CStr(datEnv.Enum_ENV0067.PostOpeCheckInHospitalDt)

                            'SQL文字列
                            sql = " SELECT " & _
            "		COUNT(TMP.CH_NO) AS COUNTER " & _
            "	FROM " & _
            "		(SELECT DISTINCT " & _
            "			MTI_CH.PATIENT_NO, " & _
            "			MTI_CH.HSP_HISTORY_NO, " & _
            "			MTI_CH.CH_NO " & _
            "		 FROM " & _
            "			MTI_CH " & _
            "				INNER JOIN " & _
            "					MTI_HSP " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
            "					AND " & _
            "					MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
            "				INNER JOIN " & _
            "					XTI_BASICINFO " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
            "				INNER JOIN " & _
            "					MTI_OPE " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
            "					AND " & _
            "					MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
            "					AND " & _
            "					MTI_CH.CH_NO = MTI_OPE.CH_NO " & _
            "		 WHERE " & _
            "			DATEADD(dd, -1, MTI_HSP.HSP_DT) > MTI_OPE.OPE_DT " & _
            "			{0}"

                    End Select

                    ' The subquery opened after FROM is left open by both branches, so that {0}
                    ' lands inside it. This line closes the subquery and aliases it TMP. DISTINCT
                    ' on the MTI_CH key counts an MTI_CH row once, however many of its operations
                    ' fail.
                    setSubSql(db, sql & " ) AS TMP ", False)

                ' Case 22 counts the MTI_CH rows with an operation that ends after a limit date.
                ' strENV0067 chooses between the channel's END_DT and the admission's OUT_HSP_DT
                ' as that limit.
                Case 22

                    Select Case strENV0067

                        ' An operation counts against its MTI_CH row when MTI_OPE.END_DT is later
                        ' than MTI_CH.END_DT.
                        Case CStr(datEnv.Enum_ENV0067.PostOpeCheckAfterOperationEndDt)

                            'SQL文字列
                            sql = " SELECT " & _
            "		COUNT(TMP.CH_NO) AS COUNTER " & _
            "	FROM " & _
            "		(SELECT DISTINCT " & _
            "			MTI_CH.PATIENT_NO, " & _
            "			MTI_CH.HSP_HISTORY_NO, " & _
            "			MTI_CH.CH_NO " & _
            "		 FROM " & _
            "			MTI_CH " & _
            "				INNER JOIN " & _
            "					MTI_HSP " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
            "					AND " & _
            "					MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
            "				INNER JOIN " & _
            "					XTI_BASICINFO " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
            "				INNER JOIN " & _
            "					MTI_OPE " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
            "					AND " & _
            "					MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
            "					AND " & _
            "					MTI_CH.CH_NO = MTI_OPE.CH_NO " & _
            "		 WHERE " & _
            "			MTI_CH.END_DT < MTI_OPE.END_DT " & _
            "			{0}"

                        ' An operation counts when MTI_OPE.END_DT is later than the admission's
                        ' OUT_HSP_DT.
                        Case CStr(datEnv.Enum_ENV0067.PostOpeCheckInHospitalDt)

                            'SQL文字列
                            sql = " SELECT " & _
            "		COUNT(TMP.CH_NO) AS COUNTER " & _
            "	FROM " & _
            "		(SELECT DISTINCT " & _
            "			MTI_CH.PATIENT_NO, " & _
            "			MTI_CH.HSP_HISTORY_NO, " & _
            "			MTI_CH.CH_NO " & _
            "		 FROM " & _
            "			MTI_CH " & _
            "				INNER JOIN " & _
            "					MTI_HSP " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
            "					AND " & _
            "					MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
            "				INNER JOIN " & _
            "					XTI_BASICINFO " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
            "				INNER JOIN " & _
            "					MTI_OPE " & _
            "				ON " & _
            "					MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
            "					AND " & _
            "					MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
            "					AND " & _
            "					MTI_CH.CH_NO = MTI_OPE.CH_NO " & _
            "		 WHERE " & _
            "			MTI_HSP.OUT_HSP_DT < MTI_OPE.END_DT " & _
            "			{0}"

                    End Select

                    ' As in case 21, the subquery is closed and aliased here. If neither branch
                    ' ran, the suffix is appended to the caller's incoming sql.
                    setSubSql(db, sql & " ) AS TMP ", False)

                ' Case 23 returns the dates and the pre- and post-operation day counts of one
                ' MTI_CH row's operations. The IS NOT NULL test on the LEFT JOINed column drops
                ' operations with no MTM_OPE_DIV match, so in effect this join is an inner join.
                Case 23

                    'SQL文字列
                    sql = " SELECT " & _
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
    "		MTI_OPE.PATIENT_NO = @PATIENT_NO" & _
    "		AND " & _
    "		MTI_OPE.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
    "		AND " & _
    "		MTI_OPE.CH_NO = @CH_NO" & _
    "		AND " & _
    "		MTM_OPE_DIV.FIXED_CD2 IS NOT NULL "

                    'SQLをセット
                    db.setSQLDa(sql, False)

                    'デバッグの場合
                    If System.Diagnostics.Debugger.IsAttached Then
                        ' @PATIENT_NO, @HSP_HISTORY_NO and @CH_NO are not declared in this case
                        ' and must be bound before the statement runs.
                        System.Diagnostics.Debug.Print(sql)
                    End If

                Case 24

                    ' Counts MTI_WARD rows that match an admission, a basic-info row and an MTI_CH
                    ' row on the full key.
                    setSubSql(db, " SELECT " & _
    "		COUNT(MTI_WARD.WARD_SERIAL_NO) AS COUNTER " & _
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
    "	{0}", True)

                Case 25

                    ' Counts the MTI_CH rows that have at least one ward stay starting before the
                    ' channel's START_DT. DISTINCT makes two early ward rows on one MTI_CH row add
                    ' only 1.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.CH_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT DISTINCT " & _
    "			MTI_WARD.PATIENT_NO, " & _
    "			MTI_WARD.HSP_HISTORY_NO, " & _
    "			MTI_WARD.CH_NO " & _
    "		 FROM " & _
    "			MTI_WARD " & _
    "				INNER JOIN " & _
    "					MTI_HSP " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
    "					AND " & _
    "					MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					MTI_CH " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND " & _
    "					MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "					AND " & _
    "					MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
    "		WHERE " & _
    "			MTI_WARD.WARD_START_DT < MTI_CH.START_DT " & _
    "			{0} ) AS TMP ", False)

                Case 26

                    ' Counts the MTI_CH rows that have at least one ward stay ending after the
                    ' channel's END_DT, with each such row counted once.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.CH_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT DISTINCT " & _
    "			MTI_WARD.PATIENT_NO, " & _
    "			MTI_WARD.HSP_HISTORY_NO, " & _
    "			MTI_WARD.CH_NO " & _
    "		 FROM " & _
    "			MTI_WARD " & _
    "				INNER JOIN " & _
    "					MTI_HSP " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
    "					AND " & _
    "					MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					MTI_CH " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND " & _
    "					MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "					AND " & _
    "					MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
    "		 WHERE " & _
    "			MTI_WARD.WARD_END_DT > MTI_CH.END_DT " & _
    "			{0} ) AS TMP ", False)

                ' Case 27 returns the ward start and end dates for one MTI_CH row in
                ' WARD_SERIAL_NO order. It needs @PATIENT_NO, @HSP_HISTORY_NO and @CH_NO bound
                ' later.
                Case 27

                    'SQL文字列
                    sql = " SELECT " & _
    "		MTI_WARD.WARD_START_DT, " & _
    "		MTI_WARD.WARD_END_DT " & _
    "	FROM " & _
    "		MTI_WARD " & _
    "	WHERE " & _
    "		MTI_WARD.PATIENT_NO = @PATIENT_NO" & _
    "		AND " & _
    "		MTI_WARD.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
    "		AND " & _
    "		MTI_WARD.CH_NO = @CH_NO" & _
    "	ORDER BY MTI_WARD.WARD_SERIAL_NO "

                    'SQLをセット
                    db.setSQLDa(sql, False)

                    'デバッグの場合
                    If System.Diagnostics.Debugger.IsAttached Then
                        System.Diagnostics.Debug.Print(sql)
                    End If

                Case 28

                    ' Counts the MTI_CH rows that have a ward row starting after its own end date.
                    ' This is a check within a single row, and DISTINCT collapses several such
                    ' wards on one MTI_CH row into a single count.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.CH_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT DISTINCT " & _
    "			MTI_WARD.PATIENT_NO, " & _
    "			MTI_WARD.HSP_HISTORY_NO, " & _
    "			MTI_WARD.CH_NO " & _
    "		 FROM " & _
    "			MTI_WARD " & _
    "				INNER JOIN " & _
    "					MTI_HSP " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
    "					AND " & _
    "					MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					MTI_CH " & _
    "				ON " & _
    "					MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND " & _
    "					MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "					AND " & _
    "					MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
    "		 WHERE " & _
    "			MTI_WARD.WARD_START_DT > MTI_WARD.WARD_END_DT " & _
    "			{0} ) AS TMP ", False)

                Case 29

                    ' Counts MTI_EMERGENCY rows that match an admission, a basic-info row and an
                    ' MTI_CH row on the full key.
                    setSubSql(db, " SELECT " & _
    "		COUNT(MTI_EMERGENCY.EMERGENCY_SERIAL_NO) AS COUNTER " & _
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
    "	{0}", True)

                Case 30

                    ' Counts the MTI_CH rows that have an emergency entry dated before the
                    ' channel's START_DT, with each such row counted once.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.CH_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT DISTINCT " & _
    "			MTI_EMERGENCY.PATIENT_NO, " & _
    "			MTI_EMERGENCY.HSP_HISTORY_NO, " & _
    "			MTI_EMERGENCY.CH_NO " & _
    "		 FROM " & _
    "			MTI_EMERGENCY " & _
    "				INNER JOIN " & _
    "					MTI_HSP " & _
    "				ON " & _
    "					MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
    "					AND " & _
    "					MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					MTI_CH " & _
    "				ON " & _
    "					MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND  " & _
    "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "					AND " & _
    "					MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
    "		 WHERE " & _
    "			MTI_EMERGENCY.ENTERING_DT < MTI_CH.START_DT " & _
    "			{0} ) AS TMP ", False)

                Case 31

                    ' Counts the MTI_CH rows that have an emergency leaving date after the
                    ' channel's END_DT, with each such row counted once.
                    setSubSql(db, " SELECT " & _
    "		COUNT(TMP.CH_NO) AS COUNTER " & _
    "	FROM " & _
    "		(SELECT DISTINCT " & _
    "			MTI_EMERGENCY.PATIENT_NO, " & _
    "			MTI_EMERGENCY.HSP_HISTORY_NO, " & _
    "			MTI_EMERGENCY.CH_NO " & _
    "		 FROM " & _
    "			MTI_EMERGENCY " & _
    "				INNER JOIN " & _
    "					MTI_HSP " & _
    "				ON " & _
    "					MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
    "					AND " & _
    "					MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
    "				INNER JOIN " & _
    "					XTI_BASICINFO " & _
    "				ON " & _
    "					MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
    "				INNER JOIN " & _
    "					MTI_CH " & _
    "				ON " & _
    "					MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "					AND  " & _
    "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "					AND " & _
    "					MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
    "		 WHERE " & _
    "			MTI_EMERGENCY.LEAVING_DT > MTI_CH.END_DT " & _
    "			{0} ) AS TMP ", False)

                Case 32

                    ' Counts the MTI_CB rows that match an admission and an MTI_CH row. This count
                    ' has no XTI_BASICINFO join, unlike cases 33 and 34, so MTI_CB rows without
                    ' basic info are still included.
                    setSubSql(db, " SELECT " & _
    "		COUNT(MTI_CB.CH_NO) AS COUNTER " & _
    "	FROM " & _
    "		MTI_CB " & _
    "			INNER JOIN " & _
    "				MTI_HSP " & _
    "			ON " & _
    "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
    "				AND " & _
    "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
    "			INNER JOIN " & _
    "				MTI_CH " & _
    "			ON " & _
    "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
    "				AND " & _
    "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
    "				AND " & _
    "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
    "	{0}", True)

                Case 33

                    ' When strENV0071 matches neither Case, this call sets no SQL at all.
                    Select Case strENV0071

                        ' Counts the MTI_CB rows dated before the start of their MTI_CH row.
                        Case CStr(datEnv.Enum_ENV0071.CheckCBDtIsNotStartCH)

                            setSubSql(db, " SELECT " & _
    "		COUNT(MTI_CB.CH_NO) AS COUNTER " & _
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
    "		{0}", False)

                        ' Counts the MTI_CB rows dated before their admission's HSP_DT.
                        Case CStr(datEnv.Enum_ENV0071.CheckCBDtIsNotStartHsp)

                            setSubSql(db, " SELECT " & _
    "		COUNT(MTI_CB.CH_NO) AS COUNTER " & _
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
    "		{0}", False)

                    End Select

                Case 34

                    ' As in case 33, a strENV0071 value outside both Cases leaves the SQL unset.
                    Select Case strENV0071

                        ' Counts the MTI_CB rows dated after the end of their MTI_CH row.
                        Case CStr(datEnv.Enum_ENV0071.CheckCBDtIsNotStartCH)

                            setSubSql(db, " SELECT " & _
    "		COUNT(MTI_CB.CH_NO) AS COUNTER " & _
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
    "		{0}", False)

                        ' Counts the MTI_CB rows dated after their admission's OUT_HSP_DT.
                        Case CStr(datEnv.Enum_ENV0071.CheckCBDtIsNotStartHsp)

                            setSubSql(db, " SELECT " & _
    "		COUNT(MTI_CB.CH_NO) AS COUNTER " & _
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
    "		{0}", False)

                    End Select

                Case 35
                    ' Lists admissions with their MTI_CH rows. Both joins are LEFT JOINs, so an
                    ' admission with no MTI_CH row still appears once with NULL CH_NO, START_DT
                    ' and END_DT. An admission with three MTI_CH rows appears three times.
                    setSubSql(db, " SELECT " & _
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
        "	{0}", True)
            End Select

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace, so this
            ' block hands failures on to the caller unchanged.
            Throw
        End Try

    End Sub
#End Region

End Class
