''' <summary>
''' Holds shared constants only and cannot be inherited.
''' </summary>
Public NotInheritable Class clsPRINELIN010_Const

    ''' <summary>
    ''' 管理品目マスタ：又貸し
    ''' </summary>
    ''' <remarks></remarks>
    Public Const g_CST_SUBLETTING_TITLE As String = "又貸し"

End Class
