''' <summary>
''' 区分マスタの区分値。
''' </summary>
Public Class clsLTM_DIV

    ''' <summary>
    ''' 区分（1=区分１、2=区分２）
    ''' </summary>
    Public Enum Enum_DIVTEXT_FLG
        DIV_1 = 1
        DIV_2 = 2
    End Enum

End Class
