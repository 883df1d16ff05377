''' <summary>
''' グリッドの表示列の設定（XTM_ITMSEL_LIST）の 1 列分
''' </summary>
Public Class datXTM_ITMSEL_LIST
    '列の Name
    Public COLUMN_NM As String = Nothing
    '見出し
    Public HEADER_TEXT As String = Nothing
    '表示順（DisplayIndex）
    Public DSPORDER As Integer = 0
    '表示の有無（1 = 表示、0 = 非表示）
    Public DSP_FLG As Integer = 0
End Class
