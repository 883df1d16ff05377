' One row of MTM_STATISTICS_DEFINITION as public fields, matching the definition queries in
' sqlLST010F010. DSPORDER is a String because those queries return it as trimmed text, or '' when
' the column is NULL.
Option Explicit On


Public NotInheritable Class datLST010F010_STATISTICS_DEFINITION
    '＜①MTM_STATISTICS_DEFINITION（定義マスタ）取得データ＞
    '定義コード
    Public DEFINITION_CD As Double = Nothing
    '帳票タイトル
    Public LEDGERSHEET_TITLE As String = Nothing
    'Excelファイル名
    Public FILE_NM As String = Nothing
    'シート名
    Public SHEET_NM As String = Nothing
    '表示順
    Public DSPORDER As String = Nothing
    '0件行の出力有無フラグ
    Public ZEROLINE_DSP As String = Nothing
    '項目名変更フラグ
    Public RNM_DSP As String = Nothing
    '更新者
    Public LASTUPDUSER_CD As String = Nothing
    '更新日時
    Public LASTUPD_DT As System.DateTime
End Class
