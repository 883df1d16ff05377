''' <summary>
''' 管理物情報の区分の入力方法（LTM_MNGITEM.DIV1TEXT_FLG・DIV2TEXT_FLG）
''' </summary>
Public Class datLTI_MNGINFO

    ''' <summary>
    ''' 区分の入力方法のうち、コードをそのまま表示するもの（テキスト入力・日付入力）
    ''' </summary>
    Public Enum Enum_FLG
        コード = 1
        使用しない = 2
    End Enum

End Class
