Friend Class sqlMAX030R010

#Region "定数"
    ''' <summary>
    ''' Parameter names that match the @ placeholders in the SQL below. A command needs a value
    ''' added under every name that the chosen statement uses.
    ''' </summary>
    Public Const prmFIXED_CD As String = "@FIXED_CD"
    ''' <summary>
    ''' The _A and _B variants let the CHK3 insert test two different code tables against two
    ''' separate values in one statement.
    ''' </summary>
    Public Const prmFIXED_CD_A As String = "@FIXED_CD_A"
    Public Const prmFIXED_CD_B As String = "@FIXED_CD_B"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    Public Const prmHSP_HISTORY_NO As String = "@HSP_HISTORY_NO"
    Public Const prmOUT_HSP_DT As String = "@OUT_HSP_DT"
    Public Const prmHSP_CHANCE_DISEASE_FLG As String = "@HSP_CHANCE_DISEASE_FLG"
    Public Const prmDISEASE_MED_RES_FLG1 As String = "@DISEASE_MED_RES_FLG1"
    Public Const prmDISEASE_MED_RES_FLG2 As String = "@DISEASE_MED_RES_FLG2"
    Public Const prmHOST_NM As String = "@HOST_NM"
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"
    Public Const prmDEPT_CD As String = "@DEPT_CD"
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"
    Public Const prmCODE As String = "@CODE"
    Public Const prmRECORD_MNGSTATUS_CD As String = "@RECORD_MNGSTATUS_CD"
    Public Const prmREG_PERSON_CD As String = "@REG_PERSON_CD"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    ''' <summary>
    ''' Column names for reading results. COUNTER matches the alias in sqlSel_MTW_CHK_HSP_OBJECT,
    ''' and START_DT and END_DT match the columns of sqlSel_MTI_HSP_CHK7_SUB2.
    ''' </summary>
    Public Const itmCOUNTER As String = "COUNTER"
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    Public Const itmHSP_HISTORY_NO As String = "HSP_HISTORY_NO"
    Public Const itmHSP_DT As String = "HSP_DT"
    Public Const itmOUT_HSP_DT As String = "OUT_HSP_DT"
    Public Const itmSTART_DT As String = "START_DT"
    Public Const itmEND_DT As String = "END_DT"
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    Public Const itmDEPT_CD As String = "DEPT_CD"
    Public Const itmDOCTOR_CD As String = "DOCTOR_CD"

#End Region

#Region "メインSQL文"
    ''' <summary>
    ''' The LEFT JOIN keeps MTI_HSP rows that have no XTI_BASICINFO match, and PATIENT_NM is NULL
    ''' for those rows. {0} takes the filter and ordering.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_BASE As String = _
        " SELECT " & _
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
        " {0}"

    Public Const sqlSel_MTI_HSP_CHK1 As String = _
        " SELECT " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO, " & _
        "		MTI_HSP.HSP_DT, " & _
        "		MTI_HSP.OUT_HSP_DT " & _
        "	FROM " & _
        "		MTI_HSP " & _
        "	WHERE " & _
        "		MTI_HSP.PATIENT_NO = @PATIENT_NO  " & _
        "   AND " & _
        "		MTI_HSP.HSP_HISTORY_NO < @HSP_HISTORY_NO"

    ''' <summary>
    ''' Mirror of CHK1 that returns histories with a higher number, so for 3 it returns 4, 5 and so
    ''' on.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_CHK2 As String = _
        " SELECT " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO, " & _
        "		MTI_HSP.HSP_DT, " & _
        "		MTI_HSP.OUT_HSP_DT " & _
        "	FROM " & _
        "		MTI_HSP " & _
        "	WHERE " & _
        "		MTI_HSP.PATIENT_NO = @PATIENT_NO  " & _
        "   AND " & _
        "		MTI_HSP.HSP_HISTORY_NO > @HSP_HISTORY_NO"

    Public Const sqlIns_MTI_HSP_CHK3_PRT As String = _
        " INSERT INTO " & _
        "		MTW_CHK_HSP_OBJECT " & _
        "	SELECT @HOST_NM, " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO, " & _
        "		MTI_HSP.BYOREKI_NO, " & _
        "		XTI_BASICINFO.PATIENT_NM, " & _
        "		MTI_HSP.DEPT_CD, " & _
        "		MTI_HSP.DOCTOR_CD, " & _
        "		MTI_HSP.OUT_HSP_DT, " & _
        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT	" & _
        " FROM " & _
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
        "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
        "				AND " & _
        "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD_A" & _
        "			INNER JOIN " & _
        "				MTM_HSP_CNL " & _
        "			ON " & _
        "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
        "				AND " & _
        "				ISNULL(MTM_HSP_CNL.FIXED_CD, '') <> @FIXED_CD_B" & _
        " {0}"

    ''' <summary>
    ''' The parenthesised join pairs MTI_CH only with MTI_DISEASE rows whose HSP_CHANCE_DISEASE_FLG
    ''' equals the parameter. This yields one row per matching disease row for each history. With
    ''' sqlIns_MTI_HSP_GRP_PRT in {0}, a history with two flagged disease rows gives COUNT(*) = 2
    ''' and is inserted once, while a history with one flagged row is not inserted.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK4_PRT As String = _
        " INSERT INTO " & _
        "		MTW_CHK_HSP_OBJECT " & _
        "	SELECT @HOST_NM, " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO, " & _
        "		MTI_HSP.BYOREKI_NO, " & _
        "		XTI_BASICINFO.PATIENT_NM, " & _
        "		MTI_HSP.DEPT_CD, " & _
        "		MTI_HSP.DOCTOR_CD, " & _
        "		MTI_HSP.OUT_HSP_DT, " & _
        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
        "	FROM " & _
        "		MTI_HSP " & _
        "			INNER JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "			INNER JOIN " & _
        "				(MTI_CH " & _
        "					INNER JOIN " & _
        "						MTI_DISEASE " & _
        "					ON " & _
        "						MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
        "						AND " & _
        "						MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
        "						AND " & _
        "						MTI_DISEASE.HSP_CHANCE_DISEASE_FLG = @HSP_CHANCE_DISEASE_FLG) " & _
        "			ON " & _
        "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        " {0}"

    ''' <summary>
    ''' Same shape as CHK4, but the disease rows are filtered on DISEASE_MED_RES_FLG1.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK5_PRT As String = _
        " INSERT INTO " & _
        "		MTW_CHK_HSP_OBJECT " & _
        "	SELECT @HOST_NM, " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO, " & _
        "		MTI_HSP.BYOREKI_NO, " & _
        "		XTI_BASICINFO.PATIENT_NM, " & _
        "		MTI_HSP.DEPT_CD, " & _
        "		MTI_HSP.DOCTOR_CD, " & _
        "		MTI_HSP.OUT_HSP_DT, " & _
        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
        "	FROM " & _
        "		MTI_HSP " & _
        "			INNER JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "			INNER JOIN " & _
        "				(MTI_CH " & _
        "					INNER JOIN " & _
        "						MTI_DISEASE " & _
        "					ON " & _
        "						MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
        "						AND " & _
        "						MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
        "						AND " & _
        "						MTI_DISEASE.DISEASE_MED_RES_FLG1 = @DISEASE_MED_RES_FLG1) " & _
        "			ON " & _
        "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        " {0}"

    ''' <summary>
    ''' Same shape as CHK4, but the disease rows are filtered on DISEASE_MED_RES_FLG2.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_CHK6_PRT As String = _
        " INSERT INTO " & _
        "		MTW_CHK_HSP_OBJECT " & _
        "	SELECT @HOST_NM, " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO, " & _
        "		MTI_HSP.BYOREKI_NO, " & _
        "		XTI_BASICINFO.PATIENT_NM, " & _
        "		MTI_HSP.DEPT_CD, " & _
        "		MTI_HSP.DOCTOR_CD, " & _
        "		MTI_HSP.OUT_HSP_DT, " & _
        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
        "	FROM " & _
        "		MTI_HSP " & _
        "			INNER JOIN " & _
        "				XTI_BASICINFO " & _
        "			ON " & _
        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
        "			INNER JOIN " & _
        "				(MTI_CH " & _
        "					INNER JOIN " & _
        "						MTI_DISEASE " & _
        "					ON " & _
        "						MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
        "						AND " & _
        "						MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
        "						AND " & _
        "						MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
        "						AND " & _
        "						MTI_DISEASE.DISEASE_MED_RES_FLG2 = @DISEASE_MED_RES_FLG2) " & _
        "			ON " & _
        "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
        "				AND " & _
        "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
        " {0}"

    '''ORDERBY
    Public Const sqlSel_MTI_HSP_BASE_ORD1 As String = _
        " ORDER BY " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO "
    ''' <summary>
    ''' Sorts descending by history within each patient, so the first row read for a patient is its
    ''' highest history number. ORD1 gives the ascending order instead.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_BASE_ORD2 As String = _
        " ORDER BY " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO DESC "

#End Region

#Region "GROUP BY"
    ''' <summary>
    ''' Groups on every non-parameter column that the CHK3 to CHK6 selects return, which keeps those
    ''' selects valid when this is placed in their {0}. HAVING COUNT(*) &gt; 1 keeps only histories
    ''' that matched more than once, and it collapses their duplicate rows into one.
    ''' </summary>
    Public Const sqlIns_MTI_HSP_GRP_PRT As String = _
        "	GROUP BY " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO, " & _
        "		MTI_HSP.BYOREKI_NO, " & _
        "		XTI_BASICINFO.PATIENT_NM, " & _
        "		MTI_HSP.DEPT_CD, " & _
        "		MTI_HSP.DOCTOR_CD, " & _
        "		MTI_HSP.OUT_HSP_DT " & _
        "	HAVING " & _
        "		COUNT(*) > 1 "

#End Region

#Region "MTI_DEATH"
    Public Const sqlIns_MTI_DEATH_CHK1_PRT As String = _
        " INSERT INTO " & _
        "		MTW_CHK_HSP_OBJECT " & _
        "	SELECT " & _
        "		DISTINCT @HOST_NM, " & _
        "		MTI_HSP.PATIENT_NO, " & _
        "		MTI_HSP.HSP_HISTORY_NO, " & _
        "		MTI_HSP.BYOREKI_NO, " & _
        "		XTI_BASICINFO.PATIENT_NM, " & _
        "		MTI_HSP.DEPT_CD, " & _
        "		MTI_HSP.DOCTOR_CD, " & _
        "		MTI_HSP.OUT_HSP_DT, " & _
        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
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
        "	{0}"

#End Region

#Region "MTI_HSP_EXCEPT"
    ''' <summary>
    ''' Returns the same data columns the work table stores, for checks done outside SQL. The LEFT
    ''' JOIN keeps histories that have no XTI_BASICINFO row.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_CHK7_SUB1 As String = _
        " SELECT " & _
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
        "	{0}"

    Public Const sqlSel_MTI_HSP_CHK7_SUB2 As String = "SELECT" & _
    " START_DT,END_DT" & _
    "	 FROM" & _
    " MTI_CH" & _
    "	WHERE" & _
    " PATIENT_NO = @PATIENT_NO" & _
    "	  AND" & _
    " HSP_HISTORY_NO = @HSP_HISTORY_NO " & _
    "  AND" & _
    " START_CNL_CD NOT IN" & _
    " ( SELECT HSP_CNL_CD FROM MTM_HSP_CNL WHERE FIXED_CD = @FIXED_CD)" & _
    "	ORDER BY" & _
    " CH_NO"
#End Region

#Region "MTW_CHK_HSP_OBJECT"
    ''' <summary>
    ''' Removes only the rows for the given host, so other hosts' rows stay untouched.
    ''' </summary>
    Public Const sqlDel_MTW_CHK_HSP_OBJECT As String = _
        " DELETE " & _
        "	FROM " & _
        "		MTW_CHK_HSP_OBJECT " & _
        " WHERE " & _
        "		HOST_NM = @HOST_NM"

    ''' <summary>
    ''' Counts this host's flagged rows. The caller reads the result through itmCOUNTER.
    ''' </summary>
    Public Const sqlSel_MTW_CHK_HSP_OBJECT As String = _
        " SELECT " & _
        "		COUNT(*) AS COUNTER " & _
        "	FROM " & _
        "		MTW_CHK_HSP_OBJECT " & _
        " WHERE " & _
        "		HOST_NM = @HOST_NM"

    ''' <summary>
    ''' Positional insert of 13 values in the same column order as the INSERT ... SELECT statements.
    ''' Adding a column to the table would require changing this statement and all of those
    ''' statements together.
    ''' </summary>
    Public Const sqlIns_MTW_CHK_HSP_OBJECT As String = _
      " INSERT " & _
      "	INTO " & _
      "		MTW_CHK_HSP_OBJECT " & _
      "	VALUES ( @HOST_NM, @PATIENT_NO, @HSP_HISTORY_NO, @BYOREKI_NO, @PATIENT_NM, @DEPT_CD, @DOCTOR_CD, @OUT_HSP_DT, @CODE, @RECORD_MNGSTATUS_CD , @REG_PERSON_CD, @LASTUPDUSER_CD, @LASTUPD_DT) "

#End Region

End Class
