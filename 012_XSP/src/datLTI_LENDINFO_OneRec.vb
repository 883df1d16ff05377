''' <summary>
''' 貸出情報（LTI_LENDINFO）の 1 行。日付は値が無ければ Date.MinValue です。
''' </summary>
Public Class datLTI_LENDINFO_OneRec
    Public PATIENT_NO As String = Nothing
    Public MNGITEM_CD As String = Nothing
    Public SERIAL_NO As Integer = 0
    Public LENDSERIAL_NO As Integer = 0
    Public SLIP_CD As String = Nothing
    Public LENDAIM_CD As String = Nothing
    Public LCT_CD As String = Nothing
    Public LCT_NM As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Date gives its default value, Date.MinValue. Test an empty date by
    ''' comparing with Date.MinValue, not with Nothing checks on a reference.
    ''' </summary>
    Public ISSUE_DT As Date = Nothing
    Public EXPECTBACK_DT As Date = Nothing
    Public URGEDBACK_DT As Date = Nothing
    Public BACK_DT As Date = Nothing
    Public BORROWER_CD As String = Nothing
    Public BORROWER_NM As String = Nothing
    Public TAKER_CD As String = Nothing
    Public TAKER_NM As String = Nothing
    Public LENDCLERK_CD As String = Nothing
    Public PERSONOFBACK_CD As String = Nothing
    Public PERSONOFBACK_NM As String = Nothing
    Public BACKCLERK_CD As String = Nothing
    Public REMARKS As String = Nothing
    Public LENDCMB1 As String = Nothing
    Public LENDCMB2 As String = Nothing
    Public LENDTEXT1 As String = Nothing
    Public LENDTEXT2 As String = Nothing
    Public LENDCHK1 As String = Nothing
    Public LENDCHK2 As String = Nothing

    ''' <summary>
    ''' 同じ値の新しいインスタンス
    ''' </summary>
    Public Function Copy() As datLTI_LENDINFO_OneRec
        ' copyRec creates a new instance through reflection and copies every public instance
        ' field, so a field added later is copied without changing this method. The copy is
        ' shallow, but every field here is a String, Integer or Date, so changing one record's
        ' field never changes the other's.
        Return CType(copyRec(Me), datLTI_LENDINFO_OneRec)
    End Function
End Class
