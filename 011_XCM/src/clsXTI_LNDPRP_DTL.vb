''' <summary>
''' 貸出準備明細の区分値。
''' </summary>
Public Class clsXTI_LNDPRP_DTL

    ''' <summary>
    ''' 貸出組合せの種類（LENDCMB1～4）
    ''' </summary>
    Public Enum Enum_KIND
        KIND1 = 1
        KIND2 = 2
        KIND3 = 3
        KIND4 = 4
    End Enum

    ''' <summary>
    ''' 削除フラグ（DEL_FLG）
    ''' </summary>
    Public Enum Enum_DEL_FLAG
        DEL_FLG_0 = 0   '未削除
    End Enum

End Class
