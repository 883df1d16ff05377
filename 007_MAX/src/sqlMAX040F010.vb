Friend NotInheritable Class sqlMAX040F010
    ' 来院時データ構文(MAX040F010)

    '↓↓2015/02/24 メモリ使用量調査対応↓↓
    '↓↓2015/02/17 WEBサーバ用メモ MAXからの貸し出し物品を抽出 START-----
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    ''' <summary>
    ''' These names must match the placeholders in both delete statements exactly. Together they
    ''' limit the ranking to a single key.
    ''' </summary>
    Public Const prmHSP_HISTORY_NO As String = "@HSP_HISTORY_NO"
    Public Const prmCH_NO As String = "@CH_NO"
    Public Const prmLENDITEM_CD As String = "@LENDITEM_CD"
    '↓↓2015/02/17 WEBサーバ用メモ MAXからの貸し出し物品を抽出 ----- END
    'greenﾏｯﾌﾟ拡張②2015/09/24追加対応------------------------------------------------------------START
    Public Const prmTIMES As String = "@TIMES"
    ''' <summary>
    ''' Only the second select and the second delete bind this parameter. The comparison is strict,
    ''' so a row whose BACK_DT equals the bound is neither listed nor deleted.
    ''' </summary>
    Public Const prmBACK_DT As String = "@BACK_DT"

    '↓↓2015/02/17 WEBサーバ用メモ MAXからの貸し出し物品を抽出 START-----
    Private Const sqlWhere_CND2 As String = " AND MTI_LEND.BACK_DT < @BACK_DT"
    '↓↓2015/02/17 WEBサーバ用メモ MAXからの貸し出し物品を抽出 ----- END

    Private Const sqlSel_MTI_LEND_CND1_P1 As String = _
        " SELECT PATIENT_NO,HSP_HISTORY_NO,CH_NO,LENDITEM_CD " & _
        " FROM MTI_LEND" & _
        " WHERE BACK_DT IS NOT NULL "
    ''' <summary>
    ''' GROUP BY with no aggregate collapses repeated lendings of one key into a single row.
    ''' </summary>
    Private Const sqlSel_MTI_LEND_CND1_P2 As String = _
    "   GROUP BY  PATIENT_NO,HSP_HISTORY_NO,CH_NO,LENDITEM_CD"


    '↓↓2015/02/17 WEBサーバ用メモ MAXからの貸し出し物品を抽出 START-----
    '画面表示用SQL
    Public Const sqlSel_MTI_LEND_CND1 As String = sqlSel_MTI_LEND_CND1_P1 & sqlSel_MTI_LEND_CND1_P2

    ''' <summary>
    ''' Inserts the BACK_DT condition between the WHERE part and the GROUP BY part. The condition's
    ''' leading space keeps the joined text valid.
    ''' </summary>
    Public Const sqlSel_MTI_LEND_CND2 As String = sqlSel_MTI_LEND_CND1_P1 & sqlWhere_CND2 & sqlSel_MTI_LEND_CND1_P2
    '↓↓2015/02/17 WEBサーバ用メモ MAXからの貸し出し物品を抽出 ----- END
    Public Const sqlDel_MTI_LEND_CND1 As String = _
        " DELETE " & _
        " FROM MTI_LEND " & _
        " FROM MTI_LEND " & _
        " INNER JOIN " & _
        "(SELECT PATIENT_NO,HSP_HISTORY_NO,CH_NO,LENDITEM_CD,LENDSERIAL_NO,ROW_NUMBER() OVER (ORDER BY ISSUE_DT DESC,LENDSERIAL_NO DESC) AS ROWNUM " & _
        " FROM MTI_LEND WHERE PATIENT_NO		= @PATIENT_NO " & _
        "  AND HSP_HISTORY_NO	= @HSP_HISTORY_NO " & _
        "  AND CH_NO				= @CH_NO " & _
        "  AND LENDITEM_CD		= @LENDITEM_CD " & _
        "  AND BACK_DT			IS NOT NULL ) AS TMP " & _
        " ON MTI_LEND.PATIENT_NO		= TMP.PATIENT_NO" & _
        " AND MTI_LEND.HSP_HISTORY_NO = TMP.HSP_HISTORY_NO" & _
        " AND MTI_LEND.CH_NO			= TMP.CH_NO" & _
        " AND MTI_LEND.LENDITEM_CD	= TMP.LENDITEM_CD" & _
        " AND MTI_LEND.LENDSERIAL_NO	= TMP.LENDSERIAL_NO" & _
        " WHERE TMP.ROWNUM > @TIMES"

    '↓↓2015/02/17 WEBサーバ用メモ MAXからの貸し出し物品を抽出 START-----
    Public Const sqlDel_MTI_LEND_CND2 As String = _
        " DELETE " & _
        " FROM MTI_LEND " & _
        " FROM MTI_LEND " & _
        " INNER JOIN " & _
        "(SELECT PATIENT_NO,HSP_HISTORY_NO,CH_NO,LENDITEM_CD,LENDSERIAL_NO,ROW_NUMBER() OVER (ORDER BY ISSUE_DT DESC,LENDSERIAL_NO DESC) AS ROWNUM " & _
        " FROM MTI_LEND WHERE PATIENT_NO		= @PATIENT_NO " & _
        "  AND HSP_HISTORY_NO	= @HSP_HISTORY_NO " & _
        "  AND CH_NO				= @CH_NO " & _
        "  AND LENDITEM_CD		= @LENDITEM_CD " & _
        "  AND BACK_DT			IS NOT NULL ) AS TMP " & _
        " ON MTI_LEND.PATIENT_NO		= TMP.PATIENT_NO" & _
        " AND MTI_LEND.HSP_HISTORY_NO = TMP.HSP_HISTORY_NO" & _
        " AND MTI_LEND.CH_NO			= TMP.CH_NO" & _
        " AND MTI_LEND.LENDITEM_CD	= TMP.LENDITEM_CD" & _
        " AND MTI_LEND.LENDSERIAL_NO	= TMP.LENDSERIAL_NO" & _
        " WHERE TMP.ROWNUM > @TIMES AND MTI_LEND.BACK_DT < @BACK_DT"
    '↓↓2015/02/17 WEBサーバ用メモ MAXからの貸し出し物品を抽出 ----- END


End Class
