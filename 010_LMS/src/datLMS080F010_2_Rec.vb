''' <summary>
''' Its fields match the LTM_DIV2 columns that sqlLMS080F010.sqlSel4Upd_PKey2 selects.
''' </summary>
Public NotInheritable Class datLMS080F010_2_Rec
    Public MNGITEM_CD As String
    Public DIV2_CD As String
    Public DIV2_NM As String
    Public DIV2_RNM As String
    Public DSPORDER As Integer
    Public FIXED_CD1 As String
End Class
