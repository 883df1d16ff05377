''' <summary>
''' Holds the LASTPASSWDUPD_DT value that selUserPass returns, starting at the default Date value.
''' </summary>
Public NotInheritable Class datBT4MenuUserPass
    '最終パスワード更新日
    Public LASTPASSWDUPD_DT As Date = New Date
End Class
