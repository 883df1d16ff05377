''' <summary>
''' 貸出履歴情報(LTI_LENDINFO)取得・更新・作成用データクラス(更新排他用)
''' </summary>
Public NotInheritable Class datPRINELIN010F060_LendInfo_Lock
    '取得値
    '患者番号
    Public PATIENT_NO As String = Nothing
    '管理項目コード
    Public MNGITEM_CD As String = Nothing
    '管理情報連番
    Public SERIAL_NO As Integer = Nothing
    '貸出履歴連番
    Public LENDSERIAL_NO As Integer = Nothing
    '伝票区分コード
    Public SLIP_CD As String = Nothing
    '貸出目的コード
    Public LENDAIM_CD As String = Nothing
    'コーナーコード
    Public LCT_CD As String = Nothing
    '貸出日
    Public ISSUE_DT As Date = Nothing
    '返却予定日
    Public EXPECTBACK_DT As Date = Nothing
    '催促日
    Public URGEDBACK_DT As Date = Nothing
    '実返却日
    Public BACK_DT As Date = Nothing
    '借用者コード
    Public BORROWER_CD As String = Nothing
    '借用者名
    Public BORROWER_NM As String = Nothing
    '借用者コード
    Public TAKER_CD As String = Nothing
    '借用者名
    Public TAKER_NM As String = Nothing
    '担当者(貸出時）
    Public LENDCLERK_CD As String = Nothing
    '返却者職員コード
    Public PERSONOFBACK_CD As String = Nothing
    '返却時確認者コード
    Public BACKCLERK_CD As String = Nothing
    '備考
    Public REMARKS As String = Nothing
    '貸出関連追加コンボ値１
    Public LENDCMB1 As String = Nothing
    '貸出関連追加コンボ値２
    Public LENDCMB2 As String = Nothing
    '貸出関連追加テキスト値１
    Public LENDTEXT1 As String = Nothing
    '貸出関連追加テキスト値２
    Public LENDTEXT2 As String = Nothing
    '貸出関連追加チェック値１
    Public LENDCHK1 As Integer = Nothing
    '貸出関連追加チェック値２
    Public LENDCHK2 As Integer = Nothing

    '最終更新者コード
    Public LASTUPDUSER_CD As String = Nothing
    '最終更新日時
    Public LASTUPD_DT As Date = Nothing
End Class
