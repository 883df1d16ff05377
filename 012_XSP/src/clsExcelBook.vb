Option Strict Off

''' <summary>
''' Excel のブック（Workbook、遅延バインディング）。新規作成するか、ファイル（雛型）を開きます。
''' Dispose では、開いたファイルと setError の印を付けたブックを保存せずに閉じます。
''' 新規作成したブックは開いたままにします（画面に表示した場合は利用者が、そうでなければ clsExcel の終了が閉じます）。
''' </summary>
Public Class clsExcelBook
    Implements IDisposable

    'Workbook
    Private _book As Object = Nothing
    'ファイルを開いたか
    Private _openFlg As Boolean = False
    'エラーの印
    Private _errFlg As Boolean = False
    Private _disposed As Boolean = False

    ''' <summary>
    ''' 新しいブックを作ります。
    ''' </summary>
    ''' <param name="books">ブックのコレクション</param>
    ''' <param name="printFlg">印刷（True）かプレビュー（False）か</param>
    Public Sub New(ByVal books As clsExcelBooks, ByVal printFlg As Boolean)
        _book = books.Workbooks.Add()
    End Sub

    ''' <summary>
    ''' ブックのファイルを開きます。
    ''' </summary>
    ''' <param name="books">ブックのコレクション</param>
    ''' <param name="fileName">ファイルのフルパス</param>
    ''' <param name="readOnlyFlg">読み取り専用で開くか</param>
    Public Sub New(ByVal books As clsExcelBooks, ByVal fileName As String, ByVal readOnlyFlg As Boolean)
        _book = books.Workbooks.Open(Filename:=fileName, ReadOnly:=readOnlyFlg)
        _openFlg = True
    End Sub

    ''' <summary>
    ''' Workbook（clsExcelSheets が使います）
    ''' </summary>
    Friend ReadOnly Property Workbook As Object
        Get
            Return _book
        End Get
    End Property

    ''' <summary>
    ''' ブック名（ファイル名）
    ''' </summary>
    Public Function getName() As String
        Return _book.Name
    End Function

    ''' <summary>
    ''' 名前を付けて保存します（同じ名前のファイルは上書き）。
    ''' </summary>
    ''' <param name="fileName">保存先のフルパス</param>
    Public Sub SaveAs(ByVal fileName As Object)
        _book.SaveAs(Filename:=fileName)
    End Sub

    ''' <summary>
    ''' エラーの印を付けます（Dispose で保存せずに閉じます）。
    ''' </summary>
    Public Sub setError()
        _errFlg = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _disposed Then
            Return
        End If
        _disposed = True
        If _book IsNot Nothing Then
            Try
                If _openFlg OrElse _errFlg Then
                    _book.Close(SaveChanges:=False)
                End If
            Finally
                clsExcel.releaseObject(_book)
            End Try
        End If
        GC.SuppressFinalize(Me)
    End Sub

End Class
