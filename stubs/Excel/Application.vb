' Excel の代役（スタンドイン）です。COM の Excel の代わりに、XSP の Excel クラス（012_XSP）が遅延バインディングで
' 呼ぶメンバーだけを持ち、ブックの読み書きを ClosedXML で行います。印刷とプレビューは印刷フォルダー（環境定義
' ファイルの PrintDir）にブックの写しを置く「印刷の代役」に送ります。
' このファイル: Application（ProgId "Excel.Application"。Mono の CreateObject はプログラムのフォルダーの DLL から
' ProgId 属性または完全名が一致するクラスを探して作ります）。

''' <summary>
''' Excel.Application の代役。CreateObject("Excel.Application") で作られます。
''' </summary>
<ProgId("Excel.Application")>
Public Class Application

    '開いているブックのコレクション
    Private ReadOnly _workbooks As Workbooks
    '画面表示中か
    Private _visible As Boolean = False

    Public Sub New()
        _workbooks = New Workbooks()
    End Sub

    ''' <summary>
    ''' 開いているブックのコレクション
    ''' </summary>
    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return _workbooks
        End Get
    End Property

    ''' <summary>
    ''' True にすると、Excel の画面を表示する代わりに、開いている各ブックの写しをプレビューとして印刷フォルダーに置きます。
    ''' </summary>
    Public WriteOnly Property Visible As Boolean
        Set(ByVal value As Boolean)
            If value AndAlso Not _visible Then
                For Each wb As Workbook In _workbooks.List
                    PrintSpool.putPreview(wb)
                Next
            End If
            _visible = value
        End Set
    End Property

    ''' <summary>
    ''' 確認メッセージの表示（代役は確認メッセージを出さず、上書き・シート削除はそのまま行います）
    ''' </summary>
    Public WriteOnly Property DisplayAlerts As Boolean
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' マクロ（VBA）の実行。雛型ブックのマクロはリポジトリに無く、ClosedXML では実行できないため何もしません。
    ''' </summary>
    Public Function Run(ByVal Macro As Object, ByVal ParamArray Args() As Object) As Object
        Return Nothing
    End Function

    ''' <summary>
    ''' 終了。開いているブックを保存せずに閉じます。
    ''' </summary>
    Public Sub Quit()
        For Each wb As Workbook In _workbooks.List.ToArray()
            wb.Close(False)
        Next
    End Sub

End Class
