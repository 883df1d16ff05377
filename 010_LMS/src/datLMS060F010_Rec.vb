''' <summary>
''' Its fields match the LTM_MNGITEMLCT columns that sqlLMS060F010 selects.
''' </summary>
Public NotInheritable Class datLMS060F010_Rec
    Public LCT_CD As String
    Public LCT_NM As String
    Public LCT_RNM As String
    Public DSPORDER As Integer
End Class
