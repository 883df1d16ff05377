''' <summary>
''' 職員マスタ（XTM_STAFF）の参照。一覧は職員区分（XTM_STAFFDIV）の名称付きで、表示順・職員コードの順です。
''' </summary>
Public Class clsXTM_STAFF

    ''' <summary>
    ''' 医師の職員区分コード
    ''' </summary>
    Public Const CST_STAFFDIV_DOCTOR As String = "01"

    ''' <summary>
    ''' LEFT JOIN keeps staff whose division code has no XTM_STAFFDIV row, with NULL division
    ''' columns. The trailing space lets a WHERE or the ORDER BY be appended directly.
    ''' </summary>
    Private Const CST_SQL_SEL As String =
        "SELECT S.STAFF_CD, S.STAFF_NM, S.STAFFDIV_CD, D.STAFFDIV_NM, D.STAFFDIV_RNM, S.DSPORDER, D.DSPORDER AS STAFFDIV_DSPORDER " &
        "FROM XTM_STAFF S LEFT JOIN XTM_STAFFDIV D ON S.STAFFDIV_CD = D.STAFFDIV_CD "
    Private Const CST_SQL_ORDER As String = "ORDER BY S.DSPORDER, S.STAFF_CD"

    ''' <summary>
    ''' 全職員
    ''' </summary>
    Public Function getALL_Staff() As DataTable
        Return getTable(Nothing, CST_SQL_SEL & CST_SQL_ORDER)
    End Function

    ''' <summary>
    ''' 医師（職員区分が医師の職員）
    ''' </summary>
    Public Function getDoctorList() As DataTable
        ' The WHERE goes between the base select and the ORDER BY, with the doctor code bound as a
        ' parameter.
        Return getTable(Nothing, CST_SQL_SEL & "WHERE S.STAFFDIV_CD = @STAFFDIV_CD " & CST_SQL_ORDER, "@STAFFDIV_CD", CST_STAFFDIV_DOCTOR)
    End Function

End Class
