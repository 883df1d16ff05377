''' <summary>
''' 区分１マスタ（LTM_DIV1）の参照。一覧は管理物コード・表示順・区分コードの順です。
''' </summary>
Public Class clsLTM_DIV1

    ''' <summary>
    ''' The trailing space lets either a WHERE clause or CST_SQL_ORDER be appended directly.
    ''' </summary>
    Private Const CST_SQL_SEL As String = "SELECT MNGITEM_CD, DIV1_CD, DIV1_NM, DIV1_RNM, DSPORDER, FIXED_CD1 FROM LTM_DIV1 "
    ''' <summary>
    ''' Within each managed item, rows sort by display order, with the code breaking ties.
    ''' </summary>
    Private Const CST_SQL_ORDER As String = "ORDER BY MNGITEM_CD, DSPORDER, DIV1_CD"

    ''' <summary>
    ''' 全区分１
    ''' </summary>
    Public Function getDiv1ListAll(Optional ByVal db As clsDB = Nothing) As DataTable
        Return getTable(db, CST_SQL_SEL & CST_SQL_ORDER)
    End Function

    ''' <summary>
    ''' 管理物の区分１のうち、固定コード１が "1" のほかの区分（固定コード１の重複チェック）
    ''' </summary>
    Public Function getLTM_DIV1_FIXED_CD1(ByVal mngItemCd As String, ByVal divCd As String) As DataTable
        ' The division being edited is excluded so it does not match itself; a Nothing divCd
        ' becomes an empty string, so a new entry is compared against every division. Any returned
        ' row means another division already has FIXED_CD1 "1".
        Return getTable(Nothing, CST_SQL_SEL & "WHERE MNGITEM_CD = @MNGITEM_CD AND FIXED_CD1 = @FIXED_CD1 AND DIV1_CD <> @DIV1_CD " & CST_SQL_ORDER,
                        "@MNGITEM_CD", mngItemCd, "@FIXED_CD1", "1", "@DIV1_CD", If(divCd, String.Empty))
    End Function

End Class
