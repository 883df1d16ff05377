''' <summary>
''' Holds HSP_NM, the single column that selHspName returns.
''' </summary>
Public NotInheritable Class datXTM_HSPNAME_hspname

    '医療機関名
    Public HSP_NM As String = Nothing

End Class
