Option Strict Off
Option Explicit On

''' <summary>
''' 管理項目情報(分冊)取得・更新・作成用データクラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class datPRINELIN010F060_BunsatuGrp
    '取得値
    '管理情報連番
    Public SERIAL_NO As Integer = Nothing
End Class
