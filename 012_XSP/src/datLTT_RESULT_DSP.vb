''' <summary>
''' 検索結果の表示情報（LTT_RESULT_DSP）の 1 行
''' </summary>
Public Class datLTT_RESULT_DSP
    Public USER_CD As String = Nothing
    Public SEARCH_NO As Integer = 0
    '検索の開始・終了日時
    Public START_DT As Date = Nothing
    ''' <summary>
    ''' As with START_DT, assigning Nothing to a Date stores Date.MinValue, not null, so an unset
    ''' time looks the same as MinValue.
    ''' </summary>
    Public END_DT As Date = Nothing
    '件数
    Public PATIENT_NUM As Integer = 0
    Public MNGITEM_NUM As Integer = 0
    Public LEND_NUM As Integer = 0
    '患者・管理物の条件だけの検索なら 1
    Public PATIENT_FLG As Integer = 0
    Public MNGITEM_FLG As Integer = 0
End Class
