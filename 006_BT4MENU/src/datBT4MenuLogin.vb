''' <summary>
''' Holds one user row, with a field for each column that sel4Usql selects: code, staff name, twenty
''' enable flags, detail flag, last login time, login flag and last password update date. The flags
''' are strings and the two Date fields are non-nullable.
''' </summary>
Public NotInheritable Class datBT4MenuLogin

    'ログインID
    Public USER_CD As String = Nothing
    'ユーザ名
    Public STAFF_NM As String = Nothing
    'データマーケティング
    Public ENABLED_FLG As String = Nothing
        ''' <summary>
        ''' ENABLED_FLG2 through ENABLED_FLG20 carry the same-named XTM_USER columns as strings, and
        ''' stay Nothing until they are assigned.
        ''' </summary>
        Public ENABLED_FLG2 As String = Nothing
        Public ENABLED_FLG3 As String = Nothing
        Public ENABLED_FLG4 As String = Nothing
        Public ENABLED_FLG5 As String = Nothing
        Public ENABLED_FLG6 As String = Nothing
        Public ENABLED_FLG7 As String = Nothing
        Public ENABLED_FLG8 As String = Nothing
        Public ENABLED_FLG9 As String = Nothing
        Public ENABLED_FLG10 As String = Nothing
        Public ENABLED_FLG11 As String = Nothing
        Public ENABLED_FLG12 As String = Nothing
        Public ENABLED_FLG13 As String = Nothing
        Public ENABLED_FLG14 As String = Nothing
        Public ENABLED_FLG15 As String = Nothing
        Public ENABLED_FLG16 As String = Nothing
        Public ENABLED_FLG17 As String = Nothing
        Public ENABLED_FLG18 As String = Nothing
        Public ENABLED_FLG19 As String = Nothing
        Public ENABLED_FLG20 As String = Nothing
    'ユーザ用メニューを使用する
    Public DETAIL_FLG As String = Nothing
    '最終ログイン時刻
    Public LASTLOGIN_DT As Date
    'ログイン中
    Public LOGIN_FLG As String = Nothing
    '最終パスワード更新日
    Public LASTPASSWDUPD_DT As Date

End Class
