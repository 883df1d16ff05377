''' <summary>
''' 性別マスタ（XTM_GENDER）の 1 行
''' </summary>
Public Class datXTM_GENDER_OneRec
    '性別コード
    Public GENDER_CD As String = Nothing
    '性別名称
    Public GENDER_NM As String = Nothing
End Class
