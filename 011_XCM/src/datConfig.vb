''' <summary>
''' 環境定義ファイルの設定値（clsConfig.getConfig の戻り値、clsSysMst.ctlConfigData）。
''' </summary>
Public Class datConfig

    'DBサーバ（SqlClient の Data Source）
    Public DBServer As String = Nothing
    'データベース名
    Public DBName As String = Nothing
    'DBユーザ
    Public DBUser As String = Nothing
    'DBパスワード
    Public DBPassword As String = Nothing
    '接続・コマンドのタイムアウト（秒）
    Public DBTimeout As Integer = 30
    'ログ出力フォルダ（絶対パス）
    Public LogDir As String = Nothing
    'ログモード（ERR / NRM / DBG）
    Public DBGLOG As String = Nothing
    '雛型ファイルフォルダ（絶対パス）
    Public TemplateDir As String = Nothing
    '出力フォルダ（絶対パス）
    Public OutputDir As String = Nothing
    '印刷フォルダ（絶対パス）
    Public PrintDir As String = Nothing

End Class
