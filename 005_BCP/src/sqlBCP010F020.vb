''' <summary>
''' Holds column names, parameter names and SQL text for listing lending status for patients,
''' hospitalizations and consultations that are chosen by condition text built by the caller rather
''' than by a fixed patient number. The itm constants are table-qualified and match the table names
''' used inside the queries. The list queries share the shape of sqlBCP010F010's queries (the
''' SELECTED echo, SORT_SEQ, left joins to MTI_LENDITM and status names). Instead of a WHERE clause,
''' their joins end with open {0}/{1} slots. sqlJoin_HSP narrows the patients to those with
''' hospitalizations, and sqlJoin_CH narrows the hospitalizations to those with consultations; both
''' fit these slots.
''' </summary>
Public NotInheritable Class sqlBCP010F020

    '   No
    Public Const itemSORT_SEQ As String = "SORT_SEQ"

    '   患者基本情報.患者 ID
    Public Const itmX_PATIENT_NO As String = "XTI_BASICINFO.PATIENT_NO"
    '   患者基本情報.患者カナ氏名
    Public Const itmX_PATIENT_KNM As String = "XTI_BASICINFO.PATIENT_KNM"

    '   患者基本情報.性別コード
    Public Const itmX_GENDER_CD As String = "XTI_BASICINFO.GENDER_CD"

    '   入院情報.入院歴番号
    Public Const itmH_HSP_HISTORY_NO As String = "MTI_HSP.HSP_HISTORY_NO"
    '   入院情報.病名歴番号
    Public Const itmH_BYOREKI_NO As String = "MTI_HSP.BYOREKI_NO"
    '   入院情報.入院年月日
    Public Const itmH_HSP_DT As String = "MTI_HSP.HSP_DT"
    '   入院情報.退院年月日
    Public Const itmH_OUT_HSP_DT As String = "MTI_HSP.OUT_HSP_DT"
    '   入院情報.診療科コード
    Public Const itmH_DEPT_CD As String = "MTI_HSP.DEPT_CD"
    '   入院情報.病棟コード
    Public Const itmH_WARD_CD As String = "MTI_HSP.WARD_CD"
    '   入院情報.担当医コード
    Public Const itmH_DOCTOR_CD As String = "MTI_HSP.DOCTOR_CD"

    '   受診情報.病名歴番号
    Public Const itmC_BYOREKI_NO As String = "MTI_CH.BYOREKI_NO"
    '   受診情報.開始日時
    Public Const itmC_START_DT As String = "MTI_CH.START_DT"
    '   受診情報.終了日時
    Public Const itmC_END_DT As String = "MTI_CH.END_DT"
    '   受診情報.診療科コード
    Public Const itmC_DEPT_CD As String = "MTI_CH.DEPT_CD"
    '   受診情報.病棟コード
    Public Const itmC_WARD_CD As String = "MTI_CH.WARD_CD"
    '   受診情報.担当医コード
    Public Const itmC_DOCTOR_CD As String = "MTI_CH.DOCTOR_CD"

    '   貸出情報.診療記録.受領日時
    Public Const itmL_RECORD_RECEIPT_DT As String = "MTI_LENDITM.RECORD_RECEIPT_DT"
    '   貸出情報.診療記録.管理状態コード
    Public Const itmL_RECORD_MNGSTATUS_CD As String = "MTI_LENDITM.RECORD_MNGSTATUS_CD"
    '   貸出情報.診療記録.所在コード
    Public Const itmL_RECORD_KEEPLCT_CD As String = "MTI_LENDITM.RECORD_KEEPLCT_CD"
    '   貸出情報.診療記録.アルゴリズム進捗コード
    Public Const itmL_RECORD_ARG_STATUS_CD As String = "MTI_LENDITM.RECORD_ARG_STATUS_CD"
    '   貸出情報.診療記録.受領元コード
    Public Const itmL_RECORD_RECIPIENT_CD As String = "MTI_LENDITM.RECORD_RECIPIENT_CD"

    '   貸出情報.サマリ.受領日時
    Public Const itmL_SUMMARY_RECEIPT_DT As String = "MTI_LENDITM.SUMMARY_RECEIPT_DT"
    '   貸出情報.サマリ.管理状態コード
    Public Const itmL_SUMMARY_MNGSTATUS_CD As String = "MTI_LENDITM.SUMMARY_MNGSTATUS_CD"
    '   貸出情報.サマリ.所在コード
    Public Const itmL_SUMMARY_KEEPLCT_CD As String = "MTI_LENDITM.SUMMARY_KEEPLCT_CD"
    '   貸出情報.サマリ.サマリ作成者コード
    Public Const itmL_SUMMARY_MAKER_CD As String = "MTI_LENDITM.SUMMARY_MAKER_CD"
    '   貸出情報.サマリ.サマリ承認日時
    Public Const itmL_SUMMARY_APPROVAL_DT As String = "MTI_LENDITM.SUMMARY_APPROVAL_DT"

    '   貸出情報.その他1.受領日時
    Public Const itmL_OTHER1_RECEIPT_DT As String = "MTI_LENDITM.OTHER1_RECEIPT_DT"
    '   貸出情報.その他1.管理状態コード
    Public Const itmL_OTHER1_MNGSTATUS_CD As String = "MTI_LENDITM.OTHER1_MNGSTATUS_CD"
    '   貸出情報.その他1.所在コード
    Public Const itmL_OTHER1_KEEPLCT_CD As String = "MTI_LENDITM.OTHER1_KEEPLCT_CD"

    '   貸出情報.その他2.受領日時
    Public Const itmL_OTHER2_RECEIPT_DT As String = "MTI_LENDITM.OTHER2_RECEIPT_DT"
    '   貸出情報.その他2.管理状態コード
    Public Const itmL_OTHER2_MNGSTATUS_CD As String = "MTI_LENDITM.OTHER2_MNGSTATUS_CD"
    '   貸出情報.その他2.所在コード
    Public Const itmL_OTHER2_KEEPLCT_CD As String = "MTI_LENDITM.OTHER2_KEEPLCT_CD"

    '   貸出情報.その他3.受領日時
    Public Const itmL_OTHER3_RECEIPT_DT As String = "MTI_LENDITM.OTHER3_RECEIPT_DT"
    '   貸出情報.その他3.管理状態コード
    Public Const itmL_OTHER3_MNGSTATUS_CD As String = "MTI_LENDITM.OTHER3_MNGSTATUS_CD"
    '   貸出情報.その他3.所在コード
    Public Const itmL_OTHER3_KEEPLCT_CD As String = "MTI_LENDITM.OTHER3_KEEPLCT_CD"

    '   選択
    Public Const prmSELECTED As String = "@SELECTED"
    ''' <summary>
    ''' Used in two ways: sqlSel_MTM_LENDITEM looks up the item's short name, and every list query
    ''' joins MTM_LENDITEM_MNGSTATUS on it to name the RECORD_MNGSTATUS_CD status. The list queries
    ''' have no WHERE clause of their own, so a slot can take a join, a WHERE clause or both. With
    ''' the slots left empty, the patient query returns every row of XTI_BASICINFO and the
    ''' consultation query returns every row of MTI_CH. sqlJoin_HSP and sqlJoin_CH each have their
    ''' own {0}, which must be filled before the join text goes into the outer slot; otherwise a
    ''' literal {0} reaches the server.
    ''' </summary>
    Public Const prmLENDITEM_CD As String = "@LENDITEM_CD"
    Public Const prmUNIT_CD As String = "@UNIT_CD"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"


#Region "[SQL]"

    '--------------------------------------------
    '   SELECT文
    '--------------------------------------------
    '   貸出項目マスタ
    Public Const sqlSel_MTM_LENDITEM As String _
            = "SELECT LENDITEM_RNM " _
            & " FROM MTM_LENDITEM" _
            & " WHERE LENDITEM_CD = @LENDITEM_CD " _
            & "  AND UNIT_CD     = @UNIT_CD " _
            & "  AND LENDITEM_NM IS NOT NULL"

    '   患者ID取得
    Public Const sqlSel_Patirnt As String _
            = " SELECT @SELECTED AS SELECTED" _
            & "        , ROW_NUMBER() OVER(ORDER BY XTI_BASICINFO.PATIENT_NO) AS SORT_SEQ" _
            & "        , XTI_BASICINFO.PATIENT_NO" _
            & "        , XTI_BASICINFO.PATIENT_NM" _
            & "        , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM" _
            & "   FROM  XTI_BASICINFO " _
            & "        LEFT JOIN MTI_LENDITM " _
            & "          ON XTI_BASICINFO.PATIENT_NO            = MTI_LENDITM.PATIENT_NO " _
            & "         AND                        0            = MTI_LENDITM.HSP_HISTORY_NO " _
            & "         AND                        0            = MTI_LENDITM.CH_NO " _
            & "        LEFT JOIN MTM_LENDITEM_MNGSTATUS " _
            & "          ON @LENDITEM_CD              = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD " _
            & "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD     = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD {0} {1}" _
            & "  ORDER BY XTI_BASICINFO.PATIENT_NO"

    '   結合条件
    Public Const sqlJoin_HSP As String _
            = "        INNER JOIN " _
            & "         (SELECT DISTINCT PATIENT_NO FROM MTI_HSP {0}) AS H " _
            & "          ON XTI_BASICINFO.PATIENT_NO             = H.PATIENT_NO"

    '   入院歴取得
    Public Const sqlSel_HspHistry As String _
            = " SELECT @SELECTED AS SELECTED" _
            & "        , ROW_NUMBER() OVER(ORDER BY MTI_HSP.PATIENT_NO,MTI_HSP.HSP_HISTORY_NO) AS SORT_SEQ" _
            & "        , MTI_HSP.PATIENT_NO" _
            & "        , MTI_HSP.HSP_HISTORY_NO" _
            & "        , MTI_HSP.BYOREKI_NO" _
            & "        , XTI_BASICINFO.PATIENT_NM" _
            & "        , MTI_HSP.DEPT_CD" _
            & "        , MTM_DEPT.DEPT_RNM" _
            & "        , MTM_WARD.WARD_RNM" _
            & "        , MTI_HSP.HSP_DT" _
            & "        , MTI_HSP.OUT_HSP_DT" _
            & "        , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM" _
            & "   FROM MTI_HSP" _
            & "        LEFT JOIN XTI_BASICINFO" _
            & "          ON MTI_HSP.PATIENT_NO                   = XTI_BASICINFO.PATIENT_NO" _
            & "        LEFT JOIN MTI_LENDITM" _
            & "          ON MTI_HSP.PATIENT_NO                   = MTI_LENDITM.PATIENT_NO" _
            & "         AND MTI_HSP.HSP_HISTORY_NO               = MTI_LENDITM.HSP_HISTORY_NO" _
            & "         AND                      0               = MTI_LENDITM.CH_NO" _
            & "        LEFT JOIN MTM_DEPT" _
            & "          ON MTI_HSP.DEPT_CD                      = MTM_DEPT.DEPT_CD" _
            & "        LEFT JOIN MTM_WARD" _
            & "          ON MTI_HSP.WARD_CD                      = MTM_WARD.WARD_CD" _
            & "        LEFT JOIN MTM_LENDITEM_MNGSTATUS" _
            & "          ON @LENDITEM_CD               = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD" _
            & "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD      = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD {0} {1}" _
            & "  ORDER BY MTI_HSP.PATIENT_NO" _
            & "         , MTI_HSP.HSP_HISTORY_NO DESC"

    '   結合条件
    Public Const sqlJoin_CH As String _
            = "        INNER JOIN " _
            & "         (SELECT DISTINCT PATIENT_NO,HSP_HISTORY_NO FROM MTI_CH {0}) AS C " _
            & "          ON MTI_HSP.PATIENT_NO      = C.PATIENT_NO" _
            & "         AND MTI_HSP.HSP_HISTORY_NO  = C.HSP_HISTORY_NO"

    '   受診歴取得
    Public Const sqlSel_CliHistry As String _
            = " SELECT @SELECTED AS SELECTED" _
            & "        , ROW_NUMBER() OVER(ORDER BY MTI_CH.PATIENT_NO,MTI_CH.HSP_HISTORY_NO,MTI_CH.CH_NO) AS SORT_SEQ" _
            & "        , MTI_CH.PATIENT_NO" _
            & "        , MTI_CH.HSP_HISTORY_NO" _
            & "        , MTI_CH.CH_NO" _
            & "        , MTI_HSP.BYOREKI_NO" _
            & "        , XTI_BASICINFO.PATIENT_NM" _
            & "        , MTI_CH.DEPT_CD" _
            & "        , MTM_DEPT.DEPT_RNM" _
            & "        , MTM_WARD.WARD_RNM" _
            & "        , MTI_CH.START_DT" _
            & "        , MTI_CH.END_DT" _
            & "        , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM" _
            & "        , MTM_DEPT_M.DEPT_RNM As DEPT_RNM_M" _
            & "        , MTM_WARD_M.WARD_RNM As WARD_RNM_M" _
            & "        , MTI_HSP.HSP_DT" _
            & "        , MTI_HSP.OUT_HSP_DT" _
            & "  FROM  MTI_CH" _
            & "        LEFT JOIN XTI_BASICINFO" _
            & "          ON MTI_CH.PATIENT_NO                    = XTI_BASICINFO.PATIENT_NO" _
            & "        LEFT JOIN MTI_HSP" _
            & "          ON MTI_CH.PATIENT_NO                    = MTI_HSP.PATIENT_NO" _
            & "         AND MTI_CH.HSP_HISTORY_NO                = MTI_HSP.HSP_HISTORY_NO" _
            & "        LEFT JOIN MTI_LENDITM" _
            & "          ON MTI_CH.PATIENT_NO                    = MTI_LENDITM.PATIENT_NO" _
            & "         AND MTI_CH.HSP_HISTORY_NO                = MTI_LENDITM.HSP_HISTORY_NO" _
            & "         AND MTI_CH.CH_NO                         = MTI_LENDITM.CH_NO" _
            & "        LEFT JOIN MTM_DEPT" _
            & "          ON MTI_CH.DEPT_CD                       = MTM_DEPT.DEPT_CD" _
            & "        LEFT JOIN MTM_WARD" _
            & "          ON MTI_CH.WARD_CD                       = MTM_WARD.WARD_CD" _
            & "        LEFT JOIN MTM_LENDITEM_MNGSTATUS" _
            & "          ON @LENDITEM_CD               = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD" _
            & "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD      = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD" _
            & "        LEFT JOIN MTM_WARD AS MTM_WARD_M" _
            & "          ON MTI_HSP.WARD_CD                      = MTM_WARD_M.WARD_CD" _
            & "        LEFT JOIN MTM_DEPT AS MTM_DEPT_M" _
            & "          ON MTI_HSP.DEPT_CD                      = MTM_DEPT_M.DEPT_CD " _
            & " {0}" _
            & " ORDER  BY MTI_CH.PATIENT_NO" _
            & "         , MTI_CH.HSP_HISTORY_NO DESC" _
            & "         , MTI_CH.CH_NO DESC"

#End Region

End Class
