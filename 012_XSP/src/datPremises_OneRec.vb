''' <summary>
''' 帳票の見出しコメント（XTM_PREMISES）の 1 行
''' </summary>
Public Class datPremises_OneRec
    ''' <summary>
    ''' The field names equal the COMMENT_ fields of datHeader, so a premises row maps onto a header
    ''' field by field.
    ''' </summary>
    Public COMMENT_TOP As String = Nothing
    Public COMMENT_LEFT As String = Nothing
    Public COMMENT_RIGHT As String = Nothing
    Public COMMENT1 As String = Nothing
    Public COMMENT2 As String = Nothing
End Class
