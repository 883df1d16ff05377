''' <summary>
''' 患者基本情報（XTI_BASICINFO）の登録用レコード（医事システム連携で作成）。
''' </summary>
Public Class datXTI_BASICINFO_InsRec

    '患者番号
    Public PATIENT_NO As String = Nothing
    '氏名
    Public PATIENT_NM As String = Nothing
    '氏名フリガナ
    Public PATIENT_KNM As String = Nothing
    '旧氏名１
    Public PREVIOUS1_NM As String = Nothing
    '旧氏名１フリガナ
    Public PREVIOUS1_KNM As String = Nothing
    '性別コード
    Public GENDER_CD As String = Nothing
    '生年月日
    Public BIRTH_DT As Date = Nothing

End Class
