''' <summary>
''' Hold a row count starting at zero, and an integer table code (Nothing gives 0) paired with SQL
''' text.
''' </summary>
Public NotInheritable Class datLSR010F010_COUNT
    Public RCOUNT As Integer = 0
End Class

Public NotInheritable Class datLSR010F010_SEARCH_CNT_INFO
    Public TABLE_CD As Integer = Nothing
    Public SQL_SNT As String = Nothing
End Class
