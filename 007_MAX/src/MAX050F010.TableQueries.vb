' Holds, for 22 related tables, parallel arrays indexed 1 to 22 with slot 0 left Nothing: a COUNT
' query (selSql), a row export query (csvSql) and a DELETE (delSql) for rows whose key has no
' matching parent row, plus a CSV file name, a table name and a record Type for the same slot.
' Each query left-joins the table to its parent on the shared key columns and keeps the rows where
' the parent key comes back NULL. All six arrays must keep the same order, because one index
' selects a table across every array. The DELETE ... FROM ... INNER JOIN form is SQL Server
' syntax: it removes the rows that match the orphan subquery.
Partial Public Class MAX050F010
    Inherits MAX000F010

#Region "共通変数宣言"

#Region "SQL"
    '---------------------------------------
    '共通SQL
    '    ・DELファイル名
    '    ・CSVファイル名
    '---------------------------------------
    '子の存在チェック用SQL
    Private selSql() As String = { _
        Nothing, _
        " SELECT " & _
        " COUNT(*) AS DATACOUNT " & _
        " FROM " & _
        "		(SELECT DISTINCT " & _
        "			MTI_HSP.PATIENT_NO, " & _
        "			MTI_HSP.HSP_HISTORY_NO " & _
        "		 FROM " & _
        "     	(SELECT " & _
        "				MTI_HSP.PATIENT_NO, " & _
        "				MTI_HSP.HSP_HISTORY_NO " & _
        "      	 FROM " & _
        "         	MTI_HSP " & _
        "             	LEFT JOIN " & _
        "                 	XTI_BASICINFO " & _
        "             	ON " & _
        "                 	MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "      	 WHERE " & _
        "         	XTI_BASICINFO.PATIENT_NO IS NULL " & _
        "      	 UNION ALL " & _
        "      	 SELECT " & _
        "				MTI_HSP.PATIENT_NO, " & _
        "				MTI_HSP.HSP_HISTORY_NO " & _
        "      	 FROM " & _
        "         	MTI_HSP " & _
        "             	LEFT JOIN " & _
        "                 	MTI_CH " & _
        "             	ON " & _
        "                 	MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "                 	AND " & _
        "                 	MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "      	 WHERE " & _
        "         	MTI_CH.PATIENT_NO IS NULL " & _
        "         	AND " & _
        "         	MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "      	 ) AS MTI_HSP " & _
        "		) AS MTI_HSP ", _
        " SELECT " & _
        "     COUNT(MTI_CH.PATIENT_NO) AS DATACOUNT " & _
        " FROM " & _
        "     MTI_CH " & _
        "         LEFT JOIN " & _
        "             MTI_HSP " & _
        "         ON " & _
        "             MTI_CH.PATIENT_NO       = MTI_HSP.PATIENT_NO " & _
        "             AND " & _
        "             MTI_CH.HSP_HISTORY_NO   = MTI_HSP.HSP_HISTORY_NO " & _
        " WHERE " & _
        "     MTI_HSP.PATIENT_NO IS NULL " & _
        " AND " & _
        "     MTI_HSP.HSP_HISTORY_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_WARD.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_WARD " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_DOCTOR.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_DOCTOR " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_DOCTOR.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_DOCTOR.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_DOCTOR.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_MED_COST.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_MED_COST " & _
        "			LEFT JOIN " & _
        "				MTI_HSP " & _
        "			ON " & _
        "				MTI_MED_COST.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "				AND " & _
        "				MTI_MED_COST.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "	WHERE " & _
        "		MTI_HSP.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_HSP.HSP_HISTORY_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_OTHER_DEPT.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_OTHER_DEPT " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_OTHER_DEPT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_OTHER_DEPT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_OTHER_DEPT.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_DEATH.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_DEATH " & _
        "			LEFT JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_DEATH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "	WHERE " & _
        "		XTI_BASICINFO.PATIENT_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_DISEASE.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_DISEASE " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_DISEASE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_DISEASE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_DISEASE.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_OPE.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_OPE " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_OPE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_OPE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_OPE.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_OPE_DOCTOR.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_OPE_DOCTOR " & _
        "			LEFT JOIN " & _
        "				MTI_OPE " & _
        "			ON " & _
        "				MTI_OPE_DOCTOR.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
        "				AND " & _
        "				MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_OPE_DOCTOR.CH_NO = MTI_OPE.CH_NO " & _
        "				AND " & _
        "				MTI_OPE_DOCTOR.OPE_SERIAL_NO = MTI_OPE.OPE_SERIAL_NO " & _
        "	WHERE " & _
        "		MTI_OPE.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_OPE.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_OPE.CH_NO IS NULL " & _
        " AND " & _
        "		MTI_OPE.OPE_SERIAL_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_TEST.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_TEST " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_TEST.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_TEST.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_TEST.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_CARE.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_CARE " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_CARE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_CARE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_CARE.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_ASST1.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_ASST1 " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_ASST1.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_ASST1.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_ASST1.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_ASST2.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_ASST2 " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_ASST2.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_ASST2.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_ASST2.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_EMERGENCY.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_EMERGENCY " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_CB.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_CB " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_CB_CHILD.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_CB_CHILD " & _
        "			LEFT JOIN " & _
        "				MTI_CB " & _
        "			ON " & _
        "				MTI_CB_CHILD.PATIENT_NO = MTI_CB.PATIENT_NO " & _
        "				AND " & _
        "				MTI_CB_CHILD.HSP_HISTORY_NO = MTI_CB.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_CB_CHILD.CH_NO = MTI_CB.CH_NO " & _
        "	WHERE " & _
        "		MTI_CB.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CB.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CB.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_CB_SB.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_CB_SB " & _
        "			LEFT JOIN " & _
        "				MTI_CB_CHILD " & _
        "			ON " & _
        "				MTI_CB_SB.PATIENT_NO = MTI_CB_CHILD.PATIENT_NO " & _
        "				AND " & _
        "				MTI_CB_SB.HSP_HISTORY_NO = MTI_CB_CHILD.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_CB_SB.CH_NO = MTI_CB_CHILD.CH_NO " & _
        "				AND " & _
        "				MTI_CB_SB.CB_SERIAL_NO = MTI_CB_CHILD.CB_SERIAL_NO " & _
        "	WHERE " & _
        "		MTI_CB_CHILD.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CB_CHILD.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CB_CHILD.CH_NO IS NULL " & _
        " AND " & _
        "		MTI_CB_CHILD.CB_SERIAL_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_LENDITM.PATIENT_NO) AS DATACOUNT  FROM " & _
        "		MTI_LENDITM " & _
        "			LEFT JOIN " & _
        "				MTI_HSP " & _
        "			ON " & _
        "				MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "				AND " & _
        "				MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "			LEFT JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_LENDITM.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "	WHERE " & _
        "		(MTI_LENDITM.HSP_HISTORY_NO = 0 " & _
        "	AND " & _
        "		 XTI_BASICINFO.PATIENT_NO IS NULL) " & _
        "	OR " & _
        "		(MTI_LENDITM.HSP_HISTORY_NO > 0 " & _
        "	AND " & _
        "		 MTI_HSP.PATIENT_NO IS NULL " & _
        "	AND " & _
        "		 MTI_HSP.HSP_HISTORY_NO IS NULL) ", _
        " SELECT " & _
        "		COUNT(MTI_LEND.PATIENT_NO) AS DATACOUNT  FROM " & _
        "		MTI_LEND " & _
        "			LEFT JOIN " & _
        "				MTI_HSP " & _
        "			ON " & _
        "				MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "				AND " & _
        "				MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "			LEFT JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_LEND.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "	WHERE " & _
        "		(MTI_LEND.HSP_HISTORY_NO = 0 " & _
        "	AND " & _
        "		 XTI_BASICINFO.PATIENT_NO IS NULL) " & _
        "	OR " & _
        "		(MTI_LEND.HSP_HISTORY_NO > 0 " & _
        "	AND " & _
        "		 MTI_HSP.PATIENT_NO IS NULL " & _
        "	AND " & _
        "		 MTI_HSP.HSP_HISTORY_NO IS NULL) ", _
        " SELECT " & _
        "		COUNT(MTI_INSPECT.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_INSPECT " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_INSPECT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_INSPECT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_INSPECT.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        "		COUNT(MTI_PATH.PATIENT_NO) AS DATACOUNT " & _
        "	FROM " & _
        "		MTI_PATH " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_PATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_PATH.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_PATH.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL "}

    '不正データCSV出力用SQL
    Private csvSql() As String = { _
        Nothing, _
        " SELECT " & _
        " DISTINCT " & _
        " MTI_HSP.PATIENT_NO, " & _
        " MTI_HSP.HSP_HISTORY_NO, " & _
        " MTI_HSP.BYOREKI_NO, " & _
        " MTI_HSP.DEPT_CD, " & _
        " MTI_HSP.WARD_CD, " & _
        " MTI_HSP.DOCTOR_CD, " & _
        " MTI_HSP.HSP_CNL_CD, " & _
        " MTI_HSP.READMISSION_FLG, " & _
        " MTI_HSP.HSP_AIM_CD, " & _
        " MTI_HSP.HSP_FORM_CD, " & _
        " MTI_HSP.HSP_DT, " & _
        " MTI_HSP.HSP_TIME, " & _
        " MTI_HSP.HSP_AGE, " & _
        " MTI_HSP.HSP_MONTH_AGE, " & _
        " MTI_HSP.HSP_DAY_AGE, " & _
        " MTI_HSP.OUT_HSP_DT, " & _
        " MTI_HSP.OUT_HSP_TIME, " & _
        " MTI_HSP.OUT_HSP_AGE, " & _
        " MTI_HSP.OUT_HSP_MONTH_AGE, " & _
        " MTI_HSP.OUT_HSP_DAY_AGE, " & _
        " MTI_HSP.OUT_HSP_CNL_CD, " & _
        " MTI_HSP.OUT_HSP_OUTCOME_CD, " & _
        " MTI_HSP.HSP_DAYS, " & _
        " MTI_HSP.CHANGE_DEPT_CHK, " & _
        " MTI_HSP.HOLD_DEPT_CHK, " & _
        " MTI_HSP.TAKE_AMBULANCE_CHK, " & _
        " MTI_HSP.PLAN_EMERGENCY_CD, " & _
        " MTI_HSP.CLINICAL_TRIAL_CHK, " & _
        " MTI_HSP.LAST_SELF_OTHER_HSP_DIV, " & _
        " MTI_HSP.LAST_OUT_HSP_DT, " & _
        " MTI_HSP.DPC_NO, " & _
        " MTI_HSP.TOTAL_MED_COST, " & _
        " MTI_HSP.MED_COST_COUNT, " & _
        " MTI_HSP.EXCLUDE_STATISTICS_FLG, " & _
        " MTI_HSP.SAME_DISEASE_LAST_HSP_DT, " & _
        " MTI_HSP.REMARKS, " & _
        " MTI_HSP.HSP_INFECTION_CHK, " & _
        " MTI_HSP.HSP_FREEITEM1, " & _
        " MTI_HSP.HSP_FREEITEM2, " & _
        " MTI_HSP.HSP_FREEITEM3, " & _
        " MTI_HSP.HSP_FREEITEM4, " & _
        " MTI_HSP.HSP_FREEITEM5, " & _
        " MTI_HSP.HSP_FREEITEM6, " & _
        " MTI_HSP.DISEASE_READMISSION_FLG, " & _
        " MTI_HSP.STATURE, " & _
        " MTI_HSP.WEIGHT, " & _
        " MTI_HSP.TIME_OUT_FLG, " & _
        " MTI_HSP.DATA_CAPTURE_DT, " & _
        " MTI_HSP.NEW_REG_DT, " & _
        " MTI_HSP.LASTUPDUSER_CD, " & _
        " MTI_HSP.LASTUPD_DT " & _
        " FROM " & _
        "		MTI_HSP " & _
        "			INNER JOIN " & _
        "				(SELECT DISTINCT " & _
        "					MTI_HSP.PATIENT_NO, " & _
        "					MTI_HSP.HSP_HISTORY_NO " & _
        "				 FROM " & _
        "     			(SELECT " & _
        "						MTI_HSP.PATIENT_NO, " & _
        "						MTI_HSP.HSP_HISTORY_NO " & _
        "      			 FROM " & _
        "         			MTI_HSP " & _
        "             			LEFT JOIN " & _
        "                 			XTI_BASICINFO " & _
        "             			ON " & _
        "                 			MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "      			 WHERE " & _
        "         			XTI_BASICINFO.PATIENT_NO IS NULL " & _
        "      			 UNION ALL " & _
        "      			 SELECT " & _
        "						MTI_HSP.PATIENT_NO, " & _
        "						MTI_HSP.HSP_HISTORY_NO " & _
        "      			 FROM " & _
        "         			MTI_HSP " & _
        "             			LEFT JOIN " & _
        "                 			MTI_CH " & _
        "             			ON " & _
        "                 			MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "                 			AND " & _
        "                 			MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "      			 WHERE " & _
        "         			MTI_CH.PATIENT_NO IS NULL " & _
        "         			AND " & _
        "         			MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "      			 ) AS MTI_HSP " & _
        "				) AS HSPTMP " & _
        "			ON " & _
        "				MTI_HSP.PATIENT_NO = HSPTMP.PATIENT_NO " & _
        "				AND " & _
        "				MTI_HSP.HSP_HISTORY_NO = HSPTMP.HSP_HISTORY_NO ", _
        " SELECT " & _
        " MTI_CH.PATIENT_NO, " & _
        " MTI_CH.HSP_HISTORY_NO, " & _
        " MTI_CH.CH_NO, " & _
        " MTI_CH.BYOREKI_NO, " & _
        " MTI_CH.DEPT_CD, " & _
        " MTI_CH.WARD_CD, " & _
        " MTI_CH.DOCTOR_CD, " & _
        " MTI_CH.HSP_FLG, " & _
        " MTI_CH.OUT_HSP_FLG, " & _
        " MTI_CH.MAIN_DPM_FLG, " & _
        " MTI_CH.ZIP_CD, " & _
        " MTI_CH.AREA_CD, " & _
        " MTI_CH.ADDRESS_NM, " & _
        " MTI_CH.TELNUMBER, " & _
        " MTI_CH.READMISSION_FLG, " & _
        " MTI_CH.HSP_AIM_CD, " & _
        " MTI_CH.HSP_FORM_CD, " & _
        " MTI_CH.INTRODUCED_CD, " & _
        " MTI_CH.INTRODUCED_NM, " & _
        " MTI_CH.INTRODUCED_DOCTOR_NM, " & _
        " MTI_CH.INTRODUCED_REMARKS, " & _
        " MTI_CH.REFERENCE_CD, " & _
        " MTI_CH.REFERENCE_NM, " & _
        " MTI_CH.REFERENCE_DOCTOR_NM, " & _
        " MTI_CH.REFERENCE_REMARKS, " & _
        " MTI_CH.START_CNL_CD, " & _
        " MTI_CH.START_DT, " & _
        " MTI_CH.START_TIME, " & _
        " MTI_CH.START_AGE, " & _
        " MTI_CH.START_MONTH_AGE, " & _
        " MTI_CH.START_DAY_AGE, " & _
        " MTI_CH.END_DT, " & _
        " MTI_CH.END_TIME, " & _
        " MTI_CH.END_AGE, " & _
        " MTI_CH.END_MONTH_AGE, " & _
        " MTI_CH.END_DAY_AGE, " & _
        " MTI_CH.HSP_DAYS, " & _
        " MTI_CH.END_CNL_CD, " & _
        " MTI_CH.END_OUTCOME_CD, " & _
        " MTI_CH.STATURE, " & _
        " MTI_CH.WEIGHT, " & _
        " MTI_CH.INSURANCE_CD1, " & _
        " MTI_CH.INSURANCE_CD2, " & _
        " MTI_CH.INSURANCE_CD3, " & _
        " MTI_CH.CURRENT_JOB_CD, " & _
        " MTI_CH.FIRST_DIAGNOSIS_DT, " & _
        " MTI_CH.OTHER_DEPT_CHK, " & _
        " MTI_CH.BLOOD_TRAN_CHK, " & _
        " MTI_CH.OPE_CHK, " & _
        " MTI_CH.DPC_CD, " & _
        " MTI_CH.TOTAL_MED_COST, " & _
        " MTI_CH.INFECTION1, " & _
        " MTI_CH.INFECTION2, " & _
        " MTI_CH.INFECTION3, " & _
        " MTI_CH.INFECTION4, " & _
        " MTI_CH.INFECTION5, " & _
        " MTI_CH.INFECTION6, " & _
        " MTI_CH.OTHER_INFECTION, " & _
        " MTI_CH.ALLERGY1, " & _
        " MTI_CH.ALLERGY2, " & _
        " MTI_CH.ALLERGY3, " & _
        " MTI_CH.ALLERGY4, " & _
        " MTI_CH.ALLERGY5, " & _
        " MTI_CH.ALLERGY6, " & _
        " MTI_CH.OTHER_ALLERGY, " & _
        " MTI_CH.LAST_OUT_HSP_DT, " & _
        " MTI_CH.LAST_SELF_OTHER_HSP_DIV, " & _
        " MTI_CH.COMMENT, " & _
        " MTI_CH.EXCLUDE_STATISTICS_FLG, " & _
        " MTI_CH.REG_STATUS_CD, " & _
        " MTI_CH.REG_FINISHED_DT, " & _
        " MTI_CH.REG_PERSON_CD, " & _
        " MTI_CH.DISEASE_COUNT, " & _
        " MTI_CH.OPE_COUNT, " & _
        " MTI_CH.CARE_COUNT, " & _
        " MTI_CH.TEST_COUNT, " & _
        " MTI_CH.ASST_ITM1_COUNT, " & _
        " MTI_CH.ASST_ITM2_COUNT, " & _
        " MTI_CH.CB_COUNT, " & _
        " MTI_CH.EMERGENCY_COUNT, " & _
        " MTI_CH.OTHER_DEPT_COUNT, " & _
        " MTI_CH.MED_COST_COUNT, " & _
        " MTI_CH.HOUSEHOLDER_NM, " & _
        " MTI_CH.RELATION_CD, " & _
        " MTI_CH.TAKE_AMBULANCE_CHK, " & _
        " MTI_CH.PLAN_EMERGENCY_CD, " & _
        " MTI_CH.CLINICAL_TRIAL_CHK, " & _
        " MTI_CH.CNR_REG_COUNT, " & _
        " MTI_CH.CNR_REG_EXPECTED_COUNT, " & _
        " MTI_CH.SAME_DISEASE_LAST_HSP_DT, " & _
        " MTI_CH.REMARKS, " & _
        " MTI_CH.HSP_INFECTION_CHK, " & _
        " MTI_CH.DISEASE_READMISSION_FLG, " & _
        " MTI_CH.PATH_COUNT, " & _
        " MTI_CH.PAST_JOB_CD, " & _
        " MTI_CH.LIVE_TOGETHER_STATE_CD, " & _
        " MTI_CH.INTRODUCTION_CHK, " & _
        " MTI_CH.TIME_OUT_FLG, " & _
        " MTI_CH.DATA_CAPTURE_DT, " & _
        " MTI_CH.NEW_REG_DT, " & _
        " MTI_CH.LASTUPDUSER_CD, " & _
        " MTI_CH.LASTUPD_DT " & _
        " FROM " & _
        "     MTI_CH " & _
        "         LEFT JOIN " & _
        "             MTI_HSP " & _
        "         ON " & _
        "             MTI_CH.PATIENT_NO       = MTI_HSP.PATIENT_NO " & _
        "             AND " & _
        "             MTI_CH.HSP_HISTORY_NO   = MTI_HSP.HSP_HISTORY_NO " & _
        " WHERE " & _
        "     MTI_HSP.PATIENT_NO IS NULL " & _
        " AND " & _
        "     MTI_HSP.HSP_HISTORY_NO IS NULL ", _
        " SELECT " & _
        " MTI_WARD.PATIENT_NO, " & _
        " MTI_WARD.HSP_HISTORY_NO, " & _
        " MTI_WARD.CH_NO, " & _
        " MTI_WARD.WARD_SERIAL_NO, " & _
        " MTI_WARD.MAIN_WARD_FLG, " & _
        " MTI_WARD.WARD_CD, " & _
        " MTI_WARD.WARD_START_DT, " & _
        " MTI_WARD.WARD_END_DT, " & _
        " MTI_WARD.WARD_DAYS, " & _
        " MTI_WARD.LASTUPDUSER_CD, " & _
        " MTI_WARD.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_WARD " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_DOCTOR.PATIENT_NO, " & _
        " MTI_DOCTOR.HSP_HISTORY_NO, " & _
        " MTI_DOCTOR.CH_NO, " & _
        " MTI_DOCTOR.DOCTOR_SERIAL_NO, " & _
        " MTI_DOCTOR.MAIN_DOCTOR_FLG, " & _
        " MTI_DOCTOR.DOCTOR_DIV, " & _
        " MTI_DOCTOR.DOCTOR_CD, " & _
        " MTI_DOCTOR.ATTEND_START_DT, " & _
        " MTI_DOCTOR.ATTEND_END_DT, " & _
        " MTI_DOCTOR.LASTUPDUSER_CD, " & _
        " MTI_DOCTOR.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_DOCTOR " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_DOCTOR.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_DOCTOR.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_DOCTOR.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_MED_COST.PATIENT_NO, " & _
        " MTI_MED_COST.HSP_HISTORY_NO, " & _
        " MTI_MED_COST.CH_NO, " & _
        " MTI_MED_COST.MED_COST01, " & _
        " MTI_MED_COST.MED_COST02, " & _
        " MTI_MED_COST.MED_COST03, " & _
        " MTI_MED_COST.MED_COST04, " & _
        " MTI_MED_COST.MED_COST05, " & _
        " MTI_MED_COST.MED_COST06, " & _
        " MTI_MED_COST.MED_COST07, " & _
        " MTI_MED_COST.MED_COST08, " & _
        " MTI_MED_COST.MED_COST09, " & _
        " MTI_MED_COST.MED_COST10, " & _
        " MTI_MED_COST.MED_COST11, " & _
        " MTI_MED_COST.MED_COST12, " & _
        " MTI_MED_COST.MED_COST13, " & _
        " MTI_MED_COST.MED_COST14, " & _
        " MTI_MED_COST.MED_COST15, " & _
        " MTI_MED_COST.MED_COST16, " & _
        " MTI_MED_COST.MED_COST17, " & _
        " MTI_MED_COST.MED_COST18, " & _
        " MTI_MED_COST.MED_COST19, " & _
        " MTI_MED_COST.MED_COST20, " & _
        " MTI_MED_COST.MED_COST21, " & _
        " MTI_MED_COST.MED_COST22, " & _
        " MTI_MED_COST.MED_COST23, " & _
        " MTI_MED_COST.MED_COST24, " & _
        " MTI_MED_COST.MED_COST25, " & _
        " MTI_MED_COST.MED_COST26, " & _
        " MTI_MED_COST.MED_COST27, " & _
        " MTI_MED_COST.MED_COST28, " & _
        " MTI_MED_COST.MED_COST29, " & _
        " MTI_MED_COST.MED_COST30, " & _
        " MTI_MED_COST.MED_COST31, " & _
        " MTI_MED_COST.MED_COST32, " & _
        " MTI_MED_COST.MED_COST33, " & _
        " MTI_MED_COST.MED_COST34, " & _
        " MTI_MED_COST.MED_COST35, " & _
        " MTI_MED_COST.MED_COST36, " & _
        " MTI_MED_COST.MED_COST37, " & _
        " MTI_MED_COST.MED_COST38, " & _
        " MTI_MED_COST.MED_COST39, " & _
        " MTI_MED_COST.MED_COST40, " & _
        " MTI_MED_COST.MED_COST41, " & _
        " MTI_MED_COST.MED_COST42, " & _
        " MTI_MED_COST.MED_COST43, " & _
        " MTI_MED_COST.MED_COST44, " & _
        " MTI_MED_COST.MED_COST45, " & _
        " MTI_MED_COST.DATA_CAPTURE_DT, " & _
        " MTI_MED_COST.NEW_REG_DT, " & _
        " MTI_MED_COST.LASTUPDUSER_CD, " & _
        " MTI_MED_COST.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_MED_COST " & _
        "			LEFT JOIN " & _
        "				MTI_HSP " & _
        "			ON " & _
        "				MTI_MED_COST.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "				AND " & _
        "				MTI_MED_COST.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "	WHERE " & _
        "		MTI_HSP.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_HSP.HSP_HISTORY_NO IS NULL ", _
        " SELECT " & _
        " MTI_OTHER_DEPT.PATIENT_NO, " & _
        " MTI_OTHER_DEPT.HSP_HISTORY_NO, " & _
        " MTI_OTHER_DEPT.CH_NO, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT01, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT02, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT03, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT04, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT05, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT06, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT07, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT08, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT09, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT10, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT11, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT12, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT13, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT14, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT15, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT16, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT17, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT18, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT19, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT20, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT21, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT22, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT23, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT24, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT25, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT26, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT27, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT28, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT29, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT30, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT31, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT32, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT33, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT34, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT35, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT36, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT37, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT38, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT39, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT40, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT41, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT42, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT43, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT44, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT45, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT46, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT47, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT48, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT49, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT50, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT51, " & _
        " MTI_OTHER_DEPT.OTHER_DEPT52, " & _
        " MTI_OTHER_DEPT.LASTUPDUSER_CD, " & _
        " MTI_OTHER_DEPT.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_OTHER_DEPT " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_OTHER_DEPT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_OTHER_DEPT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_OTHER_DEPT.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_DEATH.PATIENT_NO, " & _
        " MTI_DEATH.DEATH_DT, " & _
        " MTI_DEATH.DEATH_TIME, " & _
        " MTI_DEATH.DEATH_AGE, " & _
        " MTI_DEATH.DEATH_MONTH_AGE, " & _
        " MTI_DEATH.DEATH_DAY_AGE, " & _
        " MTI_DEATH.AUTOPSY_CHK, " & _
        " MTI_DEATH.AUTOPSY_NO, " & _
        " MTI_DEATH.DEATH_DIV, " & _
        " MTI_DEATH.AFTER_OPE_DEATH_DIV, " & _
        " MTI_DEATH.DEATH_LCT_CD, " & _
        " MTI_DEATH.DEATH_LCT, " & _
        " MTI_DEATH.DEATH_DISEASE1_CD, " & _
        " MTI_DEATH.DEATH_DISEASE1, " & _
        " MTI_DEATH.DEATH_DISEASE2_CD, " & _
        " MTI_DEATH.DEATH_DISEASE2, " & _
        " MTI_DEATH.DEATH_REMARKS, " & _
        " MTI_DEATH.LASTUPDUSER_CD, " & _
        " MTI_DEATH.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_DEATH " & _
        "			LEFT JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_DEATH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "	WHERE " & _
        "		XTI_BASICINFO.PATIENT_NO IS NULL ", _
        " SELECT " & _
        " MTI_DISEASE.PATIENT_NO, " & _
        " MTI_DISEASE.HSP_HISTORY_NO, " & _
        " MTI_DISEASE.CH_NO, " & _
        " MTI_DISEASE.DISEASE_SERIAL_NO, " & _
        " MTI_DISEASE.HSP_CHANCE_DISEASE_FLG, " & _
        " MTI_DISEASE.DISEASE_MED_RES_FLG1, " & _
        " MTI_DISEASE.DISEASE_MED_RES_FLG2, " & _
        " MTI_DISEASE.DEATH_DISEASE_FLG, " & _
        " MTI_DISEASE.DISEASE_DIV, " & _
        " MTI_DISEASE.DISEASE, " & _
        " MTI_DISEASE.DIAGNOSIS_DT, " & _
        " MTI_DISEASE.ONSET_DT, " & _
        " MTI_DISEASE.END_DT, " & _
        " MTI_DISEASE.ICD10_CD, " & _
        " MTI_DISEASE.DISEASE_OUTCOME_CD, " & _
        " MTI_DISEASE.PLURAL_GRP_CD, " & _
        " MTI_DISEASE.REMARKS1, " & _
        " MTI_DISEASE.REMARKS2, " & _
        " MTI_DISEASE.HSP_DISEASE_CD, " & _
        " MTI_DISEASE.ICD9_CD, " & _
        " MTI_DISEASE.CAUSE_GRP_CD, " & _
        " MTI_DISEASE.DEATH_CAUSE_FLG, " & _
        " MTI_DISEASE.SPECIMEN_NO, " & _
        " MTI_DISEASE.ICDO_FORM_CD, " & _
        " MTI_DISEASE.ICDO_FORM_6DIGS_CD, " & _
        " MTI_DISEASE.L_GRP_CD, " & _
        " MTI_DISEASE.M_GRP_CD, " & _
        " MTI_DISEASE.S_GRP_CD, " & _
        " MTI_DISEASE.GRP300_CD, " & _
        " MTI_DISEASE.A_GRP_CD, " & _
        " MTI_DISEASE.B_GRP_CD, " & _
        " MTI_DISEASE.C_GRP_CD, " & _
        " MTI_DISEASE.DEATH_GRP_CD, " & _
        " MTI_DISEASE.CAUSE_L_GRP_CD, " & _
        " MTI_DISEASE.CAUSE_DEATH_GRP_CD, " & _
        " MTI_DISEASE.CAUSE_4GRP_PTN, " & _
        " MTI_DISEASE.CAUSE_4DIGS_CD, " & _
        " MTI_DISEASE.ICD9_L_GRP_CD, " & _
        " MTI_DISEASE.ICD9_M_GRP_CD, " & _
        " MTI_DISEASE.ICD9_ASST_GRP1_CD, " & _
        " MTI_DISEASE.ICD9_ASST_GRP2_CD, " & _
        " MTI_DISEASE.ICD9_ASST_GRP3_CD, " & _
        " MTI_DISEASE.DISEASE_MNG_DIV, " & _
        " MTI_DISEASE.DISEASE_MNG_NO, " & _
        " MTI_DISEASE.HSP_DISEASE_FLG, " & _
        " MTI_DISEASE.AFTER_HSP_DISEASE_FLG, " & _
        " MTI_DISEASE.CNR_REG_STATUS_CD, " & _
        " MTI_DISEASE.CNR_REG_EXTRACT_DT, " & _
        " MTI_DISEASE.ICDO_MNG_DIV, " & _
        " MTI_DISEASE.ICDO_MNG_NO, " & _
        " MTI_DISEASE.ICDO_FORM_NM, " & _
        " MTI_DISEASE.DIRECT_DEATH_DISEASE_FLG, " & _
        " MTI_DISEASE.DIRECT_DEATH_CAUSE_FLG_V3, " & _
        " MTI_DISEASE.CAUSE_GRP_NM, " & _
        " MTI_DISEASE.CAUSE_4GRP_NM, " & _
        " MTI_DISEASE.DATA_CAPTURE_DT, " & _
        " MTI_DISEASE.NEW_REG_DT, " & _
        " MTI_DISEASE.LASTUPDUSER_CD, " & _
        " MTI_DISEASE.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_DISEASE " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_DISEASE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_DISEASE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_DISEASE.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_OPE.PATIENT_NO, " & _
        " MTI_OPE.HSP_HISTORY_NO, " & _
        " MTI_OPE.CH_NO, " & _
        " MTI_OPE.OPE_SERIAL_NO, " & _
        " MTI_OPE.OPE_DIV, " & _
        " MTI_OPE.OPE_NM, " & _
        " MTI_OPE.OPE_DT, " & _
        " MTI_OPE.OPE_TIME, " & _
        " MTI_OPE.OPE_REQUIRED_TIME, " & _
        " MTI_OPE.OPE_AGE, " & _
        " MTI_OPE.OPE_MONTH_AGE, " & _
        " MTI_OPE.OPE_DAY_AGE, " & _
        " MTI_OPE.ANESTHESIA_DIV1, " & _
        " MTI_OPE.ANESTHESIA_TIME, " & _
        " MTI_OPE.ANESTHESIA_DIV2, " & _
        " MTI_OPE.ASST_DIV1, " & _
        " MTI_OPE.ASST_DIV2, " & _
        " MTI_OPE.REMARKS1, " & _
        " MTI_OPE.REMARKS2, " & _
        " MTI_OPE.SPT_DISEASE_SERIAL_NO, " & _
        " MTI_OPE.ICD9CM_CD, " & _
        " MTI_OPE.L_GRP_CD, " & _
        " MTI_OPE.M_GRP_CD, " & _
        " MTI_OPE.DIGS3_GRP_CD, " & _
        " MTI_OPE.MNG_DIV, " & _
        " MTI_OPE.MNG_NO, " & _
        " MTI_OPE.OPE_COUNT_CD, " & _
        " MTI_OPE.OPE_PART_CD, " & _
        " MTI_OPE.END_DT, " & _
        " MTI_OPE.END_TIME, " & _
        " MTI_OPE.SPT_DISEASE_NM, " & _
        " MTI_OPE.SPT_DISEASE_ICD10_CD, " & _
        " MTI_OPE.SPT_DISEASE_OUTCOME_CD, " & _
        " MTI_OPE.SPT_DISEASE_MNG_DIV1, " & _
        " MTI_OPE.SPT_DISEASE_MNG_NO, " & _
        " MTI_OPE.SCORE_CD, " & _
        " MTI_OPE.AFTER_OPE_DAYS, " & _
        " MTI_OPE.AFTER_OPE_CMPC_CHK, " & _
        " MTI_OPE.HSP_OPE_CD, " & _
        " MTI_OPE.PRE_OPE_DAYS, " & _
        " MTI_OPE.PLAN_EMERGENCY_CD, " & _
        " MTI_OPE.ASA_PS_GRP_CD, " & _
        " MTI_OPE.TIME_OUT_FLG, " & _
        " MTI_OPE.BLEEDING_VOLUME, " & _
        " MTI_OPE.BLOOD_TRAN_VOLUME, " & _
        " MTI_OPE.DATA_CAPTURE_DT, " & _
        " MTI_OPE.NEW_REG_DT, " & _
        " MTI_OPE.LASTUPDUSER_CD, " & _
        " MTI_OPE.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_OPE " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_OPE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_OPE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_OPE.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_OPE_DOCTOR.PATIENT_NO, " & _
        " MTI_OPE_DOCTOR.HSP_HISTORY_NO, " & _
        " MTI_OPE_DOCTOR.CH_NO, " & _
        " MTI_OPE_DOCTOR.OPE_SERIAL_NO, " & _
        " MTI_OPE_DOCTOR.OPE_DOCTOR_SERIAL_NO, " & _
        " MTI_OPE_DOCTOR.OPE_DOCTOR_DIV, " & _
        " MTI_OPE_DOCTOR.DOCTOR_CD, " & _
        " MTI_OPE_DOCTOR.LASTUPDUSER_CD, " & _
        " MTI_OPE_DOCTOR.LASTUPD_DT" & _
        "	FROM " & _
        "		MTI_OPE_DOCTOR " & _
        "			LEFT JOIN " & _
        "				MTI_OPE " & _
        "			ON " & _
        "				MTI_OPE_DOCTOR.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
        "				AND " & _
        "				MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_OPE_DOCTOR.CH_NO = MTI_OPE.CH_NO " & _
        "				AND " & _
        "				MTI_OPE_DOCTOR.OPE_SERIAL_NO = MTI_OPE.OPE_SERIAL_NO " & _
        "	WHERE " & _
        "		MTI_OPE.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_OPE.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_OPE.CH_NO IS NULL " & _
        " AND " & _
        "		MTI_OPE.OPE_SERIAL_NO IS NULL ", _
        " SELECT " & _
        " MTI_TEST.PATIENT_NO, " & _
        " MTI_TEST.HSP_HISTORY_NO, " & _
        " MTI_TEST.CH_NO, " & _
        " MTI_TEST.TEST_SERIAL_NO, " & _
        " MTI_TEST.TEST_DIV, " & _
        " MTI_TEST.TEST_NM, " & _
        " MTI_TEST.TEST_DT, " & _
        " MTI_TEST.ASST_DIV, " & _
        " MTI_TEST.REMARKS1, " & _
        " MTI_TEST.REMARKS2, " & _
        " MTI_TEST.ICD9CM_CD, " & _
        " MTI_TEST.L_GRP_CD, " & _
        " MTI_TEST.M_GRP_CD, " & _
        " MTI_TEST.DIGS3_GRP_CD, " & _
        " MTI_TEST.MNG_DIV, " & _
        " MTI_TEST.MNG_NO, " & _
        " MTI_TEST.SCORE_CD, " & _
        " MTI_TEST.HSP_OPE_CD, " & _
        " MTI_TEST.DATA_CAPTURE_DT, " & _
        " MTI_TEST.NEW_REG_DT, " & _
        " MTI_TEST.LASTUPDUSER_CD, " & _
        " MTI_TEST.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_TEST " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_TEST.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_TEST.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_TEST.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_CARE.PATIENT_NO, " & _
        " MTI_CARE.HSP_HISTORY_NO, " & _
        " MTI_CARE.CH_NO, " & _
        " MTI_CARE.CARE_SERIAL_NO, " & _
        " MTI_CARE.CARE_DIV, " & _
        " MTI_CARE.CARE_NM, " & _
        " MTI_CARE.CARE_DT, " & _
        " MTI_CARE.ASST_DIV, " & _
        " MTI_CARE.REMARKS1, " & _
        " MTI_CARE.REMARKS2, " & _
        " MTI_CARE.ICD9CM_CD, " & _
        " MTI_CARE.L_GRP_CD, " & _
        " MTI_CARE.M_GRP_CD, " & _
        " MTI_CARE.DIGS3_GRP_CD, " & _
        " MTI_CARE.MNG_DIV, " & _
        " MTI_CARE.MNG_NO, " & _
        " MTI_CARE.SCORE_CD, " & _
        " MTI_CARE.HSP_OPE_CD, " & _
        " MTI_CARE.DATA_CAPTURE_DT, " & _
        " MTI_CARE.NEW_REG_DT, " & _
        " MTI_CARE.LASTUPDUSER_CD, " & _
        " MTI_CARE.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_CARE " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_CARE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_CARE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_CARE.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_ASST1.PATIENT_NO, " & _
        " MTI_ASST1.HSP_HISTORY_NO, " & _
        " MTI_ASST1.CH_NO, " & _
        " MTI_ASST1.ASST_ITM001, " & _
        " MTI_ASST1.ASST_ITM002, " & _
        " MTI_ASST1.ASST_ITM003, " & _
        " MTI_ASST1.ASST_ITM004, " & _
        " MTI_ASST1.ASST_ITM005, " & _
        " MTI_ASST1.ASST_ITM006, " & _
        " MTI_ASST1.ASST_ITM007, " & _
        " MTI_ASST1.ASST_ITM008, " & _
        " MTI_ASST1.ASST_ITM009, " & _
        " MTI_ASST1.ASST_ITM010, " & _
        " MTI_ASST1.ASST_ITM011, " & _
        " MTI_ASST1.ASST_ITM012, " & _
        " MTI_ASST1.ASST_ITM013, " & _
        " MTI_ASST1.ASST_ITM014, " & _
        " MTI_ASST1.ASST_ITM015, " & _
        " MTI_ASST1.ASST_ITM016, " & _
        " MTI_ASST1.ASST_ITM017, " & _
        " MTI_ASST1.ASST_ITM018, " & _
        " MTI_ASST1.ASST_ITM019, " & _
        " MTI_ASST1.ASST_ITM020, " & _
        " MTI_ASST1.ASST_ITM021, " & _
        " MTI_ASST1.ASST_ITM022, " & _
        " MTI_ASST1.ASST_ITM023, " & _
        " MTI_ASST1.ASST_ITM024, " & _
        " MTI_ASST1.ASST_ITM025, " & _
        " MTI_ASST1.ASST_ITM026, " & _
        " MTI_ASST1.ASST_ITM027, " & _
        " MTI_ASST1.ASST_ITM028, " & _
        " MTI_ASST1.ASST_ITM029, " & _
        " MTI_ASST1.ASST_ITM030, " & _
        " MTI_ASST1.ASST_ITM031, " & _
        " MTI_ASST1.ASST_ITM032, " & _
        " MTI_ASST1.ASST_ITM033, " & _
        " MTI_ASST1.ASST_ITM034, " & _
        " MTI_ASST1.ASST_ITM035, " & _
        " MTI_ASST1.ASST_ITM036, " & _
        " MTI_ASST1.ASST_ITM037, " & _
        " MTI_ASST1.ASST_ITM038, " & _
        " MTI_ASST1.ASST_ITM039, " & _
        " MTI_ASST1.ASST_ITM040, " & _
        " MTI_ASST1.ASST_ITM041, " & _
        " MTI_ASST1.ASST_ITM042, " & _
        " MTI_ASST1.ASST_ITM043, " & _
        " MTI_ASST1.ASST_ITM044, " & _
        " MTI_ASST1.ASST_ITM045, " & _
        " MTI_ASST1.ASST_ITM046, " & _
        " MTI_ASST1.ASST_ITM047, " & _
        " MTI_ASST1.ASST_ITM048, " & _
        " MTI_ASST1.ASST_ITM049, " & _
        " MTI_ASST1.ASST_ITM050, " & _
        " MTI_ASST1.ASST_ITM051, " & _
        " MTI_ASST1.ASST_ITM052, " & _
        " MTI_ASST1.ASST_ITM053, " & _
        " MTI_ASST1.ASST_ITM054, " & _
        " MTI_ASST1.ASST_ITM055, " & _
        " MTI_ASST1.ASST_ITM056, " & _
        " MTI_ASST1.ASST_ITM057, " & _
        " MTI_ASST1.ASST_ITM058, " & _
        " MTI_ASST1.ASST_ITM059, " & _
        " MTI_ASST1.ASST_ITM060, " & _
        " MTI_ASST1.ASST_ITM061, " & _
        " MTI_ASST1.ASST_ITM062, " & _
        " MTI_ASST1.ASST_ITM063, " & _
        " MTI_ASST1.ASST_ITM064, " & _
        " MTI_ASST1.ASST_ITM065, " & _
        " MTI_ASST1.ASST_ITM066, " & _
        " MTI_ASST1.ASST_ITM067, " & _
        " MTI_ASST1.ASST_ITM068, " & _
        " MTI_ASST1.ASST_ITM069, " & _
        " MTI_ASST1.ASST_ITM070, " & _
        " MTI_ASST1.ASST_ITM071, " & _
        " MTI_ASST1.ASST_ITM072, " & _
        " MTI_ASST1.ASST_ITM073, " & _
        " MTI_ASST1.ASST_ITM074, " & _
        " MTI_ASST1.ASST_ITM075, " & _
        " MTI_ASST1.ASST_ITM076, " & _
        " MTI_ASST1.ASST_ITM077, " & _
        " MTI_ASST1.ASST_ITM078, " & _
        " MTI_ASST1.ASST_ITM079, " & _
        " MTI_ASST1.ASST_ITM080, " & _
        " MTI_ASST1.ASST_ITM081, " & _
        " MTI_ASST1.ASST_ITM082, " & _
        " MTI_ASST1.ASST_ITM083, " & _
        " MTI_ASST1.ASST_ITM084, " & _
        " MTI_ASST1.ASST_ITM085, " & _
        " MTI_ASST1.ASST_ITM086, " & _
        " MTI_ASST1.ASST_ITM087, " & _
        " MTI_ASST1.ASST_ITM088, " & _
        " MTI_ASST1.ASST_ITM089, " & _
        " MTI_ASST1.ASST_ITM090, " & _
        " MTI_ASST1.ASST_ITM091, " & _
        " MTI_ASST1.ASST_ITM092, " & _
        " MTI_ASST1.ASST_ITM093, " & _
        " MTI_ASST1.ASST_ITM094, " & _
        " MTI_ASST1.ASST_ITM095, " & _
        " MTI_ASST1.ASST_ITM096, " & _
        " MTI_ASST1.ASST_ITM097, " & _
        " MTI_ASST1.ASST_ITM098, " & _
        " MTI_ASST1.ASST_ITM099, " & _
        " MTI_ASST1.ASST_ITM100, " & _
        " MTI_ASST1.ASST_ITM101, " & _
        " MTI_ASST1.ASST_ITM102, " & _
        " MTI_ASST1.ASST_ITM103, " & _
        " MTI_ASST1.ASST_ITM104, " & _
        " MTI_ASST1.ASST_ITM105, " & _
        " MTI_ASST1.ASST_ITM106, " & _
        " MTI_ASST1.ASST_ITM107, " & _
        " MTI_ASST1.ASST_ITM108, " & _
        " MTI_ASST1.ASST_ITM109, " & _
        " MTI_ASST1.ASST_ITM110, " & _
        " MTI_ASST1.ASST_ITM111, " & _
        " MTI_ASST1.ASST_ITM112, " & _
        " MTI_ASST1.ASST_ITM113, " & _
        " MTI_ASST1.ASST_ITM114, " & _
        " MTI_ASST1.ASST_ITM115, " & _
        " MTI_ASST1.ASST_ITM116, " & _
        " MTI_ASST1.ASST_ITM117, " & _
        " MTI_ASST1.ASST_ITM118, " & _
        " MTI_ASST1.ASST_ITM119, " & _
        " MTI_ASST1.ASST_ITM120, " & _
        " MTI_ASST1.ASST_ITM121, " & _
        " MTI_ASST1.ASST_ITM122, " & _
        " MTI_ASST1.ASST_ITM123, " & _
        " MTI_ASST1.ASST_ITM124, " & _
        " MTI_ASST1.ASST_ITM125, " & _
        " MTI_ASST1.ASST_ITM126, " & _
        " MTI_ASST1.ASST_ITM127, " & _
        " MTI_ASST1.ASST_ITM128, " & _
        " MTI_ASST1.ASST_ITM129, " & _
        " MTI_ASST1.ASST_ITM130, " & _
        " MTI_ASST1.ASST_ITM131, " & _
        " MTI_ASST1.ASST_ITM132, " & _
        " MTI_ASST1.LASTUPDUSER_CD, " & _
        " MTI_ASST1.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_ASST1 " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_ASST1.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_ASST1.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_ASST1.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_ASST2.PATIENT_NO, " & _
        " MTI_ASST2.HSP_HISTORY_NO, " & _
        " MTI_ASST2.CH_NO, " & _
        " MTI_ASST2.TEXT1, " & _
        " MTI_ASST2.TEXT2, " & _
        " MTI_ASST2.TEXT3, " & _
        " MTI_ASST2.TEXT4, " & _
        " MTI_ASST2.TEXT5, " & _
        " MTI_ASST2.TEXT6, " & _
        " MTI_ASST2.TEXT7, " & _
        " MTI_ASST2.TEXT8, " & _
        " MTI_ASST2.TEXT9, " & _
        " MTI_ASST2.TEXT10, " & _
        " MTI_ASST2.TEXT11, " & _
        " MTI_ASST2.TEXT12, " & _
        " MTI_ASST2.NUMBER1, " & _
        " MTI_ASST2.NUMBER2, " & _
        " MTI_ASST2.NUMBER3, " & _
        " MTI_ASST2.NUMBER4, " & _
        " MTI_ASST2.NUMBER5, " & _
        " MTI_ASST2.NUMBER6, " & _
        " MTI_ASST2.NUMBER7, " & _
        " MTI_ASST2.NUMBER8, " & _
        " MTI_ASST2.NUMBER9, " & _
        " MTI_ASST2.NUMBER10, " & _
        " MTI_ASST2.NUMBER11, " & _
        " MTI_ASST2.NUMBER12, " & _
        " MTI_ASST2.DATE1, " & _
        " MTI_ASST2.DATE2, " & _
        " MTI_ASST2.DATE3, " & _
        " MTI_ASST2.DATE4, " & _
        " MTI_ASST2.DATE5, " & _
        " MTI_ASST2.DATE6, " & _
        " MTI_ASST2.DATE7, " & _
        " MTI_ASST2.DATE8, " & _
        " MTI_ASST2.DATE9, " & _
        " MTI_ASST2.DATE10, " & _
        " MTI_ASST2.DATE11, " & _
        " MTI_ASST2.DATE12, " & _
        " MTI_ASST2.COMBO1, " & _
        " MTI_ASST2.COMBO2, " & _
        " MTI_ASST2.COMBO3, " & _
        " MTI_ASST2.COMBO4, " & _
        " MTI_ASST2.COMBO5, " & _
        " MTI_ASST2.COMBO6, " & _
        " MTI_ASST2.COMBO7, " & _
        " MTI_ASST2.COMBO8, " & _
        " MTI_ASST2.COMBO9, " & _
        " MTI_ASST2.COMBO10, " & _
        " MTI_ASST2.COMBO11, " & _
        " MTI_ASST2.COMBO12, " & _
        " MTI_ASST2.TEXT13, " & _
        " MTI_ASST2.TEXT14, " & _
        " MTI_ASST2.TEXT15, " & _
        " MTI_ASST2.TEXT16, " & _
        " MTI_ASST2.TEXT17, " & _
        " MTI_ASST2.TEXT18, " & _
        " MTI_ASST2.TEXT19, " & _
        " MTI_ASST2.TEXT20, " & _
        " MTI_ASST2.TEXT21, " & _
        " MTI_ASST2.TEXT22, " & _
        " MTI_ASST2.TEXT23, " & _
        " MTI_ASST2.TEXT24, " & _
        " MTI_ASST2.TEXT25, " & _
        " MTI_ASST2.TEXT26, " & _
        " MTI_ASST2.TEXT27, " & _
        " MTI_ASST2.TEXT28, " & _
        " MTI_ASST2.TEXT29, " & _
        " MTI_ASST2.TEXT30, " & _
        " MTI_ASST2.NUMBER13, " & _
        " MTI_ASST2.NUMBER14, " & _
        " MTI_ASST2.NUMBER15, " & _
        " MTI_ASST2.NUMBER16, " & _
        " MTI_ASST2.NUMBER17, " & _
        " MTI_ASST2.NUMBER18, " & _
        " MTI_ASST2.NUMBER19, " & _
        " MTI_ASST2.NUMBER20, " & _
        " MTI_ASST2.NUMBER21, " & _
        " MTI_ASST2.NUMBER22, " & _
        " MTI_ASST2.NUMBER23, " & _
        " MTI_ASST2.NUMBER24, " & _
        " MTI_ASST2.NUMBER25, " & _
        " MTI_ASST2.NUMBER26, " & _
        " MTI_ASST2.NUMBER27, " & _
        " MTI_ASST2.NUMBER28, " & _
        " MTI_ASST2.NUMBER29, " & _
        " MTI_ASST2.NUMBER30, " & _
        " MTI_ASST2.COMBO13, " & _
        " MTI_ASST2.COMBO14, " & _
        " MTI_ASST2.COMBO15, " & _
        " MTI_ASST2.COMBO16, " & _
        " MTI_ASST2.COMBO17, " & _
        " MTI_ASST2.COMBO18, " & _
        " MTI_ASST2.COMBO19, " & _
        " MTI_ASST2.COMBO20, " & _
        " MTI_ASST2.COMBO21, " & _
        " MTI_ASST2.COMBO22, " & _
        " MTI_ASST2.COMBO23, " & _
        " MTI_ASST2.COMBO24, " & _
        " MTI_ASST2.COMBO25, " & _
        " MTI_ASST2.COMBO26, " & _
        " MTI_ASST2.COMBO27, " & _
        " MTI_ASST2.COMBO28, " & _
        " MTI_ASST2.COMBO29, " & _
        " MTI_ASST2.COMBO30, " & _
        " MTI_ASST2.COMBO31, " & _
        " MTI_ASST2.COMBO32, " & _
        " MTI_ASST2.COMBO33, " & _
        " MTI_ASST2.COMBO34, " & _
        " MTI_ASST2.COMBO35, " & _
        " MTI_ASST2.COMBO36, " & _
        " MTI_ASST2.LASTUPDUSER_CD, " & _
        " MTI_ASST2.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_ASST2 " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_ASST2.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_ASST2.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_ASST2.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_EMERGENCY.PATIENT_NO, " & _
        " MTI_EMERGENCY.HSP_HISTORY_NO, " & _
        " MTI_EMERGENCY.CH_NO, " & _
        " MTI_EMERGENCY.EMERGENCY_SERIAL_NO, " & _
        " MTI_EMERGENCY.IN_METHOD_CD, " & _
        " MTI_EMERGENCY.OUT_METHOD_CD, " & _
        " MTI_EMERGENCY.ENTERING_DT, " & _
        " MTI_EMERGENCY.ENTERING_TIME, " & _
        " MTI_EMERGENCY.LEAVING_DT, " & _
        " MTI_EMERGENCY.LEAVING_TIME, " & _
        " MTI_EMERGENCY.ENTERING_AGE, " & _
        " MTI_EMERGENCY.ENTERING_MONTH_AGE, " & _
        " MTI_EMERGENCY.ENTERING_DAY_AGE, " & _
        " MTI_EMERGENCY.LEAVING_AGE, " & _
        " MTI_EMERGENCY.LEAVING_MONTH_AGE, " & _
        " MTI_EMERGENCY.LEAVING_DAY_AGE, " & _
        " MTI_EMERGENCY.IN_ROOM_DAYS, " & _
        " MTI_EMERGENCY.SEVERE_CD, " & _
        " MTI_EMERGENCY.MED_REQUIRED_TIME, " & _
        " MTI_EMERGENCY.LASTUPDUSER_CD, " & _
        " MTI_EMERGENCY.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_EMERGENCY " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_CB.PATIENT_NO, " & _
        " MTI_CB.HSP_HISTORY_NO, " & _
        " MTI_CB.CH_NO, " & _
        " MTI_CB.CB_DT, " & _
        " MTI_CB.CB_AGE, " & _
        " MTI_CB.CB_MONTH_AGE, " & _
        " MTI_CB.GESTATIONAL_WEEK_COUNT, " & _
        " MTI_CB.GESTATIONAL_DAY_COUNT, " & _
        " MTI_CB.CHD_COUNT, " & _
        " MTI_CB.CB_DIV1, " & _
        " MTI_CB.CB_DIV2, " & _
        " MTI_CB.CB_DIV3, " & _
        " MTI_CB.CB_DIV4, " & _
        " MTI_CB.PREMATURE_BIRTH, " & _
        " MTI_CB.MISCARRIAGE, " & _
        " MTI_CB.BLEEDING_VOLUME, " & _
        " MTI_CB.CAESAREAN_OPE_CD, " & _
        " MTI_CB.CB_CHK1, " & _
        " MTI_CB.CB_CHK2, " & _
        " MTI_CB.CB_CHK3, " & _
        " MTI_CB.REMARKS, " & _
        " MTI_CB.DATA_CAPTURE_DT, " & _
        " MTI_CB.NEW_REG_DT, " & _
        " MTI_CB.LASTUPDUSER_CD, " & _
        " MTI_CB.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_CB " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_CB_CHILD.PATIENT_NO, " & _
        " MTI_CB_CHILD.HSP_HISTORY_NO, " & _
        " MTI_CB_CHILD.CH_NO, " & _
        " MTI_CB_CHILD.CB_SERIAL_NO, " & _
        " MTI_CB_CHILD.GENDER_CD, " & _
        " MTI_CB_CHILD.NEWBORN_STATURE, " & _
        " MTI_CB_CHILD.NEWBORN_WEIGHT, " & _
        " MTI_CB_CHILD.APGARSCORE_1MIN, " & _
        " MTI_CB_CHILD.APGARSCORE_5MIN, " & _
        " MTI_CB_CHILD.IMMATURE, " & _
        " MTI_CB_CHILD.DEFORMITY, " & _
        " MTI_CB_CHILD.STILLBIRTH, " & _
        " MTI_CB_CHILD.CB_PTN1, " & _
        " MTI_CB_CHILD.CB_PTN2, " & _
        " MTI_CB_CHILD.CB_PTN3, " & _
        " MTI_CB_CHILD.CB_PTN4, " & _
        " MTI_CB_CHILD.NEWBORN_NO, " & _
        " MTI_CB_CHILD.CHD_CB_DT, " & _
        " MTI_CB_CHILD.CHD_CB_TIME, " & _
        " MTI_CB_CHILD.CHD_BLOODTYPE_CD, " & _
        " MTI_CB_CHILD.CHD_RH_CD, " & _
        " MTI_CB_CHILD.CHD_PATIENT_NO, " & _
        " MTI_CB_CHILD.CHD_REMARKS, " & _
        " MTI_CB_CHILD.CHD_CB_CHK1, " & _
        " MTI_CB_CHILD.CHD_CB_CHK2, " & _
        " MTI_CB_CHILD.CHD_CB_CHK3, " & _
        " MTI_CB_CHILD.CHD_CB_CHK4, " & _
        " MTI_CB_CHILD.CHD_CB_CHK5, " & _
        " MTI_CB_CHILD.LASTUPDUSER_CD, " & _
        " MTI_CB_CHILD.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_CB_CHILD " & _
        "			LEFT JOIN " & _
        "				MTI_CB " & _
        "			ON " & _
        "				MTI_CB_CHILD.PATIENT_NO = MTI_CB.PATIENT_NO " & _
        "				AND " & _
        "				MTI_CB_CHILD.HSP_HISTORY_NO = MTI_CB.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_CB_CHILD.CH_NO = MTI_CB.CH_NO " & _
        "	WHERE " & _
        "		MTI_CB.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CB.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CB.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_CB_SB.PATIENT_NO, " & _
        " MTI_CB_SB.HSP_HISTORY_NO, " & _
        " MTI_CB_SB.CH_NO, " & _
        " MTI_CB_SB.CB_SERIAL_NO, " & _
        " MTI_CB_SB.SB_NO, " & _
        " MTI_CB_SB.SB_DT, " & _
        " MTI_CB_SB.SB_TIME, " & _
        " MTI_CB_SB.WEEK_COUNT, " & _
        " MTI_CB_SB.SB_LCT, " & _
        " MTI_CB_SB.AUTOPSY_CHK, " & _
        " MTI_CB_SB.AUTOPSY_NO, " & _
        " MTI_CB_SB.INDUCED_ABORTION_CHK, " & _
        " MTI_CB_SB.MOTHER_CMPC_CHK, " & _
        " MTI_CB_SB.REMARKS, " & _
        " MTI_CB_SB.LASTUPDUSER_CD, " & _
        " MTI_CB_SB.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_CB_SB " & _
        "			LEFT JOIN " & _
        "				MTI_CB_CHILD " & _
        "			ON " & _
        "				MTI_CB_SB.PATIENT_NO = MTI_CB_CHILD.PATIENT_NO " & _
        "				AND " & _
        "				MTI_CB_SB.HSP_HISTORY_NO = MTI_CB_CHILD.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_CB_SB.CH_NO = MTI_CB_CHILD.CH_NO " & _
        "				AND " & _
        "				MTI_CB_SB.CB_SERIAL_NO = MTI_CB_CHILD.CB_SERIAL_NO " & _
        "	WHERE " & _
        "		MTI_CB_CHILD.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CB_CHILD.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CB_CHILD.CH_NO IS NULL " & _
        " AND " & _
        "		MTI_CB_CHILD.CB_SERIAL_NO IS NULL ", _
        " SELECT " & _
        " MTI_LENDITM.PATIENT_NO, " & _
        " MTI_LENDITM.HSP_HISTORY_NO, " & _
        " MTI_LENDITM.CH_NO, " & _
        " MTI_LENDITM.RECORD_COUNT, " & _
        " MTI_LENDITM.RECORD_RECEIPT_DT, " & _
        " MTI_LENDITM.RECORD_RECIPIENT_CD, " & _
        " MTI_LENDITM.RECORD_KEEPLCT_CD, " & _
        " MTI_LENDITM.RECORD_ARG_STATUS_CD, " & _
        " MTI_LENDITM.RECORD_MNGSTATUS_CD, " & _
        " MTI_LENDITM.SUMMARY_COUNT, " & _
        " MTI_LENDITM.SUMMARY_RECEIPT_DT, " & _
        " MTI_LENDITM.SUMMARY_KEEPLCT_CD, " & _
        " MTI_LENDITM.SUMMARY_MAKER_CD, " & _
        " MTI_LENDITM.SUMMARY_MNGSTATUS_CD, " & _
        " MTI_LENDITM.OTHER1_COUNT, " & _
        " MTI_LENDITM.OTHER1_RECEIPT_DT, " & _
        " MTI_LENDITM.OTHER1_KEEPLCT_CD, " & _
        " MTI_LENDITM.OTHER1_MNGSTATUS_CD, " & _
        " MTI_LENDITM.OTHER2_COUNT, " & _
        " MTI_LENDITM.OTHER2_RECEIPT_DT, " & _
        " MTI_LENDITM.OTHER2_KEEPLCT_CD, " & _
        " MTI_LENDITM.OTHER2_MNGSTATUS_CD, " & _
        " MTI_LENDITM.OTHER3_COUNT, " & _
        " MTI_LENDITM.OTHER3_RECEIPT_DT, " & _
        " MTI_LENDITM.OTHER3_KEEPLCT_CD, " & _
        " MTI_LENDITM.OTHER3_MNGSTATUS_CD, " & _
        " MTI_LENDITM.SUMMARY_APPROVAL_DT, " & _
        " MTI_LENDITM.LASTUPDUSER_CD, " & _
        " MTI_LENDITM.LASTUPD_DT " & _
        " FROM " & _
        "		MTI_LENDITM " & _
        "			LEFT JOIN " & _
        "				MTI_HSP " & _
        "			ON " & _
        "				MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "				AND " & _
        "				MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "			LEFT JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_LENDITM.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "	WHERE " & _
        "		(MTI_LENDITM.HSP_HISTORY_NO = 0 " & _
        "	AND " & _
        "		 XTI_BASICINFO.PATIENT_NO IS NULL) " & _
        "	OR " & _
        "		(MTI_LENDITM.HSP_HISTORY_NO > 0 " & _
        "	AND " & _
        "		 MTI_HSP.PATIENT_NO IS NULL " & _
        "	AND " & _
        "		 MTI_HSP.HSP_HISTORY_NO IS NULL) ", _
        " SELECT " & _
        " MTI_LEND.PATIENT_NO, " & _
        " MTI_LEND.HSP_HISTORY_NO, " & _
        " MTI_LEND.CH_NO, " & _
        " MTI_LEND.LENDITEM_CD, " & _
        " MTI_LEND.LENDSERIAL_NO, " & _
        " MTI_LEND.SLIP_CD, " & _
        " MTI_LEND.LENDAIM_CD, " & _
        " MTI_LEND.LCT_CD, " & _
        " MTI_LEND.ISSUE_DT, " & _
        " MTI_LEND.EXPECTBACK_DT, " & _
        " MTI_LEND.URGEDBACK_DT, " & _
        " MTI_LEND.BACK_DT, " & _
        " MTI_LEND.BORROWER_DIV, " & _
        " MTI_LEND.BORROWER_CD, " & _
        " MTI_LEND.BORROWER_NM, " & _
        " MTI_LEND.TAKER_DIV, " & _
        " MTI_LEND.TAKER_CD, " & _
        " MTI_LEND.TAKER_NM, " & _
        " MTI_LEND.LENDCLERK_CD, " & _
        " MTI_LEND.BACKCLERK_CD, " & _
        " MTI_LEND.REMARKS, " & _
        " MTI_LEND.IN_OUT_HSP_DIV, " & _
        " MTI_LEND.LASTUPDUSER_CD, " & _
        " MTI_LEND.LASTUPD_DT " & _
        " FROM " & _
        "		MTI_LEND " & _
        "			LEFT JOIN " & _
        "				MTI_HSP " & _
        "			ON " & _
        "				MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "				AND " & _
        "				MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "			LEFT JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_LEND.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "	WHERE " & _
        "		(MTI_LEND.HSP_HISTORY_NO = 0 " & _
        "	AND " & _
        "		 XTI_BASICINFO.PATIENT_NO IS NULL) " & _
        "	OR " & _
        "		(MTI_LEND.HSP_HISTORY_NO > 0 " & _
        "	AND " & _
        "		 MTI_HSP.PATIENT_NO IS NULL " & _
        "	AND " & _
        "		 MTI_HSP.HSP_HISTORY_NO IS NULL) ", _
        " SELECT " & _
        " MTI_INSPECT.PATIENT_NO, " & _
        " MTI_INSPECT.HSP_HISTORY_NO, " & _
        " MTI_INSPECT.CH_NO, " & _
        " MTI_INSPECT.INSPECT1_DT, " & _
        " MTI_INSPECT.INSPECT2_DT, " & _
        " MTI_INSPECT.INSPECT3_DT, " & _
        " MTI_INSPECT.INSPECT001_1, " & _
        " MTI_INSPECT.INSPECT001_2, " & _
        " MTI_INSPECT.INSPECT001_3, " & _
        " MTI_INSPECT.DOCTOR001_CD, " & _
        " MTI_INSPECT.INSPECT002_1, " & _
        " MTI_INSPECT.INSPECT002_2, " & _
        " MTI_INSPECT.INSPECT002_3, " & _
        " MTI_INSPECT.DOCTOR002_CD, " & _
        " MTI_INSPECT.INSPECT003_1, " & _
        " MTI_INSPECT.INSPECT003_2, " & _
        " MTI_INSPECT.INSPECT003_3, " & _
        " MTI_INSPECT.DOCTOR003_CD, " & _
        " MTI_INSPECT.INSPECT004_1, " & _
        " MTI_INSPECT.INSPECT004_2, " & _
        " MTI_INSPECT.INSPECT004_3, " & _
        " MTI_INSPECT.DOCTOR004_CD, " & _
        " MTI_INSPECT.INSPECT005_1, " & _
        " MTI_INSPECT.INSPECT005_2, " & _
        " MTI_INSPECT.INSPECT005_3, " & _
        " MTI_INSPECT.DOCTOR005_CD, " & _
        " MTI_INSPECT.INSPECT006_1, " & _
        " MTI_INSPECT.INSPECT006_2, " & _
        " MTI_INSPECT.INSPECT006_3, " & _
        " MTI_INSPECT.DOCTOR006_CD, " & _
        " MTI_INSPECT.INSPECT007_1, " & _
        " MTI_INSPECT.INSPECT007_2, " & _
        " MTI_INSPECT.INSPECT007_3, " & _
        " MTI_INSPECT.DOCTOR007_CD, " & _
        " MTI_INSPECT.INSPECT008_1, " & _
        " MTI_INSPECT.INSPECT008_2, " & _
        " MTI_INSPECT.INSPECT008_3, " & _
        " MTI_INSPECT.DOCTOR008_CD, " & _
        " MTI_INSPECT.INSPECT009_1, " & _
        " MTI_INSPECT.INSPECT009_2, " & _
        " MTI_INSPECT.INSPECT009_3, " & _
        " MTI_INSPECT.DOCTOR009_CD, " & _
        " MTI_INSPECT.INSPECT010_1, " & _
        " MTI_INSPECT.INSPECT010_2, " & _
        " MTI_INSPECT.INSPECT010_3, " & _
        " MTI_INSPECT.DOCTOR010_CD, " & _
        " MTI_INSPECT.INSPECT011_1, " & _
        " MTI_INSPECT.INSPECT011_2, " & _
        " MTI_INSPECT.INSPECT011_3, " & _
        " MTI_INSPECT.DOCTOR011_CD, " & _
        " MTI_INSPECT.INSPECT012_1, " & _
        " MTI_INSPECT.INSPECT012_2, " & _
        " MTI_INSPECT.INSPECT012_3, " & _
        " MTI_INSPECT.DOCTOR012_CD, " & _
        " MTI_INSPECT.INSPECT013_1, " & _
        " MTI_INSPECT.INSPECT013_2, " & _
        " MTI_INSPECT.INSPECT013_3, " & _
        " MTI_INSPECT.DOCTOR013_CD, " & _
        " MTI_INSPECT.INSPECT014_1, " & _
        " MTI_INSPECT.INSPECT014_2, " & _
        " MTI_INSPECT.INSPECT014_3, " & _
        " MTI_INSPECT.DOCTOR014_CD, " & _
        " MTI_INSPECT.INSPECT015_1, " & _
        " MTI_INSPECT.INSPECT015_2, " & _
        " MTI_INSPECT.INSPECT015_3, " & _
        " MTI_INSPECT.DOCTOR015_CD, " & _
        " MTI_INSPECT.INSPECT016_1, " & _
        " MTI_INSPECT.INSPECT016_2, " & _
        " MTI_INSPECT.INSPECT016_3, " & _
        " MTI_INSPECT.DOCTOR016_CD, " & _
        " MTI_INSPECT.INSPECT017_1, " & _
        " MTI_INSPECT.INSPECT017_2, " & _
        " MTI_INSPECT.INSPECT017_3, " & _
        " MTI_INSPECT.DOCTOR017_CD, " & _
        " MTI_INSPECT.INSPECT018_1, " & _
        " MTI_INSPECT.INSPECT018_2, " & _
        " MTI_INSPECT.INSPECT018_3, " & _
        " MTI_INSPECT.DOCTOR018_CD, " & _
        " MTI_INSPECT.INSPECT019_1, " & _
        " MTI_INSPECT.INSPECT019_2, " & _
        " MTI_INSPECT.INSPECT019_3, " & _
        " MTI_INSPECT.DOCTOR019_CD, " & _
        " MTI_INSPECT.INSPECT020_1, " & _
        " MTI_INSPECT.INSPECT020_2, " & _
        " MTI_INSPECT.INSPECT020_3, " & _
        " MTI_INSPECT.DOCTOR020_CD, " & _
        " MTI_INSPECT.INSPECT021_1, " & _
        " MTI_INSPECT.INSPECT021_2, " & _
        " MTI_INSPECT.INSPECT021_3, " & _
        " MTI_INSPECT.DOCTOR021_CD, " & _
        " MTI_INSPECT.INSPECT022_1, " & _
        " MTI_INSPECT.INSPECT022_2, " & _
        " MTI_INSPECT.INSPECT022_3, " & _
        " MTI_INSPECT.DOCTOR022_CD, " & _
        " MTI_INSPECT.INSPECT023_1, " & _
        " MTI_INSPECT.INSPECT023_2, " & _
        " MTI_INSPECT.INSPECT023_3, " & _
        " MTI_INSPECT.DOCTOR023_CD, " & _
        " MTI_INSPECT.INSPECT024_1, " & _
        " MTI_INSPECT.INSPECT024_2, " & _
        " MTI_INSPECT.INSPECT024_3, " & _
        " MTI_INSPECT.DOCTOR024_CD, " & _
        " MTI_INSPECT.INSPECT025_1, " & _
        " MTI_INSPECT.INSPECT025_2, " & _
        " MTI_INSPECT.INSPECT025_3, " & _
        " MTI_INSPECT.DOCTOR025_CD, " & _
        " MTI_INSPECT.INSPECT026_1, " & _
        " MTI_INSPECT.INSPECT026_2, " & _
        " MTI_INSPECT.INSPECT026_3, " & _
        " MTI_INSPECT.DOCTOR026_CD, " & _
        " MTI_INSPECT.INSPECT027_1, " & _
        " MTI_INSPECT.INSPECT027_2, " & _
        " MTI_INSPECT.INSPECT027_3, " & _
        " MTI_INSPECT.DOCTOR027_CD, " & _
        " MTI_INSPECT.INSPECT028_1, " & _
        " MTI_INSPECT.INSPECT028_2, " & _
        " MTI_INSPECT.INSPECT028_3, " & _
        " MTI_INSPECT.DOCTOR028_CD, " & _
        " MTI_INSPECT.INSPECT029_1, " & _
        " MTI_INSPECT.INSPECT029_2, " & _
        " MTI_INSPECT.INSPECT029_3, " & _
        " MTI_INSPECT.DOCTOR029_CD, " & _
        " MTI_INSPECT.INSPECT030_1, " & _
        " MTI_INSPECT.INSPECT030_2, " & _
        " MTI_INSPECT.INSPECT030_3, " & _
        " MTI_INSPECT.DOCTOR030_CD, " & _
        " MTI_INSPECT.INSPECT031_1, " & _
        " MTI_INSPECT.INSPECT031_2, " & _
        " MTI_INSPECT.INSPECT031_3, " & _
        " MTI_INSPECT.DOCTOR031_CD, " & _
        " MTI_INSPECT.INSPECT032_1, " & _
        " MTI_INSPECT.INSPECT032_2, " & _
        " MTI_INSPECT.INSPECT032_3, " & _
        " MTI_INSPECT.DOCTOR032_CD, " & _
        " MTI_INSPECT.INSPECT033_1, " & _
        " MTI_INSPECT.INSPECT033_2, " & _
        " MTI_INSPECT.INSPECT033_3, " & _
        " MTI_INSPECT.DOCTOR033_CD, " & _
        " MTI_INSPECT.INSPECT034_1, " & _
        " MTI_INSPECT.INSPECT034_2, " & _
        " MTI_INSPECT.INSPECT034_3, " & _
        " MTI_INSPECT.DOCTOR034_CD, " & _
        " MTI_INSPECT.INSPECT035_1, " & _
        " MTI_INSPECT.INSPECT035_2, " & _
        " MTI_INSPECT.INSPECT035_3, " & _
        " MTI_INSPECT.DOCTOR035_CD, " & _
        " MTI_INSPECT.INSPECT036_1, " & _
        " MTI_INSPECT.INSPECT036_2, " & _
        " MTI_INSPECT.INSPECT036_3, " & _
        " MTI_INSPECT.DOCTOR036_CD, " & _
        " MTI_INSPECT.INSPECT037_1, " & _
        " MTI_INSPECT.INSPECT037_2, " & _
        " MTI_INSPECT.INSPECT037_3, " & _
        " MTI_INSPECT.DOCTOR037_CD, " & _
        " MTI_INSPECT.INSPECT038_1, " & _
        " MTI_INSPECT.INSPECT038_2, " & _
        " MTI_INSPECT.INSPECT038_3, " & _
        " MTI_INSPECT.DOCTOR038_CD, " & _
        " MTI_INSPECT.INSPECT039_1, " & _
        " MTI_INSPECT.INSPECT039_2, " & _
        " MTI_INSPECT.INSPECT039_3, " & _
        " MTI_INSPECT.DOCTOR039_CD, " & _
        " MTI_INSPECT.INSPECT040_1, " & _
        " MTI_INSPECT.INSPECT040_2, " & _
        " MTI_INSPECT.INSPECT040_3, " & _
        " MTI_INSPECT.DOCTOR040_CD, " & _
        " MTI_INSPECT.AUDITOR_CD, " & _
        " MTI_INSPECT.FINISHING_FLG, " & _
        " MTI_INSPECT.INSPECT_FINISHING_DT, " & _
        " MTI_INSPECT.LASTUPDUSER_CD, " & _
        " MTI_INSPECT.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_INSPECT " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_INSPECT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_INSPECT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_INSPECT.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL ", _
        " SELECT " & _
        " MTI_PATH.PATIENT_NO, " & _
        " MTI_PATH.HSP_HISTORY_NO, " & _
        " MTI_PATH.CH_NO, " & _
        " MTI_PATH.PATH_SERIAL_NO, " & _
        " MTI_PATH.PATH_CD, " & _
        " MTI_PATH.START_DT, " & _
        " MTI_PATH.END_DT, " & _
        " MTI_PATH.DOCTOR_CD, " & _
        " MTI_PATH.VARIANCE_DAY, " & _
        " MTI_PATH.CHK_CD, " & _
        " MTI_PATH.TYPE_CD, " & _
        " MTI_PATH.REASON1_CD, " & _
        " MTI_PATH.REASON2_CD, " & _
        " MTI_PATH.REASON3_CD, " & _
        " MTI_PATH.REASON4_CD, " & _
        " MTI_PATH.REMARKS, " & _
        " MTI_PATH.LASTUPDUSER_CD, " & _
        " MTI_PATH.LASTUPD_DT " & _
        "	FROM " & _
        "		MTI_PATH " & _
        "			LEFT JOIN " & _
        "				MTI_CH " & _
        "			ON " & _
        "				MTI_PATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_PATH.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "				AND " & _
        "				MTI_PATH.CH_NO = MTI_CH.CH_NO " & _
        "	WHERE " & _
        "		MTI_CH.PATIENT_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.HSP_HISTORY_NO IS NULL " & _
        " AND " & _
        "		MTI_CH.CH_NO IS NULL "}

    '削除用SQL
    Private delSql() As String = { _
        Nothing, _
        " DELETE " & _
        " FROM MTI_HSP " & _
        " FROM MTI_HSP " & _
        "		INNER JOIN " & _
        "     (SELECT " & _
        "		 	MTI_HSP.PATIENT_NO, " & _
        "		 	MTI_HSP.HSP_HISTORY_NO " & _
        "      FROM " & _
        "         MTI_HSP " & _
        "             LEFT JOIN " & _
        "                 XTI_BASICINFO " & _
        "             ON " & _
        "                 MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "      WHERE " & _
        "         XTI_BASICINFO.PATIENT_NO IS NULL " & _
        "     UNION ALL " & _
        "  	 SELECT " & _
        "		 	MTI_HSP.PATIENT_NO, " & _
        "		 	MTI_HSP.HSP_HISTORY_NO " & _
        "		 FROM " & _
        "         MTI_HSP " & _
        "             LEFT JOIN " & _
        "                 MTI_CH " & _
        "             ON " & _
        "                 MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "                 AND " & _
        "                 MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "      WHERE " & _
        "         MTI_CH.PATIENT_NO IS NULL " & _
        "         AND " & _
        "         MTI_CH.HSP_HISTORY_NO IS NULL) AS HSPTMP " & _
        "		ON " & _
        "			MTI_HSP.PATIENT_NO = HSPTMP.PATIENT_NO " & _
        "		AND " & _
        "			MTI_HSP.HSP_HISTORY_NO = HSPTMP.HSP_HISTORY_NO ", _
        " DELETE " & _
        " FROM MTI_CH " & _
        " FROM MTI_CH " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_CH.PATIENT_NO, " & _
        "				MTI_CH.HSP_HISTORY_NO, " & _
        "				MTI_CH.CH_NO " & _
        "			 FROM " & _
        "				MTI_CH  " & _
        "				LEFT JOIN      " & _
        "				MTI_HSP " & _
        "					ON      " & _
        "				MTI_CH.PATIENT_NO       = MTI_HSP.PATIENT_NO " & _
        "						AND " & _
        "						MTI_CH.HSP_HISTORY_NO   = MTI_HSP.HSP_HISTORY_NO " & _
        "			 WHERE " & _
        "				MTI_HSP.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_HSP.HSP_HISTORY_NO IS NULL " & _
        ") AS CHTMP " & _
        "		ON      " & _
        "	MTI_CH.PATIENT_NO = CHTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_CH.HSP_HISTORY_NO = CHTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_CH.CH_NO = CHTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_WARD " & _
        " FROM MTI_WARD " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_WARD.PATIENT_NO, " & _
        "				MTI_WARD.HSP_HISTORY_NO, " & _
        "				MTI_WARD.CH_NO " & _
        "			 FROM " & _
        "				MTI_WARD " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL) AS WARDTMP " & _
        "		ON " & _
        "			MTI_WARD.PATIENT_NO = WARDTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_WARD.HSP_HISTORY_NO = WARDTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_WARD.CH_NO = WARDTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_DOCTOR " & _
        " FROM MTI_DOCTOR " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_DOCTOR.PATIENT_NO, " & _
        "				MTI_DOCTOR.HSP_HISTORY_NO, " & _
        "				MTI_DOCTOR.CH_NO " & _
        "			 FROM " & _
        "				MTI_DOCTOR " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_DOCTOR.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_DOCTOR.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_DOCTOR.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS DOCTORTMP " & _
        "		ON " & _
        "			MTI_DOCTOR.PATIENT_NO = DOCTORTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_DOCTOR.HSP_HISTORY_NO = DOCTORTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_DOCTOR.CH_NO = DOCTORTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_MED_COST " & _
        " FROM MTI_MED_COST " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_MED_COST.PATIENT_NO, " & _
        "				MTI_MED_COST.HSP_HISTORY_NO " & _
        "			 FROM " & _
        "				MTI_MED_COST " & _
        "					LEFT JOIN " & _
        "						MTI_HSP " & _
        "					ON " & _
        "						MTI_MED_COST.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "						AND " & _
        "						MTI_MED_COST.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "			 WHERE " & _
        "				MTI_HSP.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_HSP.HSP_HISTORY_NO IS NULL) AS COSTTMP " & _
        "		ON " & _
        "			MTI_MED_COST.PATIENT_NO = COSTTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_MED_COST.HSP_HISTORY_NO = COSTTMP.HSP_HISTORY_NO ", _
        " DELETE " & _
        " FROM MTI_OTHER_DEPT " & _
        " FROM MTI_OTHER_DEPT " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_OTHER_DEPT.PATIENT_NO, " & _
        "				MTI_OTHER_DEPT.HSP_HISTORY_NO, " & _
        "				MTI_OTHER_DEPT.CH_NO " & _
        "			 FROM " & _
        "				MTI_OTHER_DEPT " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_OTHER_DEPT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_OTHER_DEPT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_OTHER_DEPT.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS DEPTTMP " & _
        "		ON " & _
        "			MTI_OTHER_DEPT.PATIENT_NO = DEPTTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_OTHER_DEPT.HSP_HISTORY_NO = DEPTTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_OTHER_DEPT.CH_NO = DEPTTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_DEATH " & _
        " FROM MTI_DEATH " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_DEATH.PATIENT_NO " & _
        "			 FROM " & _
        "				MTI_DEATH " & _
        "					LEFT JOIN " & _
        "						XTI_BASICINFO " & _
        "					ON " & _
        "						MTI_DEATH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "			 WHERE " & _
        "				XTI_BASICINFO.PATIENT_NO IS NULL) AS DEATHTMP " & _
        "		ON " & _
        "			MTI_DEATH.PATIENT_NO = DEATHTMP.PATIENT_NO ", _
        " DELETE " & _
        " FROM MTI_DISEASE " & _
        " FROM MTI_DISEASE " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_DISEASE.PATIENT_NO, " & _
        "				MTI_DISEASE.HSP_HISTORY_NO, " & _
        "				MTI_DISEASE.CH_NO " & _
        "			 FROM MTI_DISEASE " & _
        "				LEFT JOIN " & _
        "					MTI_CH " & _
        "				ON " & _
        "					MTI_DISEASE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "					AND " & _
        "					MTI_DISEASE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "					AND " & _
        "					MTI_DISEASE.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS DISEASETMP " & _
        "		ON " & _
        "			MTI_DISEASE.PATIENT_NO = DISEASETMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_DISEASE.HSP_HISTORY_NO = DISEASETMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_DISEASE.CH_NO = DISEASETMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_OPE " & _
        " FROM MTI_OPE " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_OPE.PATIENT_NO, " & _
        "				MTI_OPE.HSP_HISTORY_NO, " & _
        "				MTI_OPE.CH_NO " & _
        "			 FROM " & _
        "				MTI_OPE " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_OPE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_OPE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_OPE.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS OPETMP " & _
        "		ON " & _
        "			MTI_OPE.PATIENT_NO = OPETMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_OPE.HSP_HISTORY_NO = OPETMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_OPE.CH_NO = OPETMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_OPE_DOCTOR " & _
        " FROM MTI_OPE_DOCTOR " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_OPE_DOCTOR.PATIENT_NO, " & _
        "				MTI_OPE_DOCTOR.HSP_HISTORY_NO, " & _
        "				MTI_OPE_DOCTOR.CH_NO, " & _
        "				MTI_OPE_DOCTOR.OPE_SERIAL_NO " & _
        "			 FROM " & _
        "				MTI_OPE_DOCTOR " & _
        "					LEFT JOIN " & _
        "						MTI_OPE " & _
        "					ON " & _
        "						MTI_OPE_DOCTOR.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
        "						AND " & _
        "						MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_OPE_DOCTOR.CH_NO = MTI_OPE.CH_NO " & _
        "						AND " & _
        "						MTI_OPE_DOCTOR.OPE_SERIAL_NO = MTI_OPE.OPE_SERIAL_NO " & _
        "			 WHERE " & _
        "				MTI_OPE.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_OPE.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_OPE.CH_NO IS NULL " & _
        "				AND " & _
        "				MTI_OPE.OPE_SERIAL_NO IS NULL) AS DOCTORTMP " & _
        "		ON " & _
        "			MTI_OPE_DOCTOR.PATIENT_NO = DOCTORTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_OPE_DOCTOR.HSP_HISTORY_NO = DOCTORTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_OPE_DOCTOR.CH_NO = DOCTORTMP.CH_NO " & _
        "			AND " & _
        "			MTI_OPE_DOCTOR.OPE_SERIAL_NO = DOCTORTMP.OPE_SERIAL_NO ", _
        " DELETE " & _
        " FROM MTI_TEST " & _
        " FROM MTI_TEST " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_TEST.PATIENT_NO, " & _
        "				MTI_TEST.HSP_HISTORY_NO, " & _
        "				MTI_TEST.CH_NO " & _
        "			 FROM " & _
        "				MTI_TEST " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_TEST.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_TEST.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_TEST.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS TESTTMP " & _
        "		ON " & _
        "			MTI_TEST.PATIENT_NO = TESTTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_TEST.HSP_HISTORY_NO = TESTTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_TEST.CH_NO = TESTTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_CARE " & _
        " FROM MTI_CARE " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_CARE.PATIENT_NO, " & _
        "				MTI_CARE.HSP_HISTORY_NO, " & _
        "				MTI_CARE.CH_NO " & _
        "			 FROM " & _
        "				MTI_CARE " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_CARE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_CARE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_CARE.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS CARETMP " & _
        "		ON " & _
        "			MTI_CARE.PATIENT_NO = CARETMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_CARE.HSP_HISTORY_NO = CARETMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_CARE.CH_NO = CARETMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_ASST1 " & _
        " FROM MTI_ASST1 " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_ASST1.PATIENT_NO, " & _
        "				MTI_ASST1.HSP_HISTORY_NO, " & _
        "				MTI_ASST1.CH_NO " & _
        "			 FROM " & _
        "				MTI_ASST1 " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_ASST1.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_ASST1.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_ASST1.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS ASST1TMP " & _
        "		ON " & _
        "			MTI_ASST1.PATIENT_NO = ASST1TMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_ASST1.HSP_HISTORY_NO = ASST1TMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_ASST1.CH_NO = ASST1TMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_ASST2 " & _
        " FROM MTI_ASST2 " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_ASST2.PATIENT_NO, " & _
        "				MTI_ASST2.HSP_HISTORY_NO, " & _
        "				MTI_ASST2.CH_NO " & _
        "			 FROM " & _
        "				MTI_ASST2 " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_ASST2.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_ASST2.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_ASST2.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS ASST2TMP " & _
        "		ON " & _
        "			MTI_ASST2.PATIENT_NO = ASST2TMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_ASST2.HSP_HISTORY_NO = ASST2TMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_ASST2.CH_NO = ASST2TMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_EMERGENCY " & _
        " FROM MTI_EMERGENCY " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_EMERGENCY.PATIENT_NO, " & _
        "				MTI_EMERGENCY.HSP_HISTORY_NO," & _
        "				MTI_EMERGENCY.CH_NO " & _
        "			 FROM " & _
        "				MTI_EMERGENCY " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS EMERGENCYTMP " & _
        "		ON " & _
        "			MTI_EMERGENCY.PATIENT_NO = EMERGENCYTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_EMERGENCY.HSP_HISTORY_NO = EMERGENCYTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_EMERGENCY.CH_NO = EMERGENCYTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_CB " & _
        " FROM MTI_CB " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_CB.PATIENT_NO, " & _
        "				MTI_CB.HSP_HISTORY_NO, " & _
        "				MTI_CB.CH_NO " & _
        "			 FROM " & _
        "				MTI_CB " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_CB.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS CBTMP " & _
        "		ON " & _
        "			MTI_CB.PATIENT_NO = CBTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_CB.HSP_HISTORY_NO = CBTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_CB.CH_NO = CBTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_CB_CHILD " & _
        " FROM MTI_CB_CHILD " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_CB_CHILD.PATIENT_NO, " & _
        "				MTI_CB_CHILD.HSP_HISTORY_NO, " & _
        "				MTI_CB_CHILD.CH_NO " & _
        "			 FROM " & _
        "				MTI_CB_CHILD " & _
        "					LEFT JOIN " & _
        "						MTI_CB " & _
        "					ON " & _
        "						MTI_CB_CHILD.PATIENT_NO = MTI_CB.PATIENT_NO " & _
        "						AND " & _
        "						MTI_CB_CHILD.HSP_HISTORY_NO = MTI_CB.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_CB_CHILD.CH_NO = MTI_CB.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CB.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CB.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CB.CH_NO IS NULL) AS CHILDTMP " & _
        "		ON " & _
        "			MTI_CB_CHILD.PATIENT_NO = CHILDTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_CB_CHILD.HSP_HISTORY_NO = CHILDTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_CB_CHILD.CH_NO = CHILDTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_CB_SB " & _
        " FROM MTI_CB_SB " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_CB_SB.PATIENT_NO, " & _
        "				MTI_CB_SB.HSP_HISTORY_NO, " & _
        "				MTI_CB_SB.CH_NO, " & _
        "				MTI_CB_SB.CB_SERIAL_NO " & _
        "			 FROM " & _
        "				MTI_CB_SB " & _
        "					LEFT JOIN " & _
        "						MTI_CB_CHILD " & _
        "					ON " & _
        "						MTI_CB_SB.PATIENT_NO = MTI_CB_CHILD.PATIENT_NO " & _
        "						AND " & _
        "						MTI_CB_SB.HSP_HISTORY_NO = MTI_CB_CHILD.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_CB_SB.CH_NO = MTI_CB_CHILD.CH_NO " & _
        "						AND " & _
        "						MTI_CB_SB.CB_SERIAL_NO = MTI_CB_CHILD.CB_SERIAL_NO " & _
        "			 WHERE " & _
        "				MTI_CB_CHILD.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CB_CHILD.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CB_CHILD.CH_NO IS NULL " & _
        "				AND " & _
        "				MTI_CB_CHILD.CB_SERIAL_NO IS NULL) AS SBTMP " & _
        "		ON " & _
        "			MTI_CB_SB.PATIENT_NO = SBTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_CB_SB.HSP_HISTORY_NO = SBTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_CB_SB.CH_NO = SBTMP.CH_NO " & _
        "			AND " & _
        "			MTI_CB_SB.CB_SERIAL_NO = SBTMP.CB_SERIAL_NO ", _
        " DELETE " & _
        " FROM MTI_LENDITM " & _
        " FROM MTI_LENDITM " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_LENDITM.PATIENT_NO, " & _
        "				MTI_LENDITM.HSP_HISTORY_NO " & _
        "			 FROM " & _
        "				MTI_LENDITM " & _
        "					LEFT JOIN " & _
        "						MTI_HSP " & _
        "					ON " & _
        "						MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "						AND " & _
        "						MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "					LEFT JOIN " & _
        "						XTI_BASICINFO " & _
        "					ON " & _
        "						MTI_LENDITM.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "			 WHERE " & _
        "				(MTI_LENDITM.HSP_HISTORY_NO = 0 " & _
        "				 AND " & _
        "				 XTI_BASICINFO.PATIENT_NO IS NULL) " & _
        "			    OR " & _
        "				(MTI_LENDITM.HSP_HISTORY_NO > 0 " & _
        "				 AND " & _
        "				 MTI_HSP.PATIENT_NO IS NULL " & _
        "				 AND " & _
        "				 MTI_HSP.HSP_HISTORY_NO IS NULL)) AS LENDITMTMP " & _
        "		ON " & _
        "			MTI_LENDITM.PATIENT_NO = LENDITMTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_LENDITM.HSP_HISTORY_NO = LENDITMTMP.HSP_HISTORY_NO ", _
        " DELETE " & _
        " FROM MTI_LEND " & _
        " FROM MTI_LEND " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_LEND.PATIENT_NO, " & _
        "				MTI_LEND.HSP_HISTORY_NO " & _
        "			 FROM " & _
        "				MTI_LEND " & _
        "					LEFT JOIN " & _
        "						MTI_HSP " & _
        "					ON " & _
        "						MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
        "						AND " & _
        "						MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
        "					LEFT JOIN " & _
        "						XTI_BASICINFO " & _
        "					ON " & _
        "						MTI_LEND.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "			 WHERE " & _
        "				(MTI_LEND.HSP_HISTORY_NO = 0 " & _
        "				 AND " & _
        "				 XTI_BASICINFO.PATIENT_NO IS NULL) " & _
        "				OR " & _
        "				(MTI_LEND.HSP_HISTORY_NO > 0 " & _
        "				 AND " & _
        "				 MTI_HSP.PATIENT_NO IS NULL " & _
        "				 AND " & _
        "				 MTI_HSP.HSP_HISTORY_NO IS NULL)) AS LENDTMP " & _
        "		ON " & _
        "			MTI_LEND.PATIENT_NO = LENDTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_LEND.HSP_HISTORY_NO = LENDTMP.HSP_HISTORY_NO ", _
        " DELETE " & _
        " FROM MTI_INSPECT " & _
        " FROM MTI_INSPECT " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_INSPECT.PATIENT_NO, " & _
        "				MTI_INSPECT.HSP_HISTORY_NO, " & _
        "				MTI_INSPECT.CH_NO " & _
        "			 FROM " & _
        "				MTI_INSPECT " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "					ON " & _
        "						MTI_INSPECT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "						AND " & _
        "						MTI_INSPECT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_INSPECT.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS INSPECTTMP " & _
        "		ON " & _
        "			MTI_INSPECT.PATIENT_NO = INSPECTTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_INSPECT.HSP_HISTORY_NO = INSPECTTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_INSPECT.CH_NO = INSPECTTMP.CH_NO ", _
        " DELETE " & _
        " FROM MTI_PATH " & _
        " FROM MTI_PATH " & _
        "		INNER JOIN " & _
        "			(SELECT " & _
        "				MTI_PATH.PATIENT_NO, " & _
        "				MTI_PATH.HSP_HISTORY_NO, " & _
        "				MTI_PATH.CH_NO " & _
        "			 FROM " & _
        "				MTI_PATH " & _
        "					LEFT JOIN " & _
        "						MTI_CH " & _
        "				ON " & _
        "					MTI_PATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "					AND " & _
        "					MTI_PATH.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        "					AND " & _
        "					MTI_PATH.CH_NO = MTI_CH.CH_NO " & _
        "			 WHERE " & _
        "				MTI_CH.PATIENT_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.HSP_HISTORY_NO IS NULL " & _
        "				AND " & _
        "				MTI_CH.CH_NO IS NULL) AS PATHTMP " & _
        "		ON " & _
        "			MTI_PATH.PATIENT_NO = PATHTMP.PATIENT_NO " & _
        "			AND " & _
        "			MTI_PATH.HSP_HISTORY_NO = PATHTMP.HSP_HISTORY_NO " & _
        "			AND " & _
        "			MTI_PATH.CH_NO = PATHTMP.CH_NO "}
#End Region

#Region "CSV LAYOUTCLS"
    '1:MTI_HSP
    '2:MTI_CH
    '3:MTI_WARD
    '4:MTI_DOCTOR
    '5:MTI_MED_COST
    '6:MTI_OTHER_DEPT
    '7:MTI_DEATH
    '8:MTI_DISEASE
    '9:MTI_OPE
    '10:MTI_OPE_DOCTOR
    '11:MTI_TEST
    '12:MTI_CARE
    '13:MTI_ASST1
    '14:MTI_ASST2
    '15:MTI_EMERGENCY
    '16:MTI_CB
    '17:MTI_CB_CHILD
    '18:MTI_CB_SB
    '19:MTI_LENDITM
    '20:MTI_LEND
    '21:MTI_INSPECT
    '22:MTI_PATH

#End Region

#Region "CSVファイル出力用変数 "

#Region "CSVファイル名"

    ''' <summary>
    ''' Holds the CSV file name for each slot and is read with the same index as csvSql, so the rows
    ''' exported for slot n go into slot n's file. Slot 0 is Nothing to match the 1-based numbering
    ''' of the SQL arrays and of the layout list above. For example, slot 7 pairs with the query
    ''' that checks only PATIENT_NO against XTI_BASICINFO. Slot 19 pairs with the MTI_LENDITM query,
    ''' whose parent check depends on HSP_HISTORY_NO. A row with HSP_HISTORY_NO 0 is orphaned when
    ''' XTI_BASICINFO has no row for its patient, and a row with 3 is orphaned when MTI_HSP lacks
    ''' (patient, 3). A negative value meets neither branch and is never counted.
    ''' </summary>
    Private csvFilNm() As String = { _
        Nothing, _
        CSV_FILENM_MTIHSP, _
        CSV_FILENM_MTICH, _
        CSV_FILENM_MTIWARD, _
        CSV_FILENM_MTIDOCTOR, _
        CSV_FILENM_MTIMEDCOST, _
        CSV_FILENM_MTIOTHERDEPT, _
        CSV_FILENM_MTIDEATH, _
        CSV_FILENM_MTIDISEASE, _
        CSV_FILENM_MTIOPE, _
        CSV_FILENM_MTIOPEDOCTOR, _
        CSV_FILENM_MTITEST, _
        CSV_FILENM_MTICARE, _
        CSV_FILENM_MTIASST1, _
        CSV_FILENM_MTIASST2, _
        CSV_FILENM_MTIEMERGENCY, _
        CSV_FILENM_MTICB, _
        CSV_FILENM_MTICBCHILD, _
        CSV_FILENM_MTICBCHILDSB, _
        CSV_FILENM_MTILENDITM, _
        CSV_FILENM_MTILEND, _
        CSV_FILENM_MTIINSPECT, _
        CSV_FILENM_MTIPATH}

#End Region

#Region "SQLファイルパス(MAX040B020.xml)"

    ''' <summary>
    ''' Holds the table name constants in the same slot order as the SQL arrays, so the name at slot
    ''' n belongs to the table that selSql(n), csvSql(n) and delSql(n) read or delete from.
    ''' Reordering or inserting an entry here without making the same change in every other array
    ''' pairs a count or a delete with the wrong name. Slot 1 pairs with the MTI_HSP queries, which
    ''' join two orphan checks with UNION ALL. A history row that lacks both a XTI_BASICINFO patient
    ''' and any MTI_CH row comes back twice. The DISTINCT wrapper collapses it, so selSql(1) counts
    ''' that row as 1, not 2.
    ''' </summary>
    Private tblNm() As String = { _
        Nothing, _
        TBLNM_MTIHSP, _
        TBLNM_MTICH, _
        TBLNM_MTIWARD, _
        TBLNM_MTIDOCTOR, _
        TBLNM_MTIMEDCOST, _
        TBLNM_MTIOTHERDEPT, _
        TBLNM_MTIDEATH, _
        TBLNM_MTIDISEASE, _
        TBLNM_MTIOPE, _
        TBLNM_MTIOPEDOCTOR, _
        TBLNM_MTITEST, _
        TBLNM_MTICARE, _
        TBLNM_MTIASST1, _
        TBLNM_MTIASST2, _
        TBLNM_MTIEMERGENCY, _
        TBLNM_MTICB, _
        TBLNM_MTICBCHILD, _
        TBLNM_MTICBCHILDSB, _
        TBLNM_MTILENDITM, _
        TBLNM_MTILEND, _
        TBLNM_MTIINSPECT, _
        TBLNM_MTIPATH}

#End Region

#Region "CSVファイル出力用LAYOUTCLS"
    ''' <summary>
    ''' Holds the record type for each slot as a Type object rather than an instance, so code can
    ''' choose the row layout for csvSql(n)'s output by index alone. The column list in each csvSql
    ''' query fixes what a row carries. For example, slot 3's query returns 11 columns from
    ''' MTI_WARD, from PATIENT_NO through LASTUPD_DT, and the type at slot 3 is the one paired with
    ''' that 11-column result. Slot 0 is Nothing, like every other array here. A change made only to
    ''' the count or delete SQL must still keep this array's order.
    ''' </summary>
    Private objGetTblCls() As Type = { _
        Nothing, _
        GetType(datMAX050F010_MTIHSP_Rec), _
        GetType(datMAX050F010_MTICH_Rec), _
        GetType(datMAX050F010_MTIWARD_Rec), _
        GetType(datMAX050F010_MTIDOCTOR_Rec), _
        GetType(datMAX050F010_MTIMEDCOST_Rec), _
        GetType(datMAX050F010_MTIOTHERDEPT_Rec), _
        GetType(datMAX050F010_MTIDEATH_Rec), _
        GetType(datMAX050F010_MTIDISEASE_Rec), _
        GetType(datMAX050F010_MTIOPE_Rec), _
        GetType(datMAX050F010_MTIOPEDOCTOR_Rec), _
        GetType(datMAX050F010_MTITEST_Rec), _
        GetType(datMAX050F010_MTICARE_Rec), _
        GetType(datMAX050F010_MTIASST1_Rec), _
        GetType(datMAX050F010_MTIASST2_Rec), _
        GetType(datMAX050F010_MTIEMERGENCY_Rec), _
        GetType(datMAX050F010_MTICB_Rec), _
        GetType(datMAX050F010_MTICBCHILD_Rec), _
        GetType(datMAX050F010_MTICBCHILDSB_Rec), _
        GetType(datMAX050F010_MTILENDITM_Rec), _
        GetType(datMAX050F010_MTILEND_Rec), _
        GetType(datMAX050F010_MTIINSPECT_Rec), _
        GetType(datMAX050F010_MTIPATH_Rec)}
#End Region

#End Region

#End Region

    ''' <summary>
    ''' The field initializers for the six slot arrays run after the MAX000F010 base constructor and
    ''' before this body. The queries, file names, table names and record types are therefore
    ''' already filled in when InitializeComponent builds the designer-defined components. If the
    ''' InitializeComponent call is removed, those designer-defined components are never built.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

    End Sub

End Class
