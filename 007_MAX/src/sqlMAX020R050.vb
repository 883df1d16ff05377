Imports System.Data.SqlClient

Friend Class sqlMAX020R050

#Region "Const"

#Region "Param"

    ''' <summary>
    ''' These and the other parameter names below that do not appear in the SQL texts here can only
    ''' reach a command through text inserted at {0}, or through commands built elsewhere.
    ''' </summary>
    Public Const prmHSP_FLG As String = "@HSP_FLG"
    Public Const prmMAIN_DPM_FLG As String = "@MAIN_DPM_FLG"
    Public Const prmOUT_HSP_FLG As String = "@OUT_HSP_FLG"

    Public Const prmHSP_CHANCE_DISEASE_FLG As String = "@HSP_CHANCE_DISEASE_FLG"
    Public Const prmDISEASE_MED_RES_FLG1 As String = "@DISEASE_MED_RES_FLG1"
    Public Const prmDISEASE_MED_RES_FLG2 As String = "@DISEASE_MED_RES_FLG2"
    ''' <summary>
    ''' Selects the discharge outcome that marks an admission as a death. Every check uses it to
    ''' build TMP, so one value controls which admissions are checked at all.
    ''' </summary>
    Public Const prmFIXED_CD As String = "@FIXED_CD"

    Public Const prmMAIN_WARD_FLG As String = "@MAIN_WARD_FLG"
    Public Const prmMAIN_DOCTOR_FLG As String = "@MAIN_DOCTOR_FLG"
    Public Const prmFIXED_CD3 As String = "@FIXED_CD3"

    ''' <summary>
    ''' This is one side of an OR in the death disease check's ON clause. If it is bound to DBNull,
    ''' its "=" never matches, so only the cause flag can satisfy an admission. If both flags are
    ''' DBNull, no disease row joins, and every admission in TMP is listed once per TMP row.
    ''' </summary>
    Public Const prmDEATH_DISEASE_FLG As String = "@DEATH_DISEASE_FLG"

    ''' <summary>
    ''' A disease row flagged only as a death cause, and not as the death disease, is enough to keep
    ''' its admission off the list. Both flags must be bound whenever the death disease check runs,
    ''' because both are named in its text.
    ''' </summary>
    Public Const prmDEATH_CAUSE_FLG As String = "@DEATH_CAUSE_FLG"
    ''' <summary>
    ''' Compared with "=" in every check. If it is bound to DBNull, the comparison matches no row
    ''' under SQL Server's default null handling. The death place check then lists every admission
    ''' selected in TMP, and the death place and death diagnosis subqueries match nothing.
    ''' </summary>
    Public Const prmFIXED_CD_EX As String = "@FIXED_CD_EX"

    ''' <summary>
    ''' Used only in the autopsy number check to pick death rows whose AUTOPSY_CHK equals this
    ''' value. Only those rows are expected to carry an AUTOPSY_NO.
    ''' </summary>
    Public Const prmAUTOPSY_CHK As String = "@AUTOPSY_CHK"

    ''' <summary>
    ''' Written into every inserted row and used as the key for the count and the delete, so it must
    ''' be the same value across one run.
    ''' </summary>
    Public Const prmHOST_NM As String = "@HOST_NM"

    ''' <summary>
    ''' Copied unchanged into every row that any check inserts. Neither the count nor the delete
    ''' filters on it, so rows from different users on one host are counted and deleted together.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD = "@LASTUPDUSER_CD"
    ''' <summary>
    ''' The row timestamp comes from this bound value, not from the server clock. Rows carry
    ''' whatever time the caller supplies, and every row from one command gets the same value.
    ''' </summary>
    Public Const prmLASTUPD_DT = "@LASTUPD_DT"

#End Region

#Region "Item"

    ''' <summary>
    ''' Must equal the alias in the count query, since the result column is read by this name.
    ''' </summary>
    Public Const itmCOUNTER As String = "COUNTER"
    ''' <summary>
    ''' None of the SQL texts in this class returns a UNIT_CD column. COUNTER is the only result
    ''' column produced here.
    ''' </summary>
    Public Const itmUNIT_CD As String = "UNIT_CD"

#End Region

#Region "SQL"

    ''' <summary>
    ''' Column list for MTW_CHK_DEATH_OBJECT in the order HOST_NM, PATIENT_NO, PATIENT_NM, CODE,
    ''' LASTUPDUSER_CD, LASTUPD_DT. The SELECT lists in the check texts put their values in this
    ''' same order. The text ends after the closing parenthesis, so a SELECT must be appended before
    ''' it can run. It is identical to the opening of the disease division check.
    ''' </summary>
    Private Const sqlIns_MTI_DEATH_CHK As String = " INSERT INTO " & _
                                        "	MTW_CHK_DEATH_OBJECT( " & _
                                        "  HOST_NM " & _
                                        ",PATIENT_NO " & _
                                        ",PATIENT_NM " & _
                                        ",CODE " & _
                                        ",LASTUPDUSER_CD " & _
                                        ",LASTUPD_DT) "

    ''' <summary>
    ''' Fragment that starts at FROM, inside an already opened "(SELECT MTI_DEATH.PATIENT_NO ..."
    ''' subquery, and ends at the ON condition of TMP2. It therefore needs the subquery head before
    ''' it and a WHERE on TMP2 after it. Its WHERE filters on a column of the LEFT JOINed
    ''' MTM_DEATH_LCT, so the join acts as an inner join. A death row whose DEATH_LCT_CD is null, or
    ''' has no master row, is dropped from TMP2. The join uses PATIENT_NO only, so a death row from
    ''' any stay of the patient matches.
    ''' </summary>
    Private Const sqlIns_MTI_DEATH_COMMON_PRT = " " & _
                                        "	FROM MTI_DEATH " & _
                                        "		LEFT JOIN MTM_DEATH_LCT ON " & _
                                        "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                                        "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " & _
                                        "	) AS TMP2 ON " & _
                                        "	TMP.PATIENT_NO = TMP2.PATIENT_NO"

    Public Const sqlIns_MTI_DEATH_CHK1_PRT As String = " INSERT INTO " & _
                                                       "	MTW_CHK_DEATH_OBJECT( " & _
                                                       "  HOST_NM " & _
                                                       ",PATIENT_NO " & _
                                                       ",PATIENT_NM " & _
                                                       ",CODE " & _
                                                       ",LASTUPDUSER_CD " & _
                                                       ",LASTUPD_DT) " & _
                                                       "	SELECT @HOST_NM, " & _
                                                       "		TMP.PATIENT_NO, " & _
                                                       "		TMP.PATIENT_NM, " & _
                                                       "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                                       "	FROM " & _
                                                       "		(SELECT " & _
                                                       "			MTI_CH.PATIENT_NO, " & _
                                                       "			MTI_CH.HSP_HISTORY_NO, " & _
                                                       "			MTI_CH.CH_NO, " & _
                                                       "			XTI_BASICINFO.PATIENT_NM " & _
                                                       "		 FROM " & _
                                                       "			MTI_CH " & _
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
                                                       "				MTM_OUT_HSP_OUTCOME " & _
                                                       "			ON " & _
                                                       "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                                                       "			{0} " & _
                                                       "		) AS TMP " & _
                                                       "	LEFT JOIN " & _
                                                       "		( SELECT " & _
                                                       "			 PATIENT_NO" & _
                                                       "			,HSP_HISTORY_NO" & _
                                                       "			,CH_NO" & _
                                                       "		FROM MTI_DISEASE " & _
                                                       "		LEFT JOIN " & _
                                                       "			MTM_DISEASE_DIV " & _
                                                       "		ON " & _
                                                       "			MTI_DISEASE.DISEASE_DIV = MTM_DISEASE_DIV.DISEASE_DIV_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_DISEASE_DIV.FIXED_CD = @FIXED_CD_EX" & _
                                                       "		) AS TMP2 ON " & _
                                                       "				TMP.PATIENT_NO		= TMP2.PATIENT_NO" & _
                                                       "			AND TMP.HSP_HISTORY_NO	= TMP2.HSP_HISTORY_NO" & _
                                                       "			AND TMP.CH_NO			= TMP2.CH_NO" & _
                                                       "	WHERE " & _
                                                       "		TMP2.PATIENT_NO IS NULL "

    Public Const sqlIns_MTI_DEATH_CHK2_PRT As String = " INSERT INTO " & _
                                                       "		MTW_CHK_DEATH_OBJECT " & _
                                                       "	SELECT @HOST_NM, " & _
                                                       "		TMP.PATIENT_NO, " & _
                                                       "		TMP.PATIENT_NM, " & _
                                                       "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                                       "	FROM " & _
                                                       "		(SELECT " & _
                                                       "			MTI_CH.PATIENT_NO, " & _
                                                       "			MTI_CH.HSP_HISTORY_NO, " & _
                                                       "			MTI_CH.CH_NO, " & _
                                                       "			XTI_BASICINFO.PATIENT_NM " & _
                                                       "		 FROM " & _
                                                       "			MTI_CH " & _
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
                                                       "				MTM_OUT_HSP_OUTCOME " & _
                                                       "			ON " & _
                                                       "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                                                       "			{0} " & _
                                                       "		) AS TMP " & _
                                                       "	LEFT JOIN " & _
                                                       "	(SELECT MTI_DEATH.PATIENT_NO " & _
                                                       "	FROM MTI_DEATH " & _
                                                       "		LEFT JOIN MTM_DEATH_LCT ON " & _
                                                       "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                                                       "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " & _
                                                       "	) AS TMP2 ON " & _
                                                       "	TMP.PATIENT_NO = TMP2.PATIENT_NO" & _
                                                       "	WHERE " & _
                                                       "		TMP2.PATIENT_NO IS NULL "

    ''' <summary>
    ''' An admission is listed when DEATH_DT is null and also when no death row matches at all,
    ''' because the LEFT JOIN then yields null for every TMP2 column. Every patient listed by the
    ''' death place check is therefore also listed here.
    ''' </summary>
    Public Const sqlIns_MTI_DEATH_CHK3_PRT As String = " INSERT INTO " & _
                                                       "		MTW_CHK_DEATH_OBJECT " & _
                                                       "	SELECT @HOST_NM, " & _
                                                       "		TMP.PATIENT_NO, " & _
                                                       "		TMP.PATIENT_NM, " & _
                                                       "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                                       "	FROM " & _
                                                       "		(SELECT " & _
                                                       "			MTI_CH.PATIENT_NO, " & _
                                                       "			MTI_CH.HSP_HISTORY_NO, " & _
                                                       "			MTI_CH.CH_NO, " & _
                                                       "			XTI_BASICINFO.PATIENT_NM " & _
                                                       "		 FROM " & _
                                                       "			MTI_CH " & _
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
                                                       "				MTM_OUT_HSP_OUTCOME " & _
                                                       "			ON " & _
                                                       "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                                                       "			{0} " & _
                                                       "		) AS TMP " & _
                                                       "	LEFT JOIN " & _
                                                       "	(SELECT MTI_DEATH.PATIENT_NO" & _
                                                       "				,MTI_DEATH.DEATH_DT " & _
                                                       "	FROM MTI_DEATH " & _
                                                       "		LEFT JOIN MTM_DEATH_LCT ON " & _
                                                       "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                                                       "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " & _
                                                       "	) AS TMP2 ON " & _
                                                       "	TMP.PATIENT_NO = TMP2.PATIENT_NO" & _
                                                       "	WHERE " & _
                                                       "		TMP2.DEATH_DT IS NULL "

    ''' <summary>
    ''' The NULL test has the same effect as in the date check: a missing time and a missing death
    ''' row both list the admission.
    ''' </summary>
    Public Const sqlIns_MTI_DEATH_CHK4_PRT As String = " INSERT INTO " & _
                                                       "		MTW_CHK_DEATH_OBJECT " & _
                                                       "	SELECT @HOST_NM, " & _
                                                       "		TMP.PATIENT_NO, " & _
                                                       "		TMP.PATIENT_NM, " & _
                                                       "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                                       "	FROM " & _
                                                       "		(SELECT " & _
                                                       "			MTI_CH.PATIENT_NO, " & _
                                                       "			MTI_CH.HSP_HISTORY_NO, " & _
                                                       "			MTI_CH.CH_NO, " & _
                                                       "			XTI_BASICINFO.PATIENT_NM " & _
                                                       "		 FROM " & _
                                                       "			MTI_CH " & _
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
                                                       "				MTM_OUT_HSP_OUTCOME " & _
                                                       "			ON " & _
                                                       "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                                                       "			{0} " & _
                                                       "		) AS TMP " & _
                                                       "	LEFT JOIN " & _
                                                       "	(SELECT MTI_DEATH.PATIENT_NO" & _
                                                       "				,MTI_DEATH.DEATH_TIME " & _
                                                       "	FROM MTI_DEATH " & _
                                                       "		LEFT JOIN MTM_DEATH_LCT ON " & _
                                                       "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                                                       "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " & _
                                                       "	) AS TMP2 ON " & _
                                                       "	TMP.PATIENT_NO = TMP2.PATIENT_NO" & _
                                                       "	WHERE " & _
                                                       "		TMP2.DEATH_TIME IS NULL "

    ''' <summary>
    ''' CODE receives the raw DEATH_DIV value so the list can show the unrecognized code. An
    ''' admission is listed when DEATH_DIV has no MTM_DEATH_DIV row, which covers a null code, a
    ''' code absent from the master, and no death row at all. In the last case CODE is null.
    ''' </summary>
    Public Const sqlIns_MTI_DEATH_CHK5_PRT As String = " INSERT INTO " & _
                                                       "		MTW_CHK_DEATH_OBJECT " & _
                                                       "	SELECT @HOST_NM, " & _
                                                       "		TMP.PATIENT_NO, " & _
                                                       "		TMP.PATIENT_NM, " & _
                                                       "		TMP2.DEATH_DIV, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                                       "	FROM " & _
                                                       "		(SELECT " & _
                                                       "			MTI_CH.PATIENT_NO, " & _
                                                       "			MTI_CH.HSP_HISTORY_NO, " & _
                                                       "			MTI_CH.CH_NO, " & _
                                                       "			XTI_BASICINFO.PATIENT_NM " & _
                                                       "		 FROM " & _
                                                       "			MTI_CH " & _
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
                                                       "				MTM_OUT_HSP_OUTCOME " & _
                                                       "			ON " & _
                                                       "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                                                       "			{0} " & _
                                                       "		) AS TMP " & _
                                                       "	LEFT JOIN " & _
                                                       "	(SELECT MTI_DEATH.PATIENT_NO" & _
                                                       "				,MTI_DEATH.DEATH_DIV " & _
                                                       "	FROM MTI_DEATH " & _
                                                       "		LEFT JOIN MTM_DEATH_LCT ON " & _
                                                       "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                                                       "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " & _
                                                       "	) AS TMP2 ON " & _
                                                       "	TMP.PATIENT_NO = TMP2.PATIENT_NO" & _
                                                       "		LEFT JOIN " & _
                                                       "			MTM_DEATH_DIV " & _
                                                       "		ON " & _
                                                       "			TMP2.DEATH_DIV = MTM_DEATH_DIV.DEATH_DIV_CD " & _
                                                       "	WHERE " & _
                                                       "		MTM_DEATH_DIV.DEATH_DIV_CD IS NULL "

    ''' <summary>
    ''' CODE is taken from TMP2.AUTOPSY_CHK, but the WHERE clause keeps only rows where that column
    ''' is null, so CODE is null in every row this check inserts. As in the date check, a patient
    ''' with no matching death row is listed too.
    ''' </summary>
    Public Const sqlIns_MTI_DEATH_CHK6_PRT As String = " INSERT INTO " & _
                                                       "		MTW_CHK_DEATH_OBJECT " & _
                                                       "	SELECT @HOST_NM, " & _
                                                       "		TMP.PATIENT_NO, " & _
                                                       "		TMP.PATIENT_NM, " & _
                                                       "		TMP2.AUTOPSY_CHK, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                                       "	FROM " & _
                                                       "		(SELECT " & _
                                                       "			MTI_CH.PATIENT_NO, " & _
                                                       "			MTI_CH.HSP_HISTORY_NO, " & _
                                                       "			MTI_CH.CH_NO, " & _
                                                       "			XTI_BASICINFO.PATIENT_NM " & _
                                                       "		 FROM " & _
                                                       "			MTI_CH " & _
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
                                                       "				MTM_OUT_HSP_OUTCOME " & _
                                                       "			ON " & _
                                                       "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                                                       "			{0} " & _
                                                       "		) AS TMP " & _
                                                       "	LEFT JOIN " & _
                                                       "	(SELECT MTI_DEATH.PATIENT_NO" & _
                                                       "				,MTI_DEATH.AUTOPSY_CHK " & _
                                                       "	FROM MTI_DEATH " & _
                                                       "		LEFT JOIN MTM_DEATH_LCT ON " & _
                                                       "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                                                       "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " & _
                                                       "	) AS TMP2 ON " & _
                                                       "	TMP.PATIENT_NO = TMP2.PATIENT_NO" & _
                                                       "	WHERE " & _
                                                       "		TMP2.AUTOPSY_CHK IS NULL "

    ''' <summary>
    ''' The flag test sits in the ON clause, not the WHERE clause, so that an admission with other
    ''' disease rows still counts as having no death disease or cause. Moved to WHERE, the IS NULL
    ''' test would reject every row and nothing would be listed. A disease row satisfies the check
    ''' if either flag matches its parameter. Rows are matched on patient, history number and CH_NO,
    ''' so a death cause recorded for another stay does not count.
    ''' </summary>
    Public Const sqlIns_MTI_DEATH_CHK7_PRT As String = " INSERT INTO " & _
                                                       "		MTW_CHK_DEATH_OBJECT " & _
                                                       "	SELECT @HOST_NM, " & _
                                                       "		TMP.PATIENT_NO, " & _
                                                       "		TMP.PATIENT_NM, " & _
                                                       "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                                       "	FROM " & _
                                                       "		(SELECT " & _
                                                       "			MTI_CH.PATIENT_NO, " & _
                                                       "			MTI_CH.HSP_HISTORY_NO, " & _
                                                       "			MTI_CH.CH_NO, " & _
                                                       "			XTI_BASICINFO.PATIENT_NM " & _
                                                       "		 FROM " & _
                                                       "			MTI_CH " & _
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
                                                       "				MTM_OUT_HSP_OUTCOME " & _
                                                       "			ON " & _
                                                       "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                                                       "			{0} " & _
                                                       "		) AS TMP " & _
                                                       "		LEFT JOIN " & _
                                                       "			MTI_DISEASE " & _
                                                       "		ON " & _
                                                       "			TMP.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
                                                       "			AND " & _
                                                       "			TMP.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
                                                       "			AND " & _
                                                       "			TMP.CH_NO = MTI_DISEASE.CH_NO " & _
                                                       "			AND " & _
                                                       "			(MTI_DISEASE.DEATH_DISEASE_FLG = @DEATH_DISEASE_FLG" & _
                                                       "			OR " & _
                                                       "			MTI_DISEASE.DEATH_CAUSE_FLG = @DEATH_CAUSE_FLG) " & _
                                                       "	WHERE " & _
                                                       "		MTI_DISEASE.PATIENT_NO IS NULL "

    Public Const sqlIns_MTI_DEATH_CHK8_PRT As String = " INSERT INTO " & _
                                                       "		MTW_CHK_DEATH_OBJECT " & _
                                                       "	SELECT @HOST_NM, " & _
                                                       "		TMP.PATIENT_NO, " & _
                                                       "		TMP.PATIENT_NM, " & _
                                                       "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                                       "	FROM " & _
                                                       "		(SELECT " & _
                                                       "			MTI_CH.PATIENT_NO, " & _
                                                       "			MTI_CH.HSP_HISTORY_NO, " & _
                                                       "			MTI_CH.CH_NO, " & _
                                                       "			XTI_BASICINFO.PATIENT_NM " & _
                                                       "		 FROM " & _
                                                       "			MTI_CH " & _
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
                                                       "				MTM_OUT_HSP_OUTCOME " & _
                                                       "			ON " & _
                                                       "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                                       "		WHERE " & _
                                                       "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" & _
                                                       "			{0} " & _
                                                       "		) AS TMP " & _
                                                       "		INNER JOIN " & _
                                                       " 	(SELECT MTI_DEATH.PATIENT_NO" & _
                                                       "				,MTI_DEATH.AUTOPSY_NO " & _
                                                       "	 FROM MTI_DEATH " & _
                                                       "		LEFT JOIN MTM_DEATH_LCT ON " & _
                                                       "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " & _
                                                       "	 WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" & _
                                                       "			AND " & _
                                                       "			MTI_DEATH.AUTOPSY_CHK = @AUTOPSY_CHK " & _
                                                       "	) AS TMP2 ON" & _
                                                       "		TMP.PATIENT_NO = TMP2.PATIENT_NO" & _
                                                       "	WHERE " & _
                                                       "		TMP2.AUTOPSY_NO IS NULL "

    Public Const sqlDel_MTW_CHK_DEATH_OBJECT As String = " DELETE " & _
                                    "	FROM " & _
                                    "		MTW_CHK_DEATH_OBJECT " & _
                                    " WHERE " & _
                                    "		HOST_NM = @HOST_NM"

    ''' <summary>
    ''' Counts rows, not distinct patients, for this host only. COUNT(*) always returns one row,
    ''' with COUNTER = 0 when nothing was inserted. This count also includes rows from earlier runs
    ''' on the same host that the delete has not yet removed.
    ''' </summary>
    Public Const sqlSel_MTW_CHK_DEATH_OBJECT As String = " SELECT " & _
                                    "		COUNT(*) AS COUNTER " & _
                                    "	FROM " & _
                                    "		MTW_CHK_DEATH_OBJECT " & _
                                    " WHERE " & _
                                    "		HOST_NM = @HOST_NM"
#End Region

#End Region

End Class
