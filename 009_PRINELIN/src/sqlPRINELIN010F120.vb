''' <summary>
''' 貸出準備棚卸一覧
''' </summary>
''' <remarks>
''' </remarks>
Public NotInheritable Class sqlPRINELIN010F120
    ''' <summary>
    ''' Column names for reading result rows; each matches a column or alias that both SELECT
    ''' constants below return. SLIP_CD links a header row in LTI_LENDPREPARE to its detail rows in
    ''' LTI_LENDPREPARE_DETAIL.
    ''' </summary>
    Public Const itmSLIP_CD As String = "SLIP_CD"
    Public Const itmRESULT_DT As String = "RESULT_DT"
    Public Const itmRESULTUSER_DSPORDER As String = "RESULTUSER_DSPORDER"
    Public Const itmRESULTUSER_CD As String = "RESULTUSER_CD"
    ''' <summary>
    ''' Comes from a LEFT JOIN on XTM_STAFF by RESULTUSER_CD, so it is NULL when no staff row
    ''' matches. RESULTUSER_DSPORDER is NULL in the same case.
    ''' </summary>
    Public Const itmRESULTUSER_NAME As String = "RESULTUSER_NAME"
    ''' <summary>
    ''' Count of the detail rows for each SLIP_CD. In the _ONE query the rows are also grouped by
    ''' LCT_NM and limited to one patient, item and serial.
    ''' </summary>
    Public Const itmMEISAICNT As String = "MEISAICNT"
    Public Const itmAPPOINTMENT_DT As String = "APPOINTMENT_DT"
    ''' <summary>
    ''' The result holds the latest detail date as a yyyy/mm/dd string (CONVERT style 111) plus a
    ''' space and the time. A NULL time becomes '00:00', so an untimed detail still sorts by its
    ''' date.
    ''' </summary>
    Public Const itmAPPOINTMENT_TIME As String = "APPOINTMENT_TIME"
    ''' <summary>
    ''' In _ONE, LCT_NM is a grouping key, so a slip with details at two locations returns two rows.
    ''' In _ALL, each slip gets one row. Its LCT_NM comes from the detail row whose date-time equals
    ''' the slip's maximum, taking the first by PATIENT_NO and MNGITEM_CD ascending, then SERIAL_NO
    ''' descending.
    ''' </summary>
    Public Const itmLCT_NM As String = "LCT_NM"
    Public Const itmSORT1 As String = "SORT1"
    ''' <summary>
    ''' For SORT1 = 1 rows this is RESULT_DT, for the rest the appointment string. It is sorted
    ''' descending, so the newest come first within each group. SLIP_CD then breaks ties.
    ''' </summary>
    Public Const itmSORT2 As String = "SORT2"

    ''' <summary>
    ''' These three parameters are referenced only by the _ONE query. There they restrict the detail
    ''' rows to a single patient, management item and serial number.
    ''' </summary>
    Public Const prmPATIENTNO As String = "@PATIENTNO"
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmSERIAL_NO As String = "@SERIAL_NO"
    Public Const prmDIV1 As String = "@DIV1"
    Public Const prmDIV2 As String = "@DIV2"

    ''' <summary>
    ''' Bound only by the detail UPDATE below, which matches every detail row of one slip.
    ''' </summary>
    Public Const prmSLIP_CD As String = "@SLIP_CD"
    ''' <summary>
    ''' Both SELECTs keep only detail rows with this flag value. A slip with no matching details is
    ''' dropped entirely by the WHERE ISNULL(SUB1.SLIP_CD,'') &lt;&gt; '' test, because its SUB1
    ''' join yields NULL.
    ''' </summary>
    Public Const prmDEL_FLG As String = "@DEL_FLG"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    ''' <summary>
    ''' Compared with a one-character SUBSTRING of SLIP_CD, so only the first character of the value
    ''' can match.
    ''' </summary>
    Public Const prmPREPARETYPE As String = "@PREPARETYPE"
    ''' <summary>
    ''' 0 returns both groups. 1 or 2 returns only the rows whose SORT1 equals it. Any other value
    ''' matches no row.
    ''' </summary>
    Public Const prmDISPTYPE As String = "@DISPTYPE"

    ''' <summary>
    ''' 返却準備棚卸一覧SQL
    ''' </summary>
    Public Const sqlPRINELIN010F120_ONE As String = _
         " SELECT " _
        & "	CASE " _
        & "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=" & prmPREPARETYPE & " " _
        & "			THEN 1 " _
        & "			ELSE 2 " _
        & "	END " & itmSORT1 & ", " _
        & "	CASE  " _
        & "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=" & prmPREPARETYPE & " " _
        & "			THEN RESULT_DT " _
        & "			ELSE CONVERT(NVARCHAR,APPOINTMENT_TIME, 111) " _
        & "	END " & itmSORT2 & ", " _
        & "	MAIN.SLIP_CD, " _
        & "MAIN.RESULT_DT, " _
        & "MAIN.RESULTUSER_CD, " _
        & "MAIN_STAFF.STAFF_NM AS " & itmRESULTUSER_NAME & ", " _
        & "MAIN_STAFF.DSPORDER AS " & itmRESULTUSER_DSPORDER & ", " _
        & "	SUB1." & itmLCT_NM & ", " _
        & "SUB1.APPOINTMENT_TIME, " _
        & "SUB1." & itmMEISAICNT & " " _
        & "FROM " _
        & "	LTI_LENDPREPARE AS MAIN " _
        & "	LEFT JOIN XTM_STAFF AS MAIN_STAFF ON " _
        & "MAIN.RESULTUSER_CD=MAIN_STAFF.STAFF_CD " _
        & "	LEFT JOIN ( " _
        & "		SELECT " _
        & "			SLIP_CD, " _
        & "			MAX(CONVERT(NVARCHAR, APPOINTMENT_DT, 111) " _
        & "					+ ' ' " _
        & "					+ ISNULL(APPOINTMENT_TIME, '00:00') " _
        & "				) AS APPOINTMENT_TIME, " _
        & "			LCT_NM, " _
        & "			COUNT(SLIP_CD) AS " & itmMEISAICNT & " " _
        & "		FROM LTI_LENDPREPARE_DETAIL " _
        & "		WHERE DEL_FLG=" & prmDEL_FLG & " " _
        & "		AND PATIENT_NO=" & prmPATIENTNO & " " _
        & "		AND MNGITEM_CD=" & prmMNGITEM_CD & " " _
        & "		AND SERIAL_NO=" & prmSERIAL_NO & " " _
        & "		GROUP BY SLIP_CD, LCT_NM " _
        & "	) AS SUB1 ON MAIN.SLIP_CD=SUB1.SLIP_CD " _
        & "WHERE ISNULL(SUB1.SLIP_CD,'') <> '' " _
        & "AND (" & prmDISPTYPE & " = 0 OR (CASE " _
        & "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=" & prmPREPARETYPE & " " _
        & "			THEN 1 " _
        & "			ELSE 2 " _
        & "	END) = " & prmDISPTYPE & ") " _
        & "ORDER BY " & itmSORT1 & ", " & itmSORT2 & " DESC, SLIP_CD"

    ''' <summary>
    ''' 返却準備棚卸一覧SQL
    ''' </summary>
    Public Const sqlPRINELIN010F120_ALL As String = _
         " SELECT " _
        & "	CASE " _
        & "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=" & prmPREPARETYPE & " " _
        & "			THEN 1 " _
        & "			ELSE 2 " _
        & "	END " & itmSORT1 & ", " _
        & "	CASE " _
        & "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=" & prmPREPARETYPE & " " _
        & "			THEN RESULT_DT " _
        & "			ELSE CONVERT(NVARCHAR,APPOINTMENT_TIME, 111) " _
        & "	END " & itmSORT2 & ", " _
        & "	MAIN.SLIP_CD, " _
        & "MAIN.RESULT_DT, " _
        & "MAIN.RESULTUSER_CD, " _
        & "MAIN_STAFF.STAFF_NM AS " & itmRESULTUSER_NAME & ", " _
        & "MAIN_STAFF.DSPORDER AS " & itmRESULTUSER_DSPORDER & ", " _
        & "	SUB1." & itmLCT_NM & ", " _
        & "SUB1.APPOINTMENT_TIME, " _
        & "SUB1." & itmMEISAICNT & " " _
        & "FROM " _
        & "	LTI_LENDPREPARE AS MAIN " _
        & "	LEFT JOIN XTM_STAFF AS MAIN_STAFF ON " _
        & "MAIN.RESULTUSER_CD=MAIN_STAFF.STAFF_CD " _
        & "	LEFT JOIN ( " _
        & "		SELECT " _
        & "			MAIN2.SLIP_CD, " _
        & "			MAX(CONVERT(NVARCHAR, MAIN2.APPOINTMENT_DT, 111) " _
        & "					+ ' ' " _
        & "					+ ISNULL(MAIN2.APPOINTMENT_TIME, '00:00') " _
        & "				) AS APPOINTMENT_TIME, " _
        & "			( SELECT TOP 1 LCT_NM FROM LTI_LENDPREPARE_DETAIL SUB2 " _
        & "			  WHERE " _
        & "				SUB2.SLIP_CD=MAIN2.SLIP_CD AND " _
        & "				CONVERT(NVARCHAR, SUB2.APPOINTMENT_DT, 111) " _
        & "					+ ' ' " _
        & "					+ ISNULL(SUB2.APPOINTMENT_TIME, '00:00') = " _
        & "				MAX(CONVERT(NVARCHAR, MAIN2.APPOINTMENT_DT, 111) " _
        & "					+ ' ' " _
        & "					+ ISNULL(MAIN2.APPOINTMENT_TIME, '00:00') " _
        & "				) " _
        & "			  ORDER BY " _
        & "				PATIENT_NO ASC, MNGITEM_CD ASC, SERIAL_NO DESC " _
        & "			) " & itmLCT_NM & ", " _
        & "			COUNT(MAIN2.SLIP_CD) AS " & itmMEISAICNT & " " _
        & "		FROM LTI_LENDPREPARE_DETAIL MAIN2 " _
        & "		WHERE MAIN2.DEL_FLG=" & prmDEL_FLG & " " _
        & "		GROUP BY MAIN2.SLIP_CD " _
        & "	) AS SUB1 ON MAIN.SLIP_CD=SUB1.SLIP_CD " _
        & "WHERE ISNULL(SUB1.SLIP_CD,'') <> '' " _
        & "AND (" & prmDISPTYPE & " = 0 OR (CASE " _
        & "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=" & prmPREPARETYPE & " " _
        & "			THEN 1 " _
        & "			ELSE 2 " _
        & "	END) = " & prmDISPTYPE & ") " _
        & "ORDER BY " & itmSORT1 & ", " & itmSORT2 & " DESC, SLIP_CD"

    ''' <summary>
    ''' Sets DEL_FLG on all detail rows of one slip and leaves the LTI_LENDPREPARE header unchanged.
    ''' If the flag is set to a value other than the one later passed to the SELECTs, the slip drops
    ''' out of both lists.
    ''' </summary>
    Public Const sqlPRINELIN010F120_LendPrepare_Detail_Update As String = _
         " UPDATE LTI_LENDPREPARE_DETAIL SET " _
        & " DEL_FLG=" & prmDEL_FLG _
        & " WHERE SLIP_CD=" & prmSLIP_CD
End Class
