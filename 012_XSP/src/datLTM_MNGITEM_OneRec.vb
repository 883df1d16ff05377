''' <summary>
''' 管理物マスタ（LTM_MNGITEM）の 1 行。フラグ列は文字列です（-1 = オン）。
''' </summary>
Public Class datLTM_MNGITEM_OneRec
    Public MNGITEM_CD As String = Nothing
    Public MNGITEM_NM As String = Nothing
    Public MNGITEM_RNM As String = Nothing
    Public MNGITEM_COPY_CD As String = Nothing
    ''' <summary>
    ''' DSPORDER is an Integer, so a NULL column read through modXSPDb.toRec leaves it at 0, which
    ''' cannot be told apart from a real order of 0.
    ''' </summary>
    Public DSPORDER As Integer = 0
    Public FIXED_CD1 As String = Nothing
    ''' <summary>
    ''' Unlike the status and join records, the colour parts here are Integer. A missing colour
    ''' therefore reads as 0, 0, 0 rather than Nothing.
    ''' </summary>
    Public COLOR_CD_R As Integer = 0
    Public COLOR_CD_G As Integer = 0
    Public COLOR_CD_B As Integer = 0
    '病歴番号
    Public BYOREKITITLE As String = Nothing
    Public BYOREKITITLE_RNM As String = Nothing
    ''' <summary>
    ''' Flags are strings, so a test for "on" must compare text with "-1", not a number or Boolean.
    ''' </summary>
    Public BYOREKINONEED_FLG As String = Nothing
    '区分１・２
    Public DIV1TITLE As String = Nothing
    Public DIV1TITLE_RNM As String = Nothing
    ''' <summary>
    ''' DIV1TEXT_FLG and DIV2TEXT_FLG are strings. Comparing them with the numeric values of
    ''' datLTI_MNGINFO.Enum_FLG needs an explicit conversion on one side.
    ''' </summary>
    Public DIV1TEXT_FLG As String = Nothing
    Public DIV2TITLE As String = Nothing
    Public DIV2TITLE_RNM As String = Nothing
    Public DIV2TEXT_FLG As String = Nothing
    '日付１・２
    Public DATE1TITLE As String = Nothing
    Public DATE1TITLE_RNM As String = Nothing
    Public DATE1NEED_FLG As String = Nothing
    Public DATE2TITLE As String = Nothing
    Public DATE2TITLE_RNM As String = Nothing
    Public DATE2NEED_FLG As String = Nothing
    '医師の表示
    Public DOCTORDSP_FLG As String = Nothing
    'コンボ１・２
    Public MNGITEMCMB1TITLE As String = Nothing
    Public MNGITEMCMB1TITLE_RNM As String = Nothing
    Public MNGITEMCMB2TITLE As String = Nothing
    Public MNGITEMCMB2TITLE_RNM As String = Nothing
    'テキスト１～３
    Public MNGITEMTEXT1TITLE As String = Nothing
    Public MNGITEMTEXT1TITLE_RNM As String = Nothing
    Public MNGITEMTEXT2TITLE As String = Nothing
    Public MNGITEMTEXT2TITLE_RNM As String = Nothing
    Public MNGITEMTEXT3TITLE As String = Nothing
    Public MNGITEMTEXT3TITLE_RNM As String = Nothing
    'チェック１～４
    Public MNGITEMCHK1TITLE As String = Nothing
    Public MNGITEMCHK1TITLE_RNM As String = Nothing
    ''' <summary>
    ''' Each check item has three titles: the title, its short form (_RNM) and MNGITEMCHKnTITLE1,
    ''' named as they stand.
    ''' </summary>
    Public MNGITEMCHK1TITLE1 As String = Nothing
    Public MNGITEMCHK2TITLE As String = Nothing
    Public MNGITEMCHK2TITLE_RNM As String = Nothing
    Public MNGITEMCHK2TITLE1 As String = Nothing
    Public MNGITEMCHK3TITLE As String = Nothing
    Public MNGITEMCHK3TITLE_RNM As String = Nothing
    Public MNGITEMCHK3TITLE1 As String = Nothing
    Public MNGITEMCHK4TITLE As String = Nothing
    Public MNGITEMCHK4TITLE_RNM As String = Nothing
    Public MNGITEMCHK4TITLE1 As String = Nothing
    '重複チェック・患者番号
    Public DUPLICATION_CHK_FLG As String = Nothing
    Public PATIENT_NO_SET_FLG As String = Nothing
    ''' <summary>
    ''' Integer position and digit count. A NULL column loaded through toRec leaves them at 0, so a
    ''' caller must handle 0 before using them to cut a patient number.
    ''' </summary>
    Public PATIENT_NO_STA_POS As Integer = 0
    Public PATIENT_NO_DIGITS As Integer = 0
End Class
