''' <summary>
''' 管理物の明細一括作成マスタ（LTM_MNGITEM_DEFINITION）の参照。
''' </summary>
Public Class clsLTM_MNGITEM_DEFINITION

    '使用者コード
    Private pUserId As String = Nothing

    ''' <summary>
    ''' The user code is kept for the life of the instance.
    ''' </summary>
    Public Sub New(ByVal userId As String)
        pUserId = userId
    End Sub

    ''' <summary>
    ''' 管理物コードの定義（0 件または 1 件）
    ''' </summary>
    Public Function getMNGITEM_DEFINITION_ALL(ByVal db As clsDB, ByVal mngItemCd As String) As DataTable
        ' SELECT * returns the table's columns in their defined order, so callers should read them
        ' by name.
        Return getTable(db, "SELECT * FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD = @MNGITEM_CD", "@MNGITEM_CD", mngItemCd)
    End Function

End Class
