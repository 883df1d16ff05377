''' <summary>
''' Holds an LTM_MNGITEM code and its two title columns, which sqlSel_All uses for DIV_CD 1 and 2.
''' </summary>
Public NotInheritable Class datLMS070F010_getDivCode_MngItemRec
    Public MNGITEM_CD As String
    Public MNGITEMCMB1TITLE As String
    Public MNGITEMCMB2TITLE As String
End Class
