Option Strict Off
Option Explicit On


''' <summary>
''' 貸出履歴情報(LTI_LENDINFO)更新・チェック用データクラス（返却日用）
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class datPRINELIN010F060_LendInfo_BackDt_Find
    ''' <summary>
    ''' Fields match the four columns sqlPRINELIN010F050_LendInfo_BackDt_Find selects.
    ''' </summary>
    Public PATIENT_NO As String = Nothing
    Public MNGITEM_CD As String = Nothing
    Public SERIAL_NO As Integer = Nothing
    Public LENDSERIAL_NO As Integer = Nothing
End Class
