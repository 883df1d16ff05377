''' <summary>
''' 管理物管理状況マスタ（LTM_MNGITEMMNGSTATUS）の参照。一覧は管理物コード・表示順・状況コードの順です。
''' </summary>
Public Class clsLTM_MNGITEMMNGSTATUS

    ''' <summary>
    ''' Select list for every query here: colour parts and three fixed codes. The trailing space
    ''' lets a WHERE clause or ORDER BY be appended.
    ''' </summary>
    Private Const CST_SQL_SEL As String =
        "SELECT MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, COLOR_CD_R, COLOR_CD_G, COLOR_CD_B, DSPORDER, FIXED_CD1, FIXED_CD2, FIXED_CD3 " &
        "FROM LTM_MNGITEMMNGSTATUS "
    Private Const CST_SQL_ORDER As String = "ORDER BY MNGITEM_CD, DSPORDER, MNGSTATUS_CD"

    ''' <summary>
    ''' 全管理状況
    ''' </summary>
    Public Function getMngItemMngStatusAllList(Optional ByVal db As clsDB = Nothing) As DataTable
        Return getTable(db, CST_SQL_SEL & CST_SQL_ORDER)
    End Function

    ''' <summary>
    ''' 管理物の管理状況
    ''' </summary>
    Public Function getMngItemMngStatusList(ByVal mngItemCd As String) As DataTable
        Return getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD " & CST_SQL_ORDER, "@MNGITEM_CD", mngItemCd)
    End Function

    ''' <summary>
    ''' 管理物・状況コードの 1 件（無ければ値の無いレコード）
    ''' </summary>
    Public Function getMngStatusOneRec(ByVal mngItemCd As String, ByVal mngStatusCd As String) As datLTM_MNGITEMMNGSTATUS_Kbn
        ' There is no ORDER BY because both key columns are filtered. If no row matches, toKbn
        ' supplies an empty record instead of Nothing.
        Return toKbn(getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND MNGSTATUS_CD = @MNGSTATUS_CD",
                              "@MNGITEM_CD", mngItemCd, "@MNGSTATUS_CD", mngStatusCd))
    End Function

    ''' <summary>
    ''' 管理物の、固定コード１がその区分の管理状況（表示順で最初の 1 件。無ければ値の無いレコード）
    ''' </summary>
    Public Function getMngItemKbn1(ByVal mngItemCd As String, ByVal fixedCd1 As clsConst.Enum_MngItemStat_Fix1) As datLTM_MNGITEMMNGSTATUS_Kbn
        ' The enum goes through CInt and then CStr, so a member with value 2 is sent as "2". ORDER
        ' BY puts the lowest DSPORDER first, and that first row is the one returned.
        Return toKbn(getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND FIXED_CD1 = @FIXED_CD1 " & CST_SQL_ORDER,
                              "@MNGITEM_CD", mngItemCd, "@FIXED_CD1", CStr(CInt(fixedCd1))))
    End Function

    ''' <summary>
    ''' 管理物の、固定コード３が fixedCd3 の管理状況（表示順で最初の 1 件。無ければ値の無いレコード）
    ''' </summary>
    Public Function getMngItemKbn3(ByVal mngItemCd As String, ByVal fixedCd3 As String) As datLTM_MNGITEMMNGSTATUS_Kbn
        ' fixedCd3 is passed as given, with no conversion to "" as the fixed-code queries in other
        ' classes do.
        Return toKbn(getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND FIXED_CD3 = @FIXED_CD3 " & CST_SQL_ORDER,
                              "@MNGITEM_CD", mngItemCd, "@FIXED_CD3", fixedCd3))
    End Function

    ''' <summary>
    ''' 1 行目のレコード。該当が無ければ値の無いレコード（MNGITEM_CD が Nothing）を返します。
    ''' </summary>
    Private Shared Function toKbn(ByVal tbl As DataTable) As datLTM_MNGITEMMNGSTATUS_Kbn
        ' toRec can yield Nothing for an empty table, which is why the check below exists.
        Dim rec As datLTM_MNGITEMMNGSTATUS_Kbn = CType(toRec(tbl, GetType(datLTM_MNGITEMMNGSTATUS_Kbn)), datLTM_MNGITEMMNGSTATUS_Kbn)
        ' Replacing Nothing with a fresh instance means these lookups never return Nothing.
        ' Callers must detect "not found" from the record's fields.
        If rec Is Nothing Then
            rec = New datLTM_MNGITEMMNGSTATUS_Kbn
        End If
        Return rec
    End Function

End Class
