''' <summary>
''' 貸出自由項目マスタ（LTM_LENDFREEITEM）の 1 行
''' </summary>
Public Class datLTM_LENDFREEITEMOneRec
    ''' <summary>
    ''' Each of the six free items (combo 1 and 2, text 1 and 2, check 1 and 2) has a full title
    ''' (_NM) and a short title (_RNM). These match the LENDCMB, LENDTEXT and LENDCHK fields of the
    ''' lend record.
    ''' </summary>
    Public LENDCMB1TITLE_NM As String = Nothing
    Public LENDCMB1TITLE_RNM As String = Nothing
    Public LENDCMB2TITLE_NM As String = Nothing
    Public LENDCMB2TITLE_RNM As String = Nothing
    Public LENDTEXT1TITLE_NM As String = Nothing
    Public LENDTEXT1TITLE_RNM As String = Nothing
    Public LENDTEXT2TITLE_NM As String = Nothing
    Public LENDTEXT2TITLE_RNM As String = Nothing
    Public LENDCHK1TITLE_NM As String = Nothing
    Public LENDCHK1TITLE_RNM As String = Nothing
    Public LENDCHK2TITLE_NM As String = Nothing
    Public LENDCHK2TITLE_RNM As String = Nothing
End Class
