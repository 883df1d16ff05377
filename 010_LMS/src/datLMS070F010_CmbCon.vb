''' <summary>
''' Groups a MNGITEM_CD and a DIV_CD with the title columns of LTM_MNGITEM and LTM_LENDFREEITEM that
''' sqlLMS070F010 queries.
''' </summary>
Public NotInheritable Class datLMS070F010_CmbCon
    Public MNGITEM_CD As String
    Public DIV_CD As String
    Public MNGITEM_NM As String
    Public MNGITEMCMB1TITLE As String
    Public MNGITEMCMB2TITLE As String
    Public LENDCMB1TITLE_NM As String
    Public LENDCMB2TITLE_NM As String
End Class
