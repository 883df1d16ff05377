''' <summary>
''' Holds one HSP_NM string, matching the single column returned by selLicHspName.
''' </summary>
Public NotInheritable Class datBT4MenuLicHspName
    '設定施設名
    Public HSP_NM As String = Nothing
End Class
