Public NotInheritable Class sqlBCP010F010

#Region "パラメータ"
    '--------------------------------------------
    '   パラメータ
    '--------------------------------------------
    '   選択
    Public Const itmSELECTED As String = "SELECTED"

    '   No
    Public Const itemSORT_SEQ As String = "SORT_SEQ"

    '   患者ID
    Public Const itmPATIENT_NO As String = "PATIENT_NO"

    '   入院歴番号
    Public Const itmHSP_HISTORY_NO As String = "HSP_HISTORY_NO"

    '   受診歴番号
    Public Const itmCH_NO As String = "CH_NO"

    '   病棟コード
    Public Const itmWARD_CD As String = "WARD_CD"

    '   病棟
    Public Const itmWARD_RNM As String = "WARD_RNM"

    '   表示順
    Public Const itmDSPORDER As String = "DSPORDER"

#End Region

#Region "プロパティ"

    '   選択
    Public Const prmSELECTED As String = "@SELECTED"

    '   患者ID
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"

    '   入院歴番号
    Public Const prmHSP_HISTORY_NO As String = "@HSP_HISTORY_NO"

    '   受診歴番号
    Public Const prmCH_NO As String = "@CH_NO"

    ''' <summary>
    ''' Must be bound for all three queries, because each one joins MTM_LENDITEM_MNGSTATUS on it; it
    ''' picks which item's status list turns RECORD_MNGSTATUS_CD into MNGSTATUS_NM. SORT_SEQ counts
    ''' upward while the history queries sort downward, so for histories 1, 2 and 3 the rows arrive
    ''' as 3, 2, 1 and carry SORT_SEQ 3, 2, 1. The hospitalization query returns its dates as
    ''' yyyy/mm/dd text through CONVERT style 111. The consultation query returns HSP_DT and
    ''' OUT_HSP_DT unconverted, and DEPT_RNM_M and WARD_RNM_M name the parent stay's department and
    ''' ward.
    ''' </summary>
    Public Const prmLENDITEM_CD As String = "@LENDITEM_CD"

#End Region

#Region "[SQL]"

    '--------------------------------------------
    '   SELECT文
    '--------------------------------------------
    '   患者ID,名称取得
    Public Const sqlSel_Patirnt As String _
            = " SELECT @SELECTED AS SELECTED" _
            & "        , ROW_NUMBER() OVER(ORDER BY XTI_BASICINFO.PATIENT_NO) AS SORT_SEQ" _
            & "        , XTI_BASICINFO.PATIENT_NO" _
            & "        , XTI_BASICINFO.PATIENT_NM" _
            & "        , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM" _
            & "   FROM  XTI_BASICINFO " _
            & "        LEFT JOIN MTI_LENDITM " _
            & "          ON XTI_BASICINFO.PATIENT_NO        =  MTI_LENDITM.PATIENT_NO " _
            & "         AND                        0        =  MTI_LENDITM.HSP_HISTORY_NO " _
            & "         AND                        0        =  MTI_LENDITM.CH_NO " _
            & "        LEFT JOIN MTM_LENDITEM_MNGSTATUS " _
            & "          ON @LENDITEM_CD          =  MTM_LENDITEM_MNGSTATUS.LENDITEM_CD " _
            & "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD =  MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD " _
            & " WHERE XTI_BASICINFO.PATIENT_NO              =@PATIENT_NO " _
            & " ORDER BY XTI_BASICINFO.PATIENT_NO"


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
            & "        , MTM_WARD.WARD_CD" _
            & "        , MTM_WARD.WARD_RNM" _
            & "        , MTM_WARD.DSPORDER" _
            & "        , CONVERT(VARCHAR,MTI_HSP.HSP_DT,111) AS HSP_DT" _
            & "        , CONVERT(VARCHAR,MTI_HSP.OUT_HSP_DT,111) AS OUT_HSP_DT" _
            & "        , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM" _
            & "   FROM MTI_HSP" _
            & "        LEFT JOIN XTI_BASICINFO" _
            & "          ON MTI_HSP.PATIENT_NO               = XTI_BASICINFO.PATIENT_NO" _
            & "        LEFT JOIN MTI_LENDITM" _
            & "          ON MTI_HSP.PATIENT_NO               = MTI_LENDITM.PATIENT_NO" _
            & "         AND MTI_HSP.HSP_HISTORY_NO           = MTI_LENDITM.HSP_HISTORY_NO" _
            & "         AND                      0           = MTI_LENDITM.CH_NO" _
            & "        LEFT JOIN MTM_DEPT" _
            & "          ON MTI_HSP.DEPT_CD                  = MTM_DEPT.DEPT_CD" _
            & "        LEFT JOIN MTM_WARD" _
            & "          ON MTI_HSP.WARD_CD                  = MTM_WARD.WARD_CD" _
            & "        LEFT JOIN MTM_LENDITEM_MNGSTATUS" _
            & "          ON @LENDITEM_CD           = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD" _
            & "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD" _
            & "  WHERE MTI_HSP.PATIENT_NO                    = @PATIENT_NO {0}" _
            & "  ORDER BY MTI_HSP.PATIENT_NO        ," _
            & "  MTI_HSP.HSP_HISTORY_NO DESC"

    '   条件文（入院歴取得用）
    Public Const sqlWhere_HspHistry As String _
            = "    AND MTI_HSP.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & "= @HSP_HISTORY_NO"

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
            & "        , MTM_WARD.WARD_CD" _
            & "        , MTM_WARD.WARD_RNM" _
            & "        , MTM_WARD.DSPORDER" _
            & "        , MTI_CH.START_DT" _
            & "        , MTI_CH.END_DT" _
            & "        , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM" _
            & "        , MTM_DEPT_M.DEPT_RNM As DEPT_RNM_M" _
            & "        , MTM_WARD_M.WARD_RNM As WARD_RNM_M" _
            & "        , MTI_HSP.HSP_DT" _
            & "        , MTI_HSP.OUT_HSP_DT" _
            & "  FROM  MTI_CH" _
            & "        LEFT JOIN XTI_BASICINFO" _
            & "          ON MTI_CH.PATIENT_NO                = XTI_BASICINFO.PATIENT_NO" _
            & "        LEFT JOIN MTI_HSP" _
            & "          ON MTI_CH.PATIENT_NO                = MTI_HSP.PATIENT_NO" _
            & "         AND MTI_CH.HSP_HISTORY_NO            = MTI_HSP.HSP_HISTORY_NO" _
            & "        LEFT JOIN MTI_LENDITM" _
            & "          ON MTI_CH.PATIENT_NO                = MTI_LENDITM.PATIENT_NO" _
            & "         AND MTI_CH.HSP_HISTORY_NO            = MTI_LENDITM.HSP_HISTORY_NO" _
            & "         AND MTI_CH.CH_NO                     = MTI_LENDITM.CH_NO" _
            & "        LEFT JOIN MTM_DEPT" _
            & "          ON MTI_CH.DEPT_CD                   = MTM_DEPT.DEPT_CD" _
            & "        LEFT JOIN MTM_WARD" _
            & "          ON MTI_CH.WARD_CD                   = MTM_WARD.WARD_CD" _
            & "        LEFT JOIN MTM_LENDITEM_MNGSTATUS" _
            & "          ON @LENDITEM_CD           = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD" _
            & "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD" _
            & "        LEFT JOIN MTM_WARD AS MTM_WARD_M" _
            & "          ON MTI_HSP.WARD_CD                  = MTM_WARD_M.WARD_CD" _
            & "        LEFT JOIN MTM_DEPT AS MTM_DEPT_M" _
            & "          ON MTI_HSP.DEPT_CD                  = MTM_DEPT_M.DEPT_CD" _
            & " WHERE  MTI_CH.PATIENT_NO                     = @PATIENT_NO {0}" _
            & " ORDER  BY MTI_CH.PATIENT_NO" _
            & "         , MTI_CH.HSP_HISTORY_NO DESC" _
            & "         , MTI_CH.CH_NO DESC"

    '   条件文（入院歴、受診歴取得用）
    Public Const sqlWhere_CliHistry As String _
            = "    AND MTI_CH.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & vbTab & "= @HSP_HISTORY_NO" _
            & "    AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "= @CH_NO"

#End Region

End Class
