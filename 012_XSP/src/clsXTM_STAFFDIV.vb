''' <summary>
''' 職員区分マスタ（XTM_STAFFDIV）の参照。
''' </summary>
Public Class clsXTM_STAFFDIV

    ''' <summary>
    ''' 全職員区分（表示順・区分コードの順）
    ''' </summary>
    Public Function getAllStaffDiv() As DataTable
        ' The division code breaks ties between equal DSPORDER values.
        Return getTable(Nothing, "SELECT STAFFDIV_CD, STAFFDIV_NM, STAFFDIV_RNM, DSPORDER FROM XTM_STAFFDIV ORDER BY DSPORDER, STAFFDIV_CD")
    End Function

End Class
