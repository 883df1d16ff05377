Option Strict Off

''' <summary>
''' Excel のブックのコレクション（Excel.Application.Workbooks、遅延バインディング）。
''' </summary>
Public Class clsExcelBooks
    Implements IDisposable

    'Workbooks
    Private _books As Object = Nothing
    Private _disposed As Boolean = False

    ''' <param name="app">Excel アプリケーション</param>
    ''' <param name="printFlg">印刷（True）かプレビュー（False）か</param>
    Public Sub New(ByVal app As clsExcel, ByVal printFlg As Boolean)
        _books = app.Application.Workbooks
    End Sub

    ''' <summary>
    ''' Workbooks（clsExcelBook が使います）
    ''' </summary>
    Friend ReadOnly Property Workbooks As Object
        Get
            Return _books
        End Get
    End Property

    ''' <summary>
    ''' エラーの印。開いているブックは clsExcelBook と clsExcel の Dispose が保存せずに閉じるので、ここでは何もしません。
    ''' </summary>
    Public Sub setError()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _disposed Then
            clsExcel.releaseObject(_books)
            _disposed = True
        End If
        GC.SuppressFinalize(Me)
    End Sub

End Class
