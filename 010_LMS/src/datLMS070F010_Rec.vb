''' <summary>
''' Its fields match the LTM_LENDCMB columns that sqlLMS070F010.sqlSel4Upd selects by its three
''' codes.
''' </summary>
Public NotInheritable Class datLMS070F010_Rec
    Public MNGITEM_CD As String
    Public DIV_CD As String
    Public CMB_CD As String
    Public CMBCNT_NM As String
    Public CMBCNT_RNM As String
    Public DSPORDER As Integer
End Class
