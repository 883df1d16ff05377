Option Strict Off

''' <summary>
''' セル範囲（Range、遅延バインディング）。表示形式と値の設定、範囲のコピーを行います。
''' </summary>
Public Class clsExcelRange
    Implements IDisposable

    'Range（New(sheet, address) で作った場合）
    Private _rng As Object = Nothing
    Private _disposed As Boolean = False

    Public Sub New()
    End Sub

    ''' <param name="sheet">シート</param>
    ''' <param name="address">A1 形式のアドレス（例 "B3:D9"）</param>
    Public Sub New(ByVal sheet As clsExcelSheet, ByVal address As String)
        _rng = sheet.Worksheet.Range(address)
    End Sub

    ''' <summary>
    ''' Range（Copy の貼り付け先に使います）
    ''' </summary>
    Friend ReadOnly Property Range As Object
        Get
            Return _rng
        End Get
    End Property

    ''' <summary>
    ''' この範囲の値と書式を destination の範囲にコピーします。
    ''' </summary>
    Public Sub Copy(ByVal destination As clsExcelRange)
        _rng.Copy(Destination:=destination.Range)
    End Sub

    ''' <summary>
    ''' セル範囲の表示形式を設定します（"@"＝文字列、"General"＝標準、"yyyy/MM/dd" など）。
    ''' 後から設定したものが優先されるので、範囲全体を先に、個別の列を後から設定します。
    ''' </summary>
    ''' <param name="sheet">シート（clsExcelSheet または Worksheet）</param>
    ''' <param name="address">A1 形式のアドレス</param>
    ''' <param name="format">表示形式</param>
    Public Sub SetMultiFormat(ByVal sheet As Object, ByVal address As Object, ByVal format As String)
        Dim rng As Object = getWorksheet(sheet).Range(address)
        rng.NumberFormat = format
        clsExcel.releaseObject(rng)
    End Sub

    ''' <summary>
    ''' セルに値を書きます（Nothing は空にします）。
    ''' </summary>
    ''' <param name="sheet">シート</param>
    ''' <param name="address">A1 形式のアドレス</param>
    ''' <param name="value">値</param>
    Public Sub SetRangeValue(ByVal sheet As clsExcelSheet, ByVal address As String, ByVal value As Object)
        Dim rng As Object = sheet.Worksheet.Range(address)
        rng.Value = value
        clsExcel.releaseObject(rng)
    End Sub

    ''' <summary>
    ''' 矩形の範囲（列 col1～col2、行 row1～row2）に 2 次元配列の値を左上から書きます。
    ''' 配列が範囲より大きい場合は範囲の大きさまでを書きます。
    ''' </summary>
    ''' <param name="worksheet">Worksheet（clsExcelSheet.Worksheet）</param>
    ''' <param name="values">値の 2 次元配列（String(,) または Object(,)）</param>
    Public Sub SetAreaValue(ByVal worksheet As Object, ByVal col1 As Integer, ByVal row1 As Integer,
                            ByVal col2 As Integer, ByVal row2 As Integer, ByVal values As Object)
        Dim rng As Object = getWorksheet(worksheet).Range(clsExcel.toA1(col1, row1) & ":" & clsExcel.toA1(col2, row2))
        rng.Value = values
        clsExcel.releaseObject(rng)
    End Sub

    ''' <summary>
    ''' clsExcelSheet ならその Worksheet、それ以外は Worksheet そのもの
    ''' </summary>
    Private Function getWorksheet(ByVal sheet As Object) As Object
        If TypeOf sheet Is clsExcelSheet Then
            Return CType(sheet, clsExcelSheet).Worksheet
        End If
        Return sheet
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _disposed Then
            clsExcel.releaseObject(_rng)
            _disposed = True
        End If
        GC.SuppressFinalize(Me)
    End Sub

End Class
