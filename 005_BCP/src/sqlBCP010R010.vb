Public NotInheritable Class sqlBCP010R010

#Region "パラメータ"
    '--------------------------------------------
    '   パラメータ
    '--------------------------------------------
    '   選択
    Public Const itmSELECTED As String = "SELECTED"

    '   患者ID
    Public Const itmPATIENT_NO As String = "PATIENT_NO"

    '   入院歴番号
    Public Const itmHSP_HISTORY_NO As String = "HSP_HISTORY_NO"

    '   受診歴番号
    Public Const itmCH_NO As String = "CH_NO"

    '   病名歴番号
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"

    '   患者名称
    Public Const itmPATIENT_NM As String = "PATIENT_NM"

    '   診療科コード
    Public Const itmDEPT_CD As String = "DEPT_CD"

    '   診療科名称
    Public Const itmDEPT_RNM As String = "DEPT_RNM"

    '   病棟名称
    Public Const itmWARD_RNM As String = "WARD_RNM"

    '   入院年月日
    Public Const itmHSP_DT As String = "HSP_DT"

    '   退院年月日
    Public Const itmOUT_HSP_DT As String = "OUT_HSP_DT"

    '   開始日時
    Public Const itmSTART_DT As String = "START_DT"

    '   終了日時
    Public Const itmEND_DT As String = "END_DT"

    '   貸出管理状態
    Public Const itmMNGSTATUS_NM As String = "MNGSTATUS_NM"

    '   診療科名称
    Public Const itmDEPT_RNM2 As String = "DEPT_RNM2"

    '   病棟名称
    Public Const itmWARD_RNM2 As String = "WARD_RNM2"

#End Region

#Region "プロパティ"
    '--------------------------------------------
    '   パラメータ
    '--------------------------------------------
    '   選択
    Public Const prmSELECTED As String = "@SELECTED"

    '   帳票一時ワークテーブル用
    Public Const prmHOST_NM As String = "@HOST_NM"
    Public Const prmPRT_ID As String = "@PRT_ID"
    ''' <summary>
    ''' Used only by the status joins in the select queries; the insert takes the status code and
    ''' name as plain values instead.
    ''' </summary>
    Public Const prmLENDITEM_CD As String = "@LENDITEM_CD"
    Public Const prmPATIENT_ID_V3 As String = "@PATIENT_ID_V3"
    ''' <summary>
    ''' This is the patient name for the print row. All three select queries return the same name as
    ''' the PATIENT_NM column, which itmPATIENT_NM names.
    ''' </summary>
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
    ''' <summary>
    ''' Only the insert uses this parameter. The select queries read DEPT_CD from MTI_HSP or MTI_CH
    ''' and return the short name as DEPT_RNM, which is null when the code has no MTM_DEPT row.
    ''' </summary>
    Public Const prmDEPT_CD As String = "@DEPT_CD"
    Public Const prmDEPT_NM As String = "@DEPT_NM"
    Public Const prmGENDER_CD As String = "@GENDER_CD"
    ''' <summary>
    ''' In the visit query this number comes from the joined MTI_HSP row, so a visit with no
    ''' matching admission row returns BYOREKI_NO as null.
    ''' </summary>
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    ''' <summary>
    ''' The admission and visit queries return HSP_DT and OUT_HSP_DT as yyyy/mm/dd text through
    ''' CONVERT style 111, not as date values, so a null date stays null in the result.
    ''' </summary>
    Public Const prmHSP_DT As String = "@HSP_DT"
    Public Const prmOUT_HSP_DT As String = "@OUT_HSP_DT"
    Public Const prmREMARKS1 As String = "@REMARKS1"
    Public Const prmREMARKS2 As String = "@REMARKS2"
    Public Const prmBARCODE As String = "@BARCODE"
    Public Const prmCHECK_FLG As String = "@CHECK_FLG"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    ''' <summary>
    ''' sqlSel_Patirnt does not use this parameter. Its join instead picks the lending row whose
    ''' history and visit numbers are both the literal 0, so a patient's status comes from that
    ''' patient-level row.
    ''' </summary>
    Public Const prmHSP_HISTORY_NO As String = "@HSP_HISTORY_NO"
    ''' <summary>
    ''' Only sqlSel_CliHistry filters on this parameter. The admission query instead joins the
    ''' lending row whose CH_NO is 0, so an admission's status comes from its admission-level
    ''' lending row and never from one of its visits.
    ''' </summary>
    Public Const prmCH_NO As String = "@CH_NO"
    ''' <summary>
    ''' Only the insert uses the ward code and name. The selects return the ward short name as
    ''' WARD_RNM from MTM_WARD, and it is null when WARD_CD has no master row.
    ''' </summary>
    Public Const prmWARD_CD As String = "@WARD_CD"
    Public Const prmWARD_NM As String = "@WARD_NM"
    Public Const prmHSP_CNL_CD As String = "@HSP_CNL_CD"
    Public Const prmHSP_CNL_NM As String = "@HSP_CNL_NM"
    Public Const prmOUT_HSP_CNL_CD As String = "@OUT_HSP_CNL_CD"
    ''' <summary>
    ''' The name carries an extra H in front of its column OUT_HSP_CNL_NM. sqlIns_Data uses the same
    ''' spelling, so the constant and the insert text must change together.
    ''' </summary>
    Public Const prmOUT_HSP_CNL_NM As String = "@HOUT_HSP_CNL_NM"
    Public Const prmOUT_HSP_OUTCOME_CD As String = "@OUT_HSP_OUTCOME_CD"
    Public Const prmOUT_HSP_OUTCOME_NM As String = "@OUT_HSP_OUTCOME_NM"
    Public Const prmRECORD_MNGSTATUS_CD As String = "@RECORD_MNGSTATUS_CD"
    Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
    ''' <summary>
    ''' No select query in this class returns DSPORDER, so the insert is the only place this display
    ''' order appears here.
    ''' </summary>
    Public Const prmDSPORDER As String = "@DSPORDER"
    ''' <summary>
    ''' The insert writes the last-updating user and time exactly as bound. Its text supplies no
    ''' default or server-side value for either column.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

#End Region

#Region "[SQL]"

    '   帳票ワークテーブルINSERT
    Public Const sqlIns_Data As String _
            = "INSERT INTO BTW_PRINT_TABLE" _
            & "(HOST_NM,PATIENT_ID_V3,PATIENT_NM,PATIENT_KNM,DEPT_CD,DEPT_NM,GENDER_CD,BYOREKI_NO,HSP_DT," _
            & "OUT_HSP_DT,REMARKS1,REMARKS2,BARCODE,CHECK_FLG,PATIENT_NO,HSP_HISTORY_NO," _
            & "CH_NO,WARD_CD,WARD_NM,HSP_CNL_CD,HSP_CNL_NM,OUT_HSP_CNL_CD,OUT_HSP_CNL_NM," _
            & "OUT_HSP_OUTCOME_CD,OUT_HSP_OUTCOME_NM,RECORD_MNGSTATUS_CD,MNGSTATUS_NM," _
            & "DSPORDER,LASTUPDUSER_CD ,LASTUPD_DT) VALUES(  " _
            & "@HOST_NM,@PATIENT_ID_V3,@PATIENT_NM,@PATIENT_KNM,@DEPT_CD,@DEPT_NM,@GENDER_CD,@BYOREKI_NO," _
            & "@HSP_DT,@OUT_HSP_DT,@REMARKS1,@REMARKS2,@BARCODE,@CHECK_FLG,@PATIENT_NO,@HSP_HISTORY_NO," _
            & "@CH_NO,@WARD_CD,@WARD_NM,@HSP_CNL_CD,@HSP_CNL_NM,@OUT_HSP_CNL_CD,@HOUT_HSP_CNL_NM," _
            & "@OUT_HSP_OUTCOME_CD,@OUT_HSP_OUTCOME_NM,@RECORD_MNGSTATUS_CD,@MNGSTATUS_NM," _
            & "@DSPORDER,@LASTUPDUSER_CD,@LASTUPD_DT)"


    '   削除文（帳票ワークテーブル）
    Public Const sqlDel_Data As String _
            = "DELETE FROM BTW_PRINT_TABLE" _
            & " WHERE (HOST_NM = @HOST_NM) "


    '--------------------------------------------
    '   SELECT文
    '--------------------------------------------
    '   患者ID,名称取得
    Public Const sqlSel_Patirnt As String _
            = " SELECT @SELECTED AS SELECTED" _
            & "        , XTI_BASICINFO.PATIENT_NO" _
            & "        , XTI_BASICINFO.PATIENT_NM" _
            & "        , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM" _
            & "   FROM  XTI_BASICINFO " _
            & "        LEFT JOIN MTI_LENDITM " _
            & "          ON XTI_BASICINFO.PATIENT_NO        =  MTI_LENDITM.PATIENT_NO " _
            & "         AND                        0        =  MTI_LENDITM.HSP_HISTORY_NO " _
            & "         AND                        0        =  MTI_LENDITM.CH_NO " _
            & "        LEFT JOIN MTM_LENDITEM_MNGSTATUS " _
            & "          ON @LENDITEM_CD          = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD " _
            & "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD" _
            & "  WHERE XTI_BASICINFO.PATIENT_NO              =@PATIENT_NO " _
            & " ORDER BY XTI_BASICINFO.PATIENT_NO"

    '   入院歴取得
    Public Const sqlSel_HspHistry As String _
            = " SELECT @SELECTED AS SELECTED" _
            & "        , MTI_HSP.PATIENT_NO" _
            & "        , MTI_HSP.HSP_HISTORY_NO" _
            & "        , MTI_HSP.BYOREKI_NO" _
            & "        , XTI_BASICINFO.PATIENT_NM" _
            & "        , MTI_HSP.DEPT_CD" _
            & "        , MTM_DEPT.DEPT_RNM" _
            & "        , MTM_WARD.WARD_RNM" _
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
            & "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD " _
            & " WHERE MTI_HSP.PATIENT_NO                    =@PATIENT_NO    AND MTI_HSP.HSP_HISTORY_NO                =@HSP_HISTORY_NO " _
            & " ORDER BY MTI_HSP.PATIENT_NO" _
            & "        ,  MTI_HSP.HSP_HISTORY_NO DESC"

    '   受診歴取得
    Public Const sqlSel_CliHistry As String _
            = " SELECT @SELECTED AS SELECTED" _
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
            & "        , CONVERT(VARCHAR,MTI_HSP.HSP_DT,111) AS HSP_DT" _
            & "        , CONVERT(VARCHAR,MTI_HSP.OUT_HSP_DT,111) AS OUT_HSP_DT" _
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
            & " WHERE  MTI_CH.PATIENT_NO                     =@PATIENT_NO " _
            & "  AND  MTI_CH.HSP_HISTORY_NO                 =@HSP_HISTORY_NO " _
            & "  AND  MTI_CH.CH_NO                          =@CH_NO ORDER" _
            & "  BY MTI_CH.PATIENT_NO" _
            & "         , MTI_CH.HSP_HISTORY_NO DESC" _
            & "         , MTI_CH.CH_NO DESC"

#End Region

End Class
