''' <summary>
''' Its fields match the LTM_LENDAIM columns that sqlLMS050F010 selects.
''' </summary>
Public NotInheritable Class datLMS050F010_Rec
    Public LENDAIM_CD As String
    Public LENDAIM_NM As String
    Public LENDAIM_RNM As String
    Public LENDDAYS As Integer
    Public DSPORDER As Integer
End Class
