''' <summary>
''' Carries one record as public fields with no logic; its PATIENT_NO, MNGITEM_CD and SERIAL_NO
''' match the leading fields of datPRINELIN010F010_LENDINFO. When left unset, the four Integer check
''' fields start at 0 and every Date field starts at Date.MinValue rather than Nothing.
''' </summary>
Public NotInheritable Class datPRINELIN010F010_MNGITEMINFO

    Public PATIENT_NO As String
    Public MNGITEM_CD As String
    Public SERIAL_NO As Integer
    Public BYOREKI_NO As String
    Public DIV1_CD As String
    Public DIV2_CD As String
    Public FIRSTRECEIVING_DT As Date
    Public LASTRECEIVING_DT As Date
    Public RECIPIENT_CD As String
    Public KEEPLCT_CD As String
    Public MNGSTATUS_CD As String
    Public REMARKS As String
    Public DATE1 As Date
    Public DATE2 As Date
    Public DOCTOR_CD As String
    Public MNGITEMCMB1 As String
    Public MNGITEMCMB2 As String
    Public MNGITEMTEXT1 As String
    Public MNGITEMTEXT2 As String
    Public MNGITEMCHK1 As Integer
    Public MNGITEMCHK2 As Integer
    Public MNGITEMCHK3 As Integer
    Public MNGITEMCHK4 As Integer
    Public VOLUMEKEY As String
    Public LASTUPDUSER_CD As String
    Public LASTUPD_DT As Date


End Class
