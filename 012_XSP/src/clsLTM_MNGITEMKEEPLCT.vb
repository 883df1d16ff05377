''' <summary>
''' 管理物保管場所マスタ（LTM_MNGITEMKEEPLCT）の参照。一覧は管理物コード・表示順・保管場所コードの順です。
''' </summary>
Public Class clsLTM_MNGITEMKEEPLCT

    ''' <summary>
    ''' Select list shared by every query here, including both fixed-code columns. The trailing
    ''' space lets a WHERE clause or ORDER BY be appended.
    ''' </summary>
    Private Const CST_SQL_SEL As String = "SELECT MNGITEM_CD, KEEPLCT_CD, KEEPLCT_NM, KEEPLCT_RNM, DSPORDER, FIXED_CD1, FIXED_CD2 FROM LTM_MNGITEMKEEPLCT "
    Private Const CST_SQL_ORDER As String = "ORDER BY MNGITEM_CD, DSPORDER, KEEPLCT_CD"

    ''' <summary>
    ''' 全保管場所
    ''' </summary>
    Public Function getMngKeepLctListAll(Optional ByVal db As clsDB = Nothing) As DataTable
        Return getTable(db, CST_SQL_SEL & CST_SQL_ORDER)
    End Function

    ''' <summary>
    ''' 管理物の保管場所
    ''' </summary>
    Public Function getMngKeepLctList(ByVal mngItemCd As String) As DataTable
        ' Only rows of one item are returned, ordered by display order and then location code.
        Return getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD " & CST_SQL_ORDER, "@MNGITEM_CD", mngItemCd)
    End Function

    ''' <summary>
    ''' 管理物の保管場所のうち、固定コード１が "1" のほかの保管場所（固定コード１の重複チェック）
    ''' </summary>
    Public Function getLTM_MNGITEMKEEPLCT_FIXED_CD1(ByVal mngItemCd As String, ByVal keepLctCd As String) As DataTable
        ' A Nothing keepLctCd becomes "" so the <> test keeps every row flagged "1" for the item.
        ' Without it, comparing with NULL would return nothing, and a duplicate would pass unseen.
        Return getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND FIXED_CD1 = @FIXED_CD1 AND KEEPLCT_CD <> @KEEPLCT_CD " & CST_SQL_ORDER,
                        "@MNGITEM_CD", mngItemCd, "@FIXED_CD1", "1", "@KEEPLCT_CD", If(keepLctCd, String.Empty))
    End Function

    ''' <summary>
    ''' 管理物の保管場所のうち、固定コード２が fixedCd2 のもの
    ''' </summary>
    Public Function getLTM_MNGITEMKEEPLCT_FIXED_CD2(ByVal mngItemCd As String, ByVal fixedCd2 As String) As DataTable
        ' A Nothing fixedCd2 is sent as "", so it matches rows holding empty text, not rows whose
        ' FIXED_CD2 is NULL.
        Return getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND FIXED_CD2 = @FIXED_CD2 " & CST_SQL_ORDER,
                        "@MNGITEM_CD", mngItemCd, "@FIXED_CD2", If(fixedCd2, String.Empty))
    End Function

    ''' <summary>
    ''' 管理物の保管場所のうち、固定コード２が fixedCd2 のほかの保管場所（固定コード２の重複チェック）
    ''' </summary>
    Public Function getLTM_MNGITEMKEEPLCT_FIXED_CD2(ByVal mngItemCd As String, ByVal keepLctCd As String, ByVal fixedCd2 As String) As DataTable
        ' Example: with keepLctCd "01" and fixedCd2 "2", the query returns the item's other
        ' locations whose FIXED_CD2 is "2", excluding "01". Both codes are coalesced to "" as in
        ' the two-argument overload.
        Return getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND FIXED_CD2 = @FIXED_CD2 AND KEEPLCT_CD <> @KEEPLCT_CD " & CST_SQL_ORDER,
                        "@MNGITEM_CD", mngItemCd, "@FIXED_CD2", If(fixedCd2, String.Empty), "@KEEPLCT_CD", If(keepLctCd, String.Empty))
    End Function

End Class
