''' <summary>
''' 患者基本情報（XTI_BASICINFO）の1行（clsXTI_BASICINFO.getPatientOneRec）。
''' </summary>
Public Class datXTI_BASICINFO_OneRec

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
    '旧氏名２
    Public PREVIOUS2_NM As String = Nothing
    '旧氏名２フリガナ
    Public PREVIOUS2_KNM As String = Nothing
    '性別コード
    Public GENDER_CD As String = Nothing
    '生年月日
    Public BIRTH_DT As Date = Nothing
    '初回来院日
    Public FIRSTHSPVST_DT As Date = Nothing
    '最終来院日
    Public LASTHSPVST_DT As Date = Nothing
    '最終退院日
    Public LASTLEFTHSP_DT As Date = Nothing
    'コメント
    Public REMARKS As String = Nothing

    ''' <summary>
    ''' 同じ値の新しいインスタンス
    ''' </summary>
    Public Function Copy() As datXTI_BASICINFO_OneRec
        Return CType(Me.MemberwiseClone(), datXTI_BASICINFO_OneRec)
    End Function

End Class
