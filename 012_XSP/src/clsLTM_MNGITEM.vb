''' <summary>
''' 管理物マスタ（LTM_MNGITEM）の参照。一覧は表示順・管理物コードの順です。
''' </summary>
Public Class clsLTM_MNGITEM
    Implements IDisposable

#Region "列挙"
    ''' <summary>
    ''' フラグ列の値
    ''' </summary>
    Public Enum Enum_FLG
        OFF = 0
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' One select list for all three queries: titles, flag columns, RGB colour parts and
    ''' patient-number settings. The trailing space lets a WHERE clause or ORDER BY be appended.
    ''' </summary>
    Private Const CST_SQL_SEL As String =
        "SELECT MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, MNGITEM_COPY_CD, DSPORDER, FIXED_CD1, COLOR_CD_R, COLOR_CD_G, COLOR_CD_B, " &
        "BYOREKITITLE, BYOREKITITLE_RNM, BYOREKINONEED_FLG, DIV1TITLE, DIV1TITLE_RNM, DIV1TEXT_FLG, DIV2TITLE, DIV2TITLE_RNM, DIV2TEXT_FLG, " &
        "DATE1TITLE, DATE1TITLE_RNM, DATE1NEED_FLG, DATE2TITLE, DATE2TITLE_RNM, DATE2NEED_FLG, DOCTORDSP_FLG, " &
        "MNGITEMCMB1TITLE, MNGITEMCMB1TITLE_RNM, MNGITEMCMB2TITLE, MNGITEMCMB2TITLE_RNM, " &
        "MNGITEMTEXT1TITLE, MNGITEMTEXT1TITLE_RNM, MNGITEMTEXT2TITLE, MNGITEMTEXT2TITLE_RNM, MNGITEMTEXT3TITLE, MNGITEMTEXT3TITLE_RNM, " &
        "MNGITEMCHK1TITLE, MNGITEMCHK1TITLE_RNM, MNGITEMCHK1TITLE1, MNGITEMCHK2TITLE, MNGITEMCHK2TITLE_RNM, MNGITEMCHK2TITLE1, " &
        "MNGITEMCHK3TITLE, MNGITEMCHK3TITLE_RNM, MNGITEMCHK3TITLE1, MNGITEMCHK4TITLE, MNGITEMCHK4TITLE_RNM, MNGITEMCHK4TITLE1, " &
        "DUPLICATION_CHK_FLG, PATIENT_NO_SET_FLG, PATIENT_NO_STA_POS, PATIENT_NO_DIGITS " &
        "FROM LTM_MNGITEM "
    ''' <summary>
    ''' DSPORDER comes first and MNGITEM_CD breaks ties, so items with equal display order still
    ''' list in a fixed sequence.
    ''' </summary>
    Private Const CST_SQL_ORDER As String = "ORDER BY DSPORDER, MNGITEM_CD"
    '固定コード１の値
    Private Const CST_FIXED_CD1_ON As String = "1"
#End Region

    ''' <summary>
    ''' 全管理物
    ''' </summary>
    ''' <param name="db">呼出し元の接続（省略時は自前で接続）</param>
    Public Function getMngItemList(Optional ByVal db As clsDB = Nothing) As DataTable
        Return getTable(db, CST_SQL_SEL & CST_SQL_ORDER)
    End Function

    ''' <summary>
    ''' 管理物コードの 1 件（無ければ Nothing）
    ''' </summary>
    Public Function getMngItem_OneRec(ByVal mngItemCd As String) As datLTM_MNGITEM_OneRec
        ' There is no ORDER BY because the filter is a single code. The result goes through toRec
        ' into the typed record.
        Return CType(toRec(getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD", "@MNGITEM_CD", mngItemCd),
                           GetType(datLTM_MNGITEM_OneRec)), datLTM_MNGITEM_OneRec)
    End Function

    ''' <summary>
    ''' 固定コード１が "1" の、ほかの管理物（固定コード１の重複チェック）
    ''' </summary>
    ''' <param name="mngItemCd">対象の管理物コード（これを除きます）</param>
    Public Function getLTM_MNGITEM_FIXED_CD1(ByVal mngItemCd As String) As DataTable
        ' A Nothing mngItemCd becomes "" so the <> test does not compare against NULL and drop
        ' every row. For a new item, every item whose FIXED_CD1 is "1" comes back, and any row
        ' means the flag is already used.
        Return getTable(Nothing, CST_SQL_SEL & "WHERE FIXED_CD1 = @FIXED_CD1 AND MNGITEM_CD <> @MNGITEM_CD " & CST_SQL_ORDER,
                        "@FIXED_CD1", CST_FIXED_CD1_ON, "@MNGITEM_CD", If(mngItemCd, String.Empty))
    End Function

    ''' <summary>
    ''' 管理物の一覧をコンボに入れて、その一覧を返します。
    ''' </summary>
    Public Function setMngItemCmb(ByVal db As clsDB, ByVal combo As BT_MultiComboBox, ByVal type As clsComboCom.Enum_ComboType) As DataTable
        ' The combo rows come from clsComboCom.getCombo for the given type, not from CST_SQL_SEL.
        ' The returned table therefore has whatever columns that method builds.
        Dim tbl As DataTable = New clsComboCom().getCombo(db, type)
        combo.DataSource = tbl
        '結び付けで先頭行が選ばれるので、選択なしで始めます（呼出し側は空のコンボから始まる前提）
        combo.SelectedIndex = -1
        ' Called after the data source and the empty selection are set, as the last step before
        ' returning.
        combo.setDropDownWidth()
        ' Returns the same instance that is bound to the combo, so changes the caller makes to it
        ' appear in the combo.
        Return tbl
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class
