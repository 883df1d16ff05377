Option Strict Off

Imports System.Runtime.InteropServices

''' <summary>
''' Excel アプリケーション。Excel は遅延バインディング（CreateObject("Excel.Application")、Object 変数）で操作します。
''' Using で使い、Dispose で Excel を終了します。画面に表示した（setVisible）場合は利用者に渡すので終了しませんが、
''' setError で印を付けた場合は必ず保存せずに終了します。
''' </summary>
Public Class clsExcel
    Implements IDisposable

    'Excel の ProgID
    Private Const CST_PROGID As String = "Excel.Application"

    'Excel.Application
    Private _app As Object = Nothing
    '画面に表示したか
    Private _visible As Boolean = False
    'エラーの印
    Private _errFlg As Boolean = False
    Private _disposed As Boolean = False

    ''' <summary>
    ''' セル位置（X＝列、Y＝行。どちらも 1 から）
    ''' </summary>
    Public Class PosInfo

        Private ReadOnly _x As Integer
        Private ReadOnly _y As Integer

        ''' <param name="x">列（1 から。clsExcelFunc.Enum_PosX も可）</param>
        ''' <param name="y">行（1 から）</param>
        Public Sub New(ByVal x As Integer, ByVal y As Integer)
            _x = x
            _y = y
        End Sub

        ''' <summary>
        ''' 列（1 から）
        ''' </summary>
        Public ReadOnly Property X As Integer
            Get
                Return _x
            End Get
        End Property

        ''' <summary>
        ''' 行（1 から）
        ''' </summary>
        Friend ReadOnly Property Y As Integer
            Get
                Return _y
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Excel を起動します（画面は表示せず、確認メッセージも出さない）。
    ''' </summary>
    ''' <param name="printFlg">印刷（True）かプレビュー（False）か。どちらも表示しないまま作業します。</param>
    Public Sub New(ByVal printFlg As Boolean)
        _app = CreateObject(CST_PROGID)
        _app.Visible = False
        _app.DisplayAlerts = False
    End Sub

    ''' <summary>
    ''' Excel.Application（clsExcelBooks が使います）
    ''' </summary>
    Friend ReadOnly Property Application As Object
        Get
            Return _app
        End Get
    End Property

    ''' <summary>
    ''' セル位置の A1 形式のアドレス（例 "B3"）。位置は origin を 1 行 1 列目とした位置です。
    ''' </summary>
    Public Function getCellStyle(ByVal origin As PosInfo, ByVal pos As PosInfo) As String
        Return getAddress(origin, pos)
    End Function

    ''' <summary>
    ''' セル範囲の A1 形式のアドレス（例 "J2:M27"）。位置は origin を 1 行 1 列目とした位置です。
    ''' </summary>
    Public Function getMultiCellStyle(ByVal origin As PosInfo, ByVal fromPos As PosInfo, ByVal toPos As PosInfo) As String
        Return getAddress(origin, fromPos) & ":" & getAddress(origin, toPos)
    End Function

    ''' <summary>
    ''' 行の範囲のアドレス（例 "12:20"）
    ''' </summary>
    ''' <param name="x">基準の列（行の範囲には使いません）</param>
    ''' <param name="fromRow">先頭行</param>
    ''' <param name="toRow">最終行</param>
    Public Function getMultiRowStyle(ByVal x As Object, ByVal fromRow As Integer, ByVal toRow As Integer) As String
        Return fromRow & ":" & toRow
    End Function

    ''' <summary>
    ''' マクロを実行します（例 "Book1.xls!一覧.Run_PageSet"）。
    ''' </summary>
    ''' <param name="macroName">ブック名!シート名.マクロ名</param>
    ''' <param name="params">マクロの引数</param>
    Public Sub MacroRun(ByVal macroName As String, ByVal params() As String)
        Dim args As New List(Of Object)
        args.Add(macroName)
        If params IsNot Nothing Then
            args.AddRange(params)
        End If
        CallByName(_app, "Run", CallType.Method, args.ToArray())
    End Sub

    ''' <summary>
    ''' Excel の画面を表示します（表示した Excel は利用者に渡し、Dispose では終了しません）。
    ''' </summary>
    ''' <param name="visibleFlg">表示するか</param>
    ''' <param name="owner">呼出し元の画面</param>
    Public Sub setVisible(ByVal visibleFlg As Boolean, ByVal owner As Form)
        _app.Visible = visibleFlg
        _visible = visibleFlg
    End Sub

    ''' <summary>
    ''' エラーの印を付けます（Dispose で保存せずに Excel を終了します）。
    ''' </summary>
    Public Sub setError()
        _errFlg = True
    End Sub

    ''' <summary>
    ''' 列番号と行番号の A1 形式のアドレス（例 1, 2 → "A2"、28, 1 → "AB1"）
    ''' </summary>
    Friend Shared Function toA1(ByVal col As Integer, ByVal row As Integer) As String
        Dim letters As String = String.Empty
        Dim n As Integer = col
        Do While n > 0
            letters = Chr(Asc("A"c) + (n - 1) Mod 26) & letters
            n = (n - 1) \ 26
        Loop
        Return letters & row
    End Function

    ''' <summary>
    ''' COM オブジェクトを解放します。
    ''' </summary>
    Friend Shared Sub releaseObject(ByRef obj As Object)
        If obj IsNot Nothing AndAlso Marshal.IsComObject(obj) Then
            Marshal.ReleaseComObject(obj)
        End If
        obj = Nothing
    End Sub

    Private Function getAddress(ByVal origin As PosInfo, ByVal pos As PosInfo) As String
        Return toA1(origin.X + pos.X - 1, origin.Y + pos.Y - 1)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If _disposed Then
            Return
        End If
        _disposed = True
        If _app IsNot Nothing Then
            Try
                If _errFlg OrElse Not _visible Then
                    _app.DisplayAlerts = False
                    _app.Quit()
                End If
            Finally
                releaseObject(_app)
            End Try
        End If
        GC.SuppressFinalize(Me)
    End Sub

End Class
