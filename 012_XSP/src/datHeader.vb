''' <summary>
''' 帳票ヘッダー（XTW_HEADER_WORK の 1 行）。clsReportFunc.exeHeaderIns で登録します。
''' HOST_NM が未設定なら端末名、LASTUPDUSER_CD が未設定ならログインユーザ、LASTUPD_DT が未設定なら現在日時で登録します。
''' STR1～STR48 の意味は帳票ごとに呼出し元が決めます。
''' </summary>
Public Class datHeader

    'ホスト名（端末名）
    Public HOST_NM As String = Nothing
    '帳票ID
    Public PRT_ID As String = Nothing
    '帳票タイトル
    Public TITLE_NM As String = Nothing
    '診療科名称
    Public DPM_NM As String = Nothing
    '汎用項目
    Public STR1 As String = Nothing
    ''' <summary>
    ''' STR1 to STR48 start as Nothing and carry no fixed meaning in this class. Each report's
    ''' caller must fill the numbers its own layout reads, and two reports may put different data
    ''' into the same STR field.
    ''' </summary>
    Public STR2 As String = Nothing
    Public STR3 As String = Nothing
    Public STR4 As String = Nothing
    Public STR5 As String = Nothing
    Public STR6 As String = Nothing
    Public STR7 As String = Nothing
    Public STR8 As String = Nothing
    Public STR9 As String = Nothing
    Public STR10 As String = Nothing
    Public STR11 As String = Nothing
    Public STR12 As String = Nothing
    Public STR13 As String = Nothing
    Public STR14 As String = Nothing
    Public STR15 As String = Nothing
    Public STR16 As String = Nothing
    Public STR17 As String = Nothing
    Public STR18 As String = Nothing
    Public STR19 As String = Nothing
    Public STR20 As String = Nothing
    Public STR21 As String = Nothing
    Public STR22 As String = Nothing
    Public STR23 As String = Nothing
    Public STR24 As String = Nothing
    Public STR25 As String = Nothing
    Public STR26 As String = Nothing
    Public STR27 As String = Nothing
    Public STR28 As String = Nothing
    Public STR29 As String = Nothing
    Public STR30 As String = Nothing
    Public STR31 As String = Nothing
    Public STR32 As String = Nothing
    Public STR33 As String = Nothing
    Public STR34 As String = Nothing
    Public STR35 As String = Nothing
    Public STR36 As String = Nothing
    Public STR37 As String = Nothing
    Public STR38 As String = Nothing
    Public STR39 As String = Nothing
    Public STR40 As String = Nothing
    Public STR41 As String = Nothing
    Public STR42 As String = Nothing
    Public STR43 As String = Nothing
    Public STR44 As String = Nothing
    Public STR45 As String = Nothing
    Public STR46 As String = Nothing
    Public STR47 As String = Nothing
    ''' <summary>
    ''' STR48 is the last general field. A report that needs more free items must use the COMMENT
    ''' fields, because no further STR field exists to fill.
    ''' </summary>
    Public STR48 As String = Nothing
    '上部コメント
    Public COMMENT_TOP As String = Nothing
    '左部コメント
    Public COMMENT_LEFT As String = Nothing
    '右部コメント
    Public COMMENT_RIGHT As String = Nothing
    'コメント1
    Public COMMENT1 As String = Nothing
    'コメント2
    Public COMMENT2 As String = Nothing
    '最終更新者
    Public LASTUPDUSER_CD As String = Nothing
    '最終更新日時（日時として読める文字列）
    Public LASTUPD_DT As String = Nothing

End Class
