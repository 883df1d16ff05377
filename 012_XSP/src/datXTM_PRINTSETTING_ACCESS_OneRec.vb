''' <summary>
''' 帳票出力設定（Access）の 1 行（clsXTM_PRINTSETTING_ACCESS.getAccessSettingOneRec の戻り値）。
''' </summary>
Public Class datXTM_PRINTSETTING_ACCESS_OneRec

    '帳票ファイル名（clsCom.setReportPath でフルパスにする）
    Public FILE_NM As String = Nothing
    'レポート名
    Public REPORT_NM As String = Nothing
    '印刷部数
    Public NUMBERPRINTED As Integer = 0

End Class
