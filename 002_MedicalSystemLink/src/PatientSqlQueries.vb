Option Strict On
Option Explicit On
'''<summary>
'''<para>患者基本情報取得　SQL定数ファイル</para>
'''<para>作成情報：2014/09/25</para>
'''<para>更新情報：</para>
'''</summary>
Public NotInheritable Class PatientSqlQueries

#Region "カラム定数"

    '患者番号
    Public Const itmTK01_KANJYA_NO As String = "TK01_KANJYA_NO"
    '患者カナ
    Public Const itmTK01_KANA_NAME As String = "TK01_KANA_NAME"
    '患者氏名
    Public Const itmTK01_NAME As String = "TK01_NAME"
    '性別
    Public Const itmTK01_SEIBETSU As String = "TK01_SEIBETSU"
    '生年月日
    Public Const itmTK01_BIRTH As String = "TK01_BIRTH"
    '患者旧カナ
    Public Const itmTK01_OLD_KANA_NAME As String = "TK01_OLD_KANA_NAME"
    '患者旧氏名
    Public Const itmTK01_OLD_NAME As String = "TK01_OLD_NAME"

#End Region

#Region "パラメータ定数"

    '患者番号
    Public Const prmTK01_KANJYA_NO As String = "@TK01_KANJYA_NO"
    '患者カナ
    Public Const prmTK01_KANA_NAME As String = "@TK01_KANA_NAME"
    '患者氏名
    Public Const prmTK01_NAME As String = "@TK01_NAME"
    '性別
    Public Const prmTK01_SEIBETSU As String = "@TK01_SEIBETSU"
    '生年月日
    Public Const prmTK01_BIRTH As String = "@TK01_BIRTH"
    '患者旧カナ
    Public Const prmTK01_OLD_KANA_NAME As String = "@TK01_OLD_KANA_NAME"
    '患者旧氏名
    Public Const prmTK01_OLD_NAME As String = "@TK01_OLD_NAME"


#End Region

    ''' <summary>患者情報を取得します</summary>
    Public Const sqlSelKanjya As String = _
        "SELECT " & _
            "TK01_KANJYA_NO" & _
            ", TK01_KANA_NAME" & _
            ", TK01_NAME" & _
            ", TK01_SEIBETSU" & _
            ", TK01_BIRTH" & _
            ", TK01_OLD_KANA_NAME" & _
            ", TK01_OLD_NAME" & _
        " FROM TK01_KANJYA" & _
        " WHERE TK01_KANJYA_NO = ?"


End Class
