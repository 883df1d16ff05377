''' <summary>
''' 帳票出力設定（Excel）の 1 行（clsXTM_PRINTSETTING_EXCEL の戻り値）。
''' </summary>
Public Class datXTM_PRINTSETTING_EXCEL_OneRec

    '雛型ファイル名（雛型フォルダからの名前）
    Public FILE_NM As String = Nothing
    '印刷・表示するシート名（マクロのあるシート）
    Public SHEET_NM As String = Nothing
    '印刷部数（NULL の場合は Nothing。呼出し元は数値でなければ 1 部にします）
    Public NUMBERPRINTED As Object = Nothing

End Class
