''' <summary>
''' Holds the twelve LTM_LENDFREEITEM title columns, an NM and an RNM value for each of the two CMB,
''' two TEXT and two CHK entries, matching the parameters of sqlLMS100F010.
''' </summary>
Public NotInheritable Class datLMS100F010_Rec

    Public LENDCMB1TITLE_NM As String
    Public LENDCMB1TITLE_RNM As String
    Public LENDCMB2TITLE_NM As String
    Public LENDCMB2TITLE_RNM As String
    Public LENDTEXT1TITLE_NM As String
    Public LENDTEXT1TITLE_RNM As String
    Public LENDTEXT2TITLE_NM As String
    Public LENDTEXT2TITLE_RNM As String
    Public LENDCHK1TITLE_NM As String
    Public LENDCHK1TITLE_RNM As String
    Public LENDCHK2TITLE_NM As String
    Public LENDCHK2TITLE_RNM As String

End Class
