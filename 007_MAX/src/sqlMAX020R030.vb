''' <summary>
''' Holds the SQL text and parameter names for a check that copies, per host, hospital stays whose
''' disease classification is missing or ambiguous into the work table MTW_CHK_HSP_OBJECT. The
''' insert groups each stay with its main-department records, diseases and fixed-key
''' classifications, and keeps a stay only when its count of non-null classifications is 0 or above
''' 1. For example, a stay with two matched diseases counts 2 and is kept, while a stay with exactly
''' one is dropped. Slot {0} takes SUB2 or SUB3 for the status column, slot {2} takes SUB4 or SUB5,
''' and slot {1} adds WHERE conditions; SUB3 names MTI_LENDITM, so it needs SUB4 or SUB5 in {2}. The
''' delete and count statements act only on the rows of one host name.
''' </summary>
Class sqlMAX020R030
    Inherits Object

    ' *******************************************************************************
    ' 機能　　　　：プレースホルダー名
    ' *******************************************************************************
    Public Const prmMAIN_DPM_FLG As String = "@MAIN_DPM_FLG"  ' 主科フラグ
    ''' <summary>
    ''' Matched inside the classification join, so a disease whose division has no row under this
    ''' fixed key counts like a missing one and can put the stay into the result.
    ''' </summary>
    Public Const prmFIXED_CD As String = "@FIXED_CD"           ' 固定キー
    ''' <summary>
    ''' Written into every inserted row and used as the only filter of the delete and the count, so
    ''' runs from different hosts keep separate rows in the shared work table.
    ''' </summary>
    Public Const prmHOST_NM As String = "@HOST_NM"             ' ホスト名
    ''' <summary>
    ''' Bound as a plain value in the insert's select list and stamped on each row the insert
    ''' writes.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"         ' 最終更新者コード
    ''' <summary>
    ''' Bound once per insert, so every row written by one statement gets the same update time.
    ''' </summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"           ' 最終更新日時

    ' *******************************************************************************
    ' 機能　　　　：項目名
    ' *******************************************************************************
    Public Const itmCOUNTER As String = "COUNTER"
    Public Const itmUNIT_CD As String = "UNIT_CD"

    ' *******************************************************************************
    ' 機能　　　　：サブSQL
    ' 機能説明　　：データ入力INSERT(入院基礎テーブル)のサブsql　SELECT部
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlIns_MTI_HSP_CHK19_PRT_SUB1 = _
        " INSERT INTO MTW_CHK_HSP_OBJECT(" & _
        "   HOST_NM" & _
        " ,PATIENT_NO" & _
        " ,HSP_HISTORY_NO" & _
        " ,BYOREKI_NO" & _
        " ,PATIENT_NM" & _
        " ,DEPT_CD" & _
        " ,DOCTOR_CD" & _
        " ,OUT_HSP_DT" & _
        " ,CODE" & _
        " ,RECORD_MNGSTATUS_CD" & _
        " ,REG_PERSON_CD" & _
        " ,LASTUPDUSER_CD" & _
        " ,LASTUPD_DT" & _
        " ) " & _
        " SELECT " & _
        " @HOST_NM" & _
        " ,TMP.PATIENT_NO" & _
        " ,TMP.HSP_HISTORY_NO" & _
        " ,TMP.BYOREKI_NO" & _
        " ,TMP.PATIENT_NM" & _
        " ,TMP.DEPT_CD" & _
        " ,TMP.DOCTOR_CD" & _
        " ,TMP.OUT_HSP_DT" & _
        " ,NULL" & _
        " ,{0}" & _
        " ,NULL" & _
        " ,@LASTUPDUSER_CD" & _
        " ,@LASTUPD_DT" & _
        " FROM ( " & _
        " SELECT	MTI_HSP.PATIENT_NO" & _
        " ,MTI_HSP.HSP_HISTORY_NO" & _
        " ,MTI_HSP.BYOREKI_NO" & _
        " ,XTI_BASICINFO.PATIENT_NM" & _
        " ,MTI_HSP.DEPT_CD" & _
        " ,MTI_HSP.DOCTOR_CD" & _
        " ,MTI_HSP.OUT_HSP_DT" & _
        " FROM MTI_HSP" & _
        " 	INNER JOIN XTI_BASICINFO " & _
        "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO" & _
        " 	LEFT JOIN MTI_CH" & _
        "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
        "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO" & _
        "					AND @MAIN_DPM_FLG	= MTI_CH.MAIN_DPM_FLG " & _
        " LEFT JOIN MTI_DISEASE" & _
        "					 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO " & _
        " LEFT JOIN MTM_DISEASE_DIV" & _
        "					 ON MTI_DISEASE.DISEASE_DIV	= MTM_DISEASE_DIV.DISEASE_DIV_CD" & _
        "					AND @FIXED_CD		= MTM_DISEASE_DIV.FIXED_CD" & _
        " WHERE MTI_HSP.PATIENT_NO IS NOT NULL" & _
        " {1}" & _
        " GROUP BY" & _
        "	 MTI_HSP.PATIENT_NO" & _
        "	,MTI_HSP.HSP_HISTORY_NO " & _
        " ,MTI_HSP.BYOREKI_NO " & _
        " ,XTI_BASICINFO.PATIENT_NM " & _
        " ,MTI_HSP.DEPT_CD " & _
        " ,MTI_HSP.DOCTOR_CD " & _
        " ,MTI_HSP.OUT_HSP_DT" & _
        " HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0" & _
        " OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1" & _
        ") AS TMP " & _
        " {2}"

    ''' <summary>
    ''' Substituted into {0} when no lending item is joined, leaving RECORD_MNGSTATUS_CD empty in
    ''' every inserted row.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_CHK19_PRT_SUB2 = _
        " NULL "

    ' *******************************************************************************
    ' 機能　　　　：サブSQL
    ' 機能説明　　：データ入力INSERT(入院基礎テーブル)のサブsql　SELECT部
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlSel_MTI_HSP_CHK19_PRT_SUB3 = _
        " MTI_LENDITM.RECORD_MNGSTATUS_CD "

    ''' <summary>
    ''' Joins lending items at patient level only: both the history number and the chapter number
    ''' must be 0, whatever stay the row belongs to.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_CHK19_PRT_SUB4 = _
        " LEFT JOIN " & _
        " MTI_LENDITM " & _
        "	 ON TMP.PATIENT_NO              = MTI_LENDITM.PATIENT_NO " & _
        "	AND MTI_LENDITM.HSP_HISTORY_NO  = 0 " & _
        "	AND MTI_LENDITM.CH_NO           = 0 "

    ''' <summary>
    ''' Joins lending items of the same stay with chapter number 0, so the status comes from that
    ''' stay rather than from the patient as a whole.
    ''' </summary>
    Public Const sqlSel_MTI_HSP_CHK19_PRT_SUB5 = _
        " LEFT JOIN " & _
        " MTI_LENDITM " & _
        "	 ON TMP.PATIENT_NO      = MTI_LENDITM.PATIENT_NO " & _
        "	AND TMP.HSP_HISTORY_NO  = MTI_LENDITM.HSP_HISTORY_NO " & _
        "	AND MTI_LENDITM.CH_NO   = 0 "

    ' *******************************************************************************
    ' 機能　　　　：削除SQL
    ' 機能説明　　：カルテ保管台帳ワークのDELETE文
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlDel_MTW_CHK_HSP_OBJECT = _
        " DELETE " & _
        "	FROM " & _
        "		MTW_CHK_HSP_OBJECT " & _
        " WHERE " & _
        "		HOST_NM = @HOST_NM"

    ' *******************************************************************************
    ' 機能　　　　：参照用SQL
    ' 機能説明　　：カルテ保管台帳ワークのSELECT文
    ' 備考　　　　：
    ' *******************************************************************************
    Public Const sqlSel_MTW_CHK_HSP_OBJECT = _
    " SELECT " & _
    "		COUNT(*) AS COUNTER " & _
    "	FROM " & _
    "		MTW_CHK_HSP_OBJECT " & _
    " WHERE " & _
    "		HOST_NM = @HOST_NM"

End Class
