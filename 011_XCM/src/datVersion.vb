''' <summary>
''' バージョン管理（XTM_VERSION）の1行。
''' </summary>
Public Class datVersion

    'ID
    Public ID As String = Nothing
    'メジャーバージョン
    Public MEG_VER As Integer = 0
    'マイナーバージョン
    Public MIN_VER As Integer = 0
    'リビジョン
    Public REV_VER As Integer = 0
    'ビルド
    Public BLD_VER As Integer = 0
    '備考
    Public REMARKS As String = Nothing

End Class
