''' <summary>
''' Holds the SQL text and bind names for a chart check list that fills the MTW_CHK_OBJECT work
''' table for one host and counts the result. The insert's {0} slot takes extra WHERE conditions.
''' Its {1} slot must take one of the three MTI_LENDITM join fragments, because the outer SELECT
''' reads MTI_LENDITM.RECORD_MNGSTATUS_CD. The fragments match the lending row at patient level
''' (stay and chart numbers 0), at stay level (chart number 0) or per chart. Under a LEFT JOIN, a
''' chart with several matching lending rows is inserted once per match. A chart with none is
''' inserted with a null status.
''' </summary>
Class sqlMAX020R040
    Inherits Object

    ' *******************************************************************************
    ' 機能　　　　：プレースホルダー名
    ' *******************************************************************************
    Public Const prmFIXED_CD As String = "@FIXED_CD"           ' 固定キー
    ''' <summary>
    ''' Fixed keys are matched in the ON clause of the MTM_DISEASE_DIV left join, not in WHERE. So a
    ''' division row with another key is treated as absent and adds nothing to COUNT, but the chart
    ''' itself is not filtered out. COUNT skips the nulls that the left joins produce. Example: a
    ''' chart with no disease rows counts 0 and is inserted. One matching division counts 1 and the
    ''' chart is skipped. Two matching divisions count 2 and the chart is inserted.
    ''' </summary>
    Public Const prmFIXED_CD_EX As String = "@FIXED_CD_EX"           ' 固定キー
    ''' <summary>
    ''' Delete and count filter on this host name only. The insert adds rows without clearing, so
    ''' deleting first keeps rows from an earlier run out of the count.
    ''' </summary>
    Public Const prmHOST_NM As String = "@HOST_NM"             ' ホスト名
    ''' <summary>
    ''' Both audit values come from the caller, so every row of one insert gets the same user and
    ''' timestamp.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"            ' 最終更新者コード
    ''' <summary>
    ''' INSERT pairs the column list with the SELECT list by position. The two audit binds must
    ''' therefore stay last and in this order, matching LASTUPDUSER_CD and LASTUPD_DT. Moving either
    ''' one shifts values into the wrong columns.
    ''' </summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"            ' 最終更新日時

    ' *******************************************************************************
    ' 機能　　　　：項目名
    ' *******************************************************************************
    Public Const itmCOUNTER As String = "COUNTER"
    ''' <summary>
    ''' Item names are result-column names read by callers. COUNTER matches the alias in the count
    ''' query, which returns one row holding the number of work rows for the host. That number is
    ''' zero when the insert added nothing.
    ''' </summary>
    Public Const itmUNIT_CD As String = "UNIT_CD"

    ' *******************************************************************************
    ' 機能　　　　：サブSQL
    ' 機能説明　　：診療情報チェックリスト1で使用
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlIns_MTI_CH_CHK15_PRT_SUB1 = _
    " INSERT INTO MTW_CHK_OBJECT(" & _
    "  HOST_NM" & _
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
    " ) " & _
    "	SELECT @HOST_NM, " & _
    "		TMP.PATIENT_NO, " & _
    "		TMP.HSP_HISTORY_NO, " & _
    "		TMP.CH_NO, " & _
    "		TMP.PATIENT_NM, " & _
    "		TMP.BYOREKI_NO, " & _
    "		NULL, " & _
    "		TMP.DEPT_CD, " & _
    "		TMP.DOCTOR_CD, " & _
    "		TMP.END_DT, " & _
    "		MTI_LENDITM.RECORD_MNGSTATUS_CD, " & _
    "		TMP.REG_PERSON_CD, " & _
    "@LASTUPDUSER_CD, " & _
    "@LASTUPD_DT " & _
    "FROM ( " & _
    "	SELECT " & _
    "		MTI_CH.PATIENT_NO, " & _
    "		MTI_CH.HSP_HISTORY_NO, " & _
    "		MTI_CH.CH_NO, " & _
    "		XTI_BASICINFO.PATIENT_NM, " & _
    "		MTI_CH.BYOREKI_NO, " & _
    "		NULL AS CODE, " & _
    "		MTI_CH.DEPT_CD, " & _
    "		MTI_CH.DOCTOR_CD, " & _
    "		MTI_CH.END_DT, " & _
    "		MTI_CH.REG_PERSON_CD " & _
    "	 FROM MTI_CH " & _
    "	    INNER JOIN XTI_BASICINFO " & _
    "					 ON MTI_CH.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
    "	    INNER JOIN MTI_HSP" & _
    "					 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" & _
    "	    LEFT JOIN MTI_DISEASE" & _
    "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
    "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
    "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" & _
    "	    LEFT JOIN MTM_DISEASE_DIV" & _
    "					 ON MTI_DISEASE.DISEASE_DIV	= MTM_DISEASE_DIV.DISEASE_DIV_CD" & _
    "					AND @FIXED_CD		= MTM_DISEASE_DIV.FIXED_CD " & _
    " WHERE MTI_CH.PATIENT_NO IS NOT NULL " & _
    " {0} " & _
    " GROUP BY" & _
    "	     MTI_CH.PATIENT_NO" & _
    "	    ,MTI_CH.HSP_HISTORY_NO" & _
    "	    ,MTI_CH.CH_NO" & _
    "     ,XTI_BASICINFO.PATIENT_NM" & _
    "     ,MTI_CH.BYOREKI_NO" & _
    "		,MTI_CH.DEPT_CD " & _
    "		,MTI_CH.DOCTOR_CD " & _
    "		,MTI_CH.END_DT " & _
    "		,MTI_CH.REG_PERSON_CD " & _
    "  HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0" & _
    " OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1" & _
    ") AS TMP " & _
    " {1}"

    ' *******************************************************************************
    ' 機能　　　　：サブSQL
    ' 機能説明　　：診療情報チェックリスト1で使用
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlIns_MTI_CH_CHK15_PRT_SUB2 = _
    "			LEFT JOIN " & _
    "				MTI_LENDITM " & _
    "			ON " & _
    "				TMP.PATIENT_NO = MTI_LENDITM.PATIENT_NO " & _
    "				AND " & _
    "				MTI_LENDITM.HSP_HISTORY_NO = 0 " & _
    "				AND " & _
    "				MTI_LENDITM.CH_NO = 0 "

    ' *******************************************************************************
    ' 機能　　　　：サブSQL
    ' 機能説明　　：診療情報チェックリスト1で使用
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlIns_MTI_CH_CHK15_PRT_SUB3 = _
    "			LEFT JOIN " & _
    "				MTI_LENDITM " & _
    "			ON " & _
    "				TMP.PATIENT_NO = MTI_LENDITM.PATIENT_NO " & _
    "				AND " & _
    "				TMP.HSP_HISTORY_NO = MTI_LENDITM.HSP_HISTORY_NO " & _
    "				AND " & _
    "				MTI_LENDITM.CH_NO = 0 "

    ' *******************************************************************************
    ' 機能　　　　：サブSQL
    ' 機能説明　　：診療情報チェックリスト1で使用
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlIns_MTI_CH_CHK15_PRT_SUB4 = _
    "			LEFT JOIN " & _
    "				MTI_LENDITM " & _
    "			ON " & _
    "				TMP.PATIENT_NO = MTI_LENDITM.PATIENT_NO " & _
    "				AND " & _
    "				TMP.HSP_HISTORY_NO = MTI_LENDITM.HSP_HISTORY_NO " & _
    "				AND " & _
    "				TMP.CH_NO = MTI_LENDITM.CH_NO "

    ' *******************************************************************************
    ' 機能　　　　：削除SQL
    ' 機能説明　　：カルテ保管台帳ワークのDELETE文
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlDel_MTW_CHK_CH_OBJECT = _
    " DELETE " & _
    "	FROM " & _
    "		MTW_CHK_OBJECT " & _
    " WHERE " & _
    "		HOST_NM = @HOST_NM"

    ' *******************************************************************************
    ' 機能　　　　：参照用SQL
    ' 機能説明　　：カルテ保管台帳ワークのSELECT文
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlSel_MTW_CHK_CH_OBJECT = _
    " SELECT " & _
    "		COUNT(*) AS COUNTER " & _
    "	FROM " & _
    "		MTW_CHK_OBJECT " & _
    " WHERE " & _
    "		HOST_NM = @HOST_NM"

End Class
