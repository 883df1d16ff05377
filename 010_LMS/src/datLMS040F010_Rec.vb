''' <summary>
''' Carries one location entry (code, name, short name) under a management item code, plus a display
''' order and two fixed codes, as plain public fields.
''' </summary>
Public NotInheritable Class datLMS040F010_Rec
    Public MNGITEM_CD As String                     '管理項目コード.
    Public KEEPLCT_CD As String                     '保管場所コード
    Public KEEPLCT_NM As String                     '保管場所名称
    Public KEEPLCT_RNM As String                    '略称
    Public DSPORDER As Integer
    Public FIXED_CD1 As String
    Public FIXED_CD2 As String
End Class
