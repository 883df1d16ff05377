Option Strict Off

''' <summary>
''' ワークシート（Worksheet、遅延バインディング）。SetSheet で対象のシートを決めてから使います。
''' </summary>
Public Class clsExcelSheet
    Implements IDisposable

    'Worksheet
    Private _ws As Object = Nothing
    Private _disposed As Boolean = False

    Public Sub New()
    End Sub

    ''' <summary>
    ''' 対象のシートを決めます。
    ''' </summary>
    ''' <param name="sheets">シートのコレクション</param>
    ''' <param name="index">位置（1 から）またはシート名</param>
    Public Sub SetSheet(ByVal sheets As clsExcelSheets, ByVal index As Object)
        setWorksheet(sheets.Worksheets(index))
    End Sub

    ''' <summary>
    ''' 対象のシートを差し替えます（clsExcelSheets.CopyAfterSheets が使います）。
    ''' </summary>
    Friend Sub setWorksheet(ByVal ws As Object)
        If _ws IsNot Nothing AndAlso Not ws Is _ws Then
            clsExcel.releaseObject(_ws)
        End If
        _ws = ws
    End Sub

    ''' <summary>
    ''' Worksheet（clsExcelRange.SetAreaValue などに渡します）
    ''' </summary>
    Public ReadOnly Property Worksheet As Object
        Get
            Return _ws
        End Get
    End Property

    ''' <summary>
    ''' シートを削除します。
    ''' </summary>
    Public Sub Delete()
        _ws.Delete()
        clsExcel.releaseObject(_ws)
    End Sub

    ''' <summary>
    ''' シート名（マクロのアドレス「ブック名!シート名.マクロ名」に使います）
    ''' </summary>
    Public Function getName() As String
        Return _ws.Name
    End Function

    ''' <summary>
    ''' シート名（見出しの名前）
    ''' </summary>
    Public Function getSheetName() As String
        Return _ws.Name
    End Function

    ''' <summary>
    ''' シートを印刷します。
    ''' </summary>
    ''' <param name="copies">部数</param>
    Public Sub putPrintOut(ByVal copies As Object)
        _ws.PrintOut(Copies:=copies)
    End Sub

    ''' <summary>
    ''' フッターの右側を設定します（省略または Nothing で消去）。
    ''' </summary>
    Public Sub setRightFooter(Optional ByVal footer As String = Nothing)
        Dim ps As Object = _ws.PageSetup
        ps.RightFooter = If(footer, String.Empty)
        clsExcel.releaseObject(ps)
    End Sub

    ''' <summary>
    ''' シートを選択します（作業中のシートにします）。
    ''' </summary>
    Public Sub SheetSelect()
        _ws.Select()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _disposed Then
            clsExcel.releaseObject(_ws)
            _disposed = True
        End If
        GC.SuppressFinalize(Me)
    End Sub

End Class
