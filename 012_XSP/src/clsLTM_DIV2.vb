''' <summary>
''' 区分２マスタ（LTM_DIV2）の参照。一覧は管理物コード・表示順・区分コードの順です。
''' </summary>
Public Class clsLTM_DIV2

    ''' <summary>
    ''' Select list shared by both queries, so every result has the same six columns. It ends in a
    ''' space so a WHERE clause or CST_SQL_ORDER can be appended directly.
    ''' </summary>
    Private Const CST_SQL_SEL As String = "SELECT MNGITEM_CD, DIV2_CD, DIV2_NM, DIV2_RNM, DSPORDER, FIXED_CD1 FROM LTM_DIV2 "
    Private Const CST_SQL_ORDER As String = "ORDER BY MNGITEM_CD, DSPORDER, DIV2_CD"

    ''' <summary>
    ''' 全区分２
    ''' </summary>
    Public Function getDiv2ListAll(Optional ByVal db As clsDB = Nothing) As DataTable
        Return getTable(db, CST_SQL_SEL & CST_SQL_ORDER)
    End Function

    ''' <summary>
    ''' 管理物の区分２のうち、固定コード１が "1" のほかの区分（固定コード１の重複チェック）
    ''' </summary>
    Public Function getLTM_DIV2_FIXED_CD1(ByVal mngItemCd As String, ByVal divCd As String) As DataTable
        ' A Nothing divCd is sent as an empty string, because a <> test against NULL would drop
        ' every row. With "", a code not yet saved still sees every row of the item whose
        ' FIXED_CD1 is "1".
        Return getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND FIXED_CD1 = @FIXED_CD1 AND DIV2_CD <> @DIV2_CD " & CST_SQL_ORDER,
                        "@MNGITEM_CD", mngItemCd, "@FIXED_CD1", "1", "@DIV2_CD", If(divCd, String.Empty))
    End Function

End Class
