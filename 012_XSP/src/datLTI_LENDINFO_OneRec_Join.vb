''' <summary>
''' 返却されていない貸出の名称付きの 1 行（clsLTI_LENDINFO.getLend_BackDtNull_Join）。日付は値が無ければ Date.MinValue です。
''' </summary>
Public Class datLTI_LENDINFO_OneRec_Join
    ''' <summary>
    ''' The _NM fields sit next to their code fields (LENDAIM_NM after LENDAIM_CD, CMBCNT_NM1 after
    ''' LENDCMB1). Code and name are separate values, so changing one never updates the other.
    ''' </summary>
    Public SLIP_CD As String = Nothing
    Public LENDAIM_CD As String = Nothing
    Public LENDAIM_NM As String = Nothing
    Public LCT_CD As String = Nothing
    Public LCT_NM As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Date gives Date.MinValue, so an unset ISSUE_DT or EXPECTBACK_DT reads
    ''' as Date.MinValue.
    ''' </summary>
    Public ISSUE_DT As Date = Nothing
    Public EXPECTBACK_DT As Date = Nothing
    Public BORROWER_CD As String = Nothing
    Public BORROWER_NM As String = Nothing
    Public TAKER_CD As String = Nothing
    Public TAKER_NM As String = Nothing
    Public LENDCLERK_CD As String = Nothing
    Public LENDCLERK_NM As String = Nothing
    Public LENDCMB1 As String = Nothing
    Public CMBCNT_NM1 As String = Nothing
    Public LENDCMB2 As String = Nothing
    Public CMBCNT_NM2 As String = Nothing
    Public LENDTEXT1 As String = Nothing
    Public LENDTEXT2 As String = Nothing
    Public LENDCHK1 As String = Nothing
    Public LENDCHK2 As String = Nothing
    Public REMARKS As String = Nothing
End Class
