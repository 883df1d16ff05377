''' <summary>
''' Carries one record as public fields with no logic; it shares PATIENT_NO, MNGITEM_CD and
''' SERIAL_NO with datPRINELIN010F010_MNGITEMINFO and adds LENDSERIAL_NO. Because Date is a value
''' type, an unfilled date such as BACK_DT or URGEDBACK_DT reads as Date.MinValue rather than
''' Nothing, so an absent date can only be told apart by comparing it with Date.MinValue.
''' </summary>
Public NotInheritable Class datPRINELIN010F010_LENDINFO

    Public PATIENT_NO As String
    Public MNGITEM_CD As String
    Public SERIAL_NO As Integer
    Public LENDSERIAL_NO As Integer
    Public SLIP_CD As String
    Public LENDAIM_CD As String
    Public LCT_CD As String
    Public LCT_NM As String
    Public ISSUE_DT As Date
    Public EXPECTBACK_DT As Date
    Public URGEDBACK_DT As Date
    Public BACK_DT As Date
    Public BORROWER_CD As String
    Public BORROWER_NM As String
    Public TAKER_CD As String
    Public TAKER_NM As String
    Public LENDCLERK_CD As String
    Public PERSONOFBACK_CD As String
    Public BACKCLERK_CD As String
    Public REMARKS As String
    Public LENDCMB1 As String
    Public LENDCMB2 As String
    Public LENDTEXT1 As String
    Public LENDTEXT2 As String
    Public LENDCHK1 As Integer
    Public LENDCHK2 As Integer
    Public LASTUPDUSER_CD As String
    Public LASTUPD_DT As Date


End Class
