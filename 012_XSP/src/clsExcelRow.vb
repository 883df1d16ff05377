Option Strict Off

''' <summary>
''' シートの行（Worksheet.Rows、遅延バインディング）。行の削除・挿入・コピーを行います。
''' </summary>
Public Class clsExcelRow
    Implements IDisposable

    'Range（行全体。New(sheet, row) で作った場合）
    Private _row As Object = Nothing
    Private _disposed As Boolean = False

    Public Sub New()
    End Sub

    ''' <param name="sheet">シート</param>
    ''' <param name="row">行番号（1 から）または行の範囲（例 "12:20"、clsExcel.getMultiRowStyle）</param>
    Public Sub New(ByVal sheet As clsExcelSheet, ByVal row As Object)
        _row = sheet.Worksheet.Rows(row)
    End Sub

    ''' <summary>
    ''' 行の Range（Copy の貼り付け先に使います）
    ''' </summary>
    Friend ReadOnly Property Row As Object
        Get
            Return _row
        End Get
    End Property

    ''' <summary>
    ''' 行を削除します（下の行が詰まります）。
    ''' </summary>
    Public Sub Delete()
        _row.Delete()
    End Sub

    ''' <summary>
    ''' この行の上に行を挿入します（この行は 1 行下にずれます）。
    ''' </summary>
    Public Sub Insert()
        _row.Insert()
    End Sub

    ''' <summary>
    ''' この行の値と書式を destination の行にコピーします（複数行には繰り返してコピーします）。
    ''' </summary>
    Public Sub Copy(ByVal destination As clsExcelRow)
        _row.Copy(Destination:=destination.Row)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _disposed Then
            clsExcel.releaseObject(_row)
            _disposed = True
        End If
        GC.SuppressFinalize(Me)
    End Sub

End Class
