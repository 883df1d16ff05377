''' <summary>
''' 貸出目的マスタ（LTM_LENDAIM）の参照。
''' </summary>
Public Class clsLTM_LENDAIM

    ''' <summary>
    ''' 全貸出目的（表示順・貸出目的コードの順。LENDDAYS は貸出日数）
    ''' </summary>
    Public Function getLendAimList() As DataTable
        ' The whole table is read unfiltered; rows with the same DSPORDER fall back to LENDAIM_CD
        ' for a fixed sequence.
        Return getTable(Nothing, "SELECT LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, LENDDAYS, DSPORDER FROM LTM_LENDAIM ORDER BY DSPORDER, LENDAIM_CD")
    End Function

End Class
