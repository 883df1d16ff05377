Option Strict Off

''' <summary>
''' ブックのワークシートのコレクション（Workbook.Worksheets、遅延バインディング）。
''' </summary>
Public Class clsExcelSheets
    Implements IDisposable

    'Worksheets
    Private _sheets As Object = Nothing
    Private _disposed As Boolean = False

    ''' <param name="book">ブック</param>
    Public Sub New(ByVal book As clsExcelBook)
        ' Only the Worksheets collection is kept; the Workbook itself stays owned and closed by
        ' clsExcelBook.
        _sheets = book.Workbook.Worksheets
    End Sub

    ''' <summary>
    ''' Worksheets（clsExcelSheet が使います）
    ''' </summary>
    Friend ReadOnly Property Worksheets As Object
        Get
            Return _sheets
        End Get
    End Property

    ''' <summary>
    ''' シートの枚数
    ''' </summary>
    Public ReadOnly Property Count As Integer
        Get
            Return _sheets.Count
        End Get
    End Property

    ''' <summary>
    ''' シートを 1 枚追加します。
    ''' </summary>
    Public Sub Add()
        ' Add returns the new Worksheet, which is not kept here, so it is released at once; Excel
        ' puts the new sheet before the active sheet.
        Dim ws As Object = _sheets.Add()
        clsExcel.releaseObject(ws)
    End Sub

    ''' <summary>
    ''' このコレクションのシート（雛型のシート）をすべて、sheet のシートの後ろにコピーします（別のブックへも可）。
    ''' コピーの後、sheet はコピーした先頭のシート（Excel で作業中になるシート）を指します。
    ''' </summary>
    ''' <param name="sheet">コピー先の基準のシート</param>
    Public Sub CopyAfterSheets(ByVal sheet As clsExcelSheet)
        ' The anchor's Index is read before the copy, because the copies land right after it: with
        ' the anchor at 1 and three template sheets, the copies become 2, 3 and 4, and sheet moves
        ' to 2.
        Dim anchor As Object = sheet.Worksheet
        Dim index As Integer = anchor.Index
        ' Parent is the destination book, which may be a different book from this collection's, so
        ' the new sheet is looked up there; that reference is released afterwards.
        Dim book As Object = anchor.Parent
        _sheets.Copy(After:=anchor)
        sheet.setWorksheet(book.Worksheets(index + 1))
        clsExcel.releaseObject(book)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _disposed Then
            clsExcel.releaseObject(_sheets)
            _disposed = True
        End If
        GC.SuppressFinalize(Me)
    End Sub

End Class
