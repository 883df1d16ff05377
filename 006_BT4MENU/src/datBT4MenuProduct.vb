''' <summary>
''' One row of selProduct; the field names match its column list one to one.
''' </summary>
Public NotInheritable Class datBT4MenuProduct

    'プロダクトID
    Public PRD_NO As Integer = 0
    'アクティベーション数
    Public REQ_ACTIVATION As Integer = 0
    'ライセンス発行数
    Public LIC_NUM As Integer = 0
    'HASH_CD
    Public HASH_CD As String = Nothing
    'ライセンス期間 開始日付
    Public PRD_START_DT As New Date
    'ライセンス期間 終了日付
    Public PRD_END_DT As New Date

End Class
