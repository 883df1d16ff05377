''' <summary>
''' 病院名マスタ（XTM_HSPNAME）の 1 行
''' </summary>
Public Class datHspName_OneRec
    '病院名
    Public HSP_NM As String = Nothing
    '部署名
    Public DPM_NM As String = Nothing
End Class
