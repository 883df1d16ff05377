''' <summary>
''' 管理物情報（LTI_MNGITEMINFO、別名 A）の参照。一覧は患者・管理物・区分・状況・保管場所・職員・コンボの名称と、
''' 管理物マスタの見出し・表示順・色を結合した列です（名称の列は DIV1_NM、REP_STAFF_NM、LENDCMB1_NM などです）。
''' </summary>
Public Class clsLTI_MNGITEMINFO
    Implements IDisposable

#Region "列挙"
    ''' <summary>
    ''' 貸出コンボの区分（LTM_LENDCMB.DIV_CD）
    ''' </summary>
    Public Enum Enum_DIV
        eStatus = 3         '貸出コンボ１
        eLcation = 4        '貸出コンボ２
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' Every join is a LEFT JOIN, so each row of A appears even when a master row is missing, with
    ''' that master's name columns Null. Most masters are matched on MNGITEM_CD plus their own code
    ''' because those masters are kept per managed item. XTM_STAFF is joined twice, as DOC and REP,
    ''' and LTM_LENDCMB twice, as C1 with DIV_CD '1' and C2 with '2'. Their columns get aliases such
    ''' as DOC_STAFF_NM and LENDCMB2_DSPORDER so the names do not clash. The trailing space lets a
    ''' WHERE clause be appended directly.
    ''' </summary>
    Private Const CST_SQL_SEL As String =
        "SELECT A.PATIENT_NO, A.MNGITEM_CD, A.SERIAL_NO, A.BYOREKI_NO, A.DIV1_CD, A.DIV2_CD, A.FIRSTRECEIVING_DT, A.LASTRECEIVING_DT, " &
        "A.RECIPIENT_CD, A.KEEPLCT_CD, A.MNGSTATUS_CD, A.REMARKS, A.DATE1, A.DATE2, A.DOCTOR_CD, A.MNGITEMCMB1, A.MNGITEMCMB2, " &
        "A.MNGITEMTEXT1, A.MNGITEMTEXT2, A.MNGITEMCHK1, A.MNGITEMCHK2, A.MNGITEMCHK3, A.MNGITEMCHK4, A.VOLUMEKEY, A.PERM_PRESERV_FLG, " &
        "B.PATIENT_NM, B.PATIENT_KNM, B.GENDER_CD, G.GENDER_NM, " &
        "M.MNGITEM_NM, M.MNGITEM_RNM, M.DSPORDER AS MNGITEM_DSPORDER, M.COLOR_CD_R AS MNGITEM_COLOR_R, M.COLOR_CD_G AS MNGITEM_COLOR_G, " &
        "M.COLOR_CD_B AS MNGITEM_COLOR_B, M.DOCTORDSP_FLG, M.BYOREKITITLE, M.BYOREKITITLE_RNM, " &
        "M.DIV1TITLE, M.DIV1TITLE_RNM, M.DIV1TEXT_FLG, M.DIV2TITLE, M.DIV2TITLE_RNM, M.DIV2TEXT_FLG, " &
        "M.DATE1TITLE, M.DATE1TITLE_RNM, M.DATE2TITLE, M.DATE2TITLE_RNM, " &
        "M.MNGITEMCMB1TITLE, M.MNGITEMCMB1TITLE_RNM, M.MNGITEMCMB2TITLE, M.MNGITEMCMB2TITLE_RNM, " &
        "M.MNGITEMTEXT1TITLE, M.MNGITEMTEXT1TITLE_RNM, M.MNGITEMTEXT2TITLE, M.MNGITEMTEXT2TITLE_RNM, M.MNGITEMTEXT3TITLE, M.MNGITEMTEXT3TITLE_RNM, " &
        "M.MNGITEMCHK1TITLE, M.MNGITEMCHK1TITLE_RNM, M.MNGITEMCHK1TITLE1, M.MNGITEMCHK2TITLE, M.MNGITEMCHK2TITLE_RNM, M.MNGITEMCHK2TITLE1, " &
        "M.MNGITEMCHK3TITLE, M.MNGITEMCHK3TITLE_RNM, M.MNGITEMCHK3TITLE1, M.MNGITEMCHK4TITLE, M.MNGITEMCHK4TITLE_RNM, M.MNGITEMCHK4TITLE1, " &
        "D1.DIV1_NM, D1.DIV1_RNM, D1.DSPORDER AS DIV1_DSPORDER, D2.DIV2_NM, D2.DIV2_RNM, D2.DSPORDER AS DIV2_DSPORDER, " &
        "DOC.STAFF_NM AS DOC_STAFF_NM, DOC.DSPORDER AS DOC_DSPORDER, REP.STAFF_NM AS REP_STAFF_NM, REP.DSPORDER AS REP_DSPORDER, " &
        "S.MNGSTATUS_NM, S.MNGSTATUS_RNM, S.DSPORDER AS STATUS_DSPORDER, S.COLOR_CD_R AS STATUS_COLOR_R, S.COLOR_CD_G AS STATUS_COLOR_G, " &
        "S.COLOR_CD_B AS STATUS_COLOR_B, K.KEEPLCT_NM, K.KEEPLCT_RNM, K.DSPORDER AS KEEPLCT_DSPORDER, " &
        "C1.CMBCNT_NM AS LENDCMB1_NM, C1.CMBCNT_RNM AS LENDCMB1_RNM, C1.DSPORDER AS LENDCMB1_DSPORDER, " &
        "C2.CMBCNT_NM AS LENDCMB2_NM, C2.CMBCNT_RNM AS LENDCMB2_RNM, C2.DSPORDER AS LENDCMB2_DSPORDER " &
        "FROM LTI_MNGITEMINFO A " &
        "LEFT JOIN XTI_BASICINFO B ON A.PATIENT_NO = B.PATIENT_NO " &
        "LEFT JOIN XTM_GENDER G ON B.GENDER_CD = G.GENDER_CD " &
        "LEFT JOIN LTM_MNGITEM M ON A.MNGITEM_CD = M.MNGITEM_CD " &
        "LEFT JOIN LTM_DIV1 D1 ON A.MNGITEM_CD = D1.MNGITEM_CD AND A.DIV1_CD = D1.DIV1_CD " &
        "LEFT JOIN LTM_DIV2 D2 ON A.MNGITEM_CD = D2.MNGITEM_CD AND A.DIV2_CD = D2.DIV2_CD " &
        "LEFT JOIN XTM_STAFF DOC ON A.DOCTOR_CD = DOC.STAFF_CD " &
        "LEFT JOIN XTM_STAFF REP ON A.RECIPIENT_CD = REP.STAFF_CD " &
        "LEFT JOIN LTM_MNGITEMMNGSTATUS S ON A.MNGITEM_CD = S.MNGITEM_CD AND A.MNGSTATUS_CD = S.MNGSTATUS_CD " &
        "LEFT JOIN LTM_MNGITEMKEEPLCT K ON A.MNGITEM_CD = K.MNGITEM_CD AND A.KEEPLCT_CD = K.KEEPLCT_CD " &
        "LEFT JOIN LTM_LENDCMB C1 ON A.MNGITEM_CD = C1.MNGITEM_CD AND C1.DIV_CD = '1' AND A.MNGITEMCMB1 = C1.CMB_CD " &
        "LEFT JOIN LTM_LENDCMB C2 ON A.MNGITEM_CD = C2.MNGITEM_CD AND C2.DIV_CD = '2' AND A.MNGITEMCMB2 = C2.CMB_CD "
    ''' <summary>
    ''' These three columns identify one record; the string has no leading space, so it depends on
    ''' the text before it ending in a space.
    ''' </summary>
    Private Const CST_SQL_KEY As String = "WHERE A.PATIENT_NO = @PATIENT_NO AND A.MNGITEM_CD = @MNGITEM_CD AND A.SERIAL_NO = @SERIAL_NO"
    ''' <summary>
    ''' The leading space lets this follow a caller's WHERE text directly; when that text is
    ''' Nothing, every record is returned in this order.
    ''' </summary>
    Private Const CST_SQL_ORDER As String = " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, A.SERIAL_NO"
#End Region

    ''' <summary>
    ''' 条件文（"WHERE (A.PATIENT_NO='…' AND …) OR …"、表の別名は A）の管理物情報
    ''' </summary>
    Public Function getALL_MngInfo(ByVal whereClause As String) As DataTable
        ' whereClause is inserted as written, so it must begin with WHERE and refer to the table
        ' as A; Nothing gives all records.
        Return getTable(Nothing, CST_SQL_SEL & If(whereClause, String.Empty) & CST_SQL_ORDER)
    End Function

    ''' <summary>
    ''' 管理物情報が有れば True
    ''' </summary>
    Public Function chkMngItemFind(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer) As Boolean
        ' The parameter names and values are passed to getTable in pairs after the SQL. Only
        ' SERIAL_NO is selected because the row count alone answers whether the record exists.
        Return getTable(Nothing, "SELECT A.SERIAL_NO FROM LTI_MNGITEMINFO A " & CST_SQL_KEY,
                        "@PATIENT_NO", patientNo, "@MNGITEM_CD", mngItemCd, "@SERIAL_NO", serialNo).Rows.Count > 0
    End Function

    ''' <summary>
    ''' 分冊（VOLUMEKEY がこの番号の、同じ患者・管理物の管理物情報）が有れば True
    ''' </summary>
    Public Function chkMngItem_Children(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer) As Boolean
        ' The query matches VOLUMEKEY, not SERIAL_NO, against the given serial number, so it finds
        ' other records of the same patient and item whose VOLUMEKEY holds this serial number.
        Return getTable(Nothing, "SELECT A.SERIAL_NO FROM LTI_MNGITEMINFO A " &
                        "WHERE A.PATIENT_NO = @PATIENT_NO AND A.MNGITEM_CD = @MNGITEM_CD AND A.VOLUMEKEY = @SERIAL_NO",
                        "@PATIENT_NO", patientNo, "@MNGITEM_CD", mngItemCd, "@SERIAL_NO", serialNo).Rows.Count > 0
    End Function

    ''' <summary>
    ''' 名称を結合した管理物情報の 1 件（無ければ Nothing）
    ''' </summary>
    Public Function getMngiteminfoJoinOneRec(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer) As datLTI_MNGITEMINFO_Join_OneRec
        ' The same one-row table that getAllJoin_MngitemOneRec returns is converted by toRec, so
        ' the record and the DataTable forms always come from the same query.
        Return CType(toRec(getAllJoin_MngitemOneRec(patientNo, mngItemCd, serialNo), GetType(datLTI_MNGITEMINFO_Join_OneRec)), datLTI_MNGITEMINFO_Join_OneRec)
    End Function

    ''' <summary>
    ''' 名称を結合した管理物情報の 1 件（DataTable、無ければ 0 行）
    ''' </summary>
    Public Function getAllJoin_MngitemOneRec(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer) As DataTable
        ' The full joined select plus the key filter, so the row carries every name and title
        ' column that the list query has.
        Return getTable(Nothing, CST_SQL_SEL & CST_SQL_KEY, "@PATIENT_NO", patientNo, "@MNGITEM_CD", mngItemCd, "@SERIAL_NO", serialNo)
    End Function

    ''' <summary>
    ''' No resources are held, so Dispose only suppresses finalization; it exists so callers can use
    ''' the class in a Using block.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class
