''' <summary>
''' Its fields match the LTM_DIV1 columns that sqlLMS080F010.sqlSel4Upd_PKey selects.
''' </summary>
Public NotInheritable Class datLMS080F010_Rec
    Public MNGITEM_CD As String
    Public DIV1_CD As String
    Public DIV1_NM As String
    Public DIV1_RNM As String
    Public DSPORDER As Integer
    Public FIXED_CD1 As String
End Class
