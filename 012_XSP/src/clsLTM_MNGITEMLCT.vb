''' <summary>
''' 管理物所在場所マスタ（LTM_MNGITEMLCT）の参照。
''' </summary>
Public Class clsLTM_MNGITEMLCT

    ''' <summary>
    ''' 全所在場所（表示順・場所コードの順）
    ''' </summary>
    Public Function getAll_MngLct() As DataTable
        ' Unlike the keep-location table, no MNGITEM_CD is selected, so this list is one flat
        ' list, not grouped by item.
        Return getTable(Nothing, "SELECT LCT_CD, LCT_NM, LCT_RNM, DSPORDER FROM LTM_MNGITEMLCT ORDER BY DSPORDER, LCT_CD")
    End Function

End Class
