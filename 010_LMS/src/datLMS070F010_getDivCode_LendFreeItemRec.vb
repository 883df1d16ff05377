''' <summary>
''' Holds the two LENDCMB title columns of LTM_LENDFREEITEM, which sqlSel_All uses for DIV_CD 3 and
''' 4.
''' </summary>
Public NotInheritable Class datLMS070F010_getDivCode_LendFreeItemRec
    Public LENDCMB1TITLE_NM As String
    Public LENDCMB2TITLE_NM As String
End Class
