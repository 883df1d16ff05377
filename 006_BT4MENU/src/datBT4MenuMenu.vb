''' <summary>
''' Holds one menu entry as public fields; the integer fields default to 0 and the string fields to
''' Nothing.
''' </summary>
Public NotInheritable Class datBT4MenuMenu

    'FNC_NO
    Public FNC_NO As Integer = 0
    'FNC_CD
    Public FNC_CD As String = Nothing
    'FNC_NM
    Public FNC_NM As String = Nothing
    'PRD_NO
    Public PRD_NO As Integer = 0
    'PRD_NM
    Public PRD_NM As String = Nothing
    'DLL_CD
    Public DLL_CD As String = Nothing
    'ICON_ID
    Public ICON_ID As Integer = 0
    'HASH_CD
    Public HASH_CD As String = Nothing
    'HOST_NM
    Public HOST_NM As String = Nothing
    'REQ_ACTIVATION
    Public REQ_ACTIVATION As Integer = 0

End Class
