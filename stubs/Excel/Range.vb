' Excel の代役（スタンドイン）です。COM の Excel の代わりに、XSP の Excel クラスが呼ぶメンバーだけを持ち、
' ブックの読み書きを ClosedXML で行います。
' このファイル: Range（値、表示形式、コピー、行の削除・挿入）。
Imports System.Globalization

''' <summary>
''' セル範囲（行全体の範囲を含む）。行の挿入・削除の後も同じセルを指します（Excel と同じく）。
''' </summary>
Public Class Range

    '文字列から日付と見なす形式（Excel の日本語環境での入力と同じく年/月/日）
    Private Shared ReadOnly CST_DATE_FORMATS As String() = {
        "yyyy/M/d", "yyyy/M/d H:mm", "yyyy/M/d H:mm:ss", "yyyy-M-d", "yyyy-M-d H:mm", "yyyy-M-d H:mm:ss"}

    Private ReadOnly _sheet As Worksheet
    Private ReadOnly _rng As IXLRange
    '行全体の範囲か
    Private ReadOnly _entireRow As Boolean

    Friend Sub New(ByVal sheet As Worksheet, ByVal rng As IXLRange, ByVal entireRow As Boolean)
        _sheet = sheet
        _rng = rng
        _entireRow = entireRow
    End Sub

    ''' <summary>
    ''' 値。単一の値は範囲のすべてのセルに、2 次元配列は左上から範囲の大きさまでを書きます。
    ''' 文字列は Excel の入力と同じく、表示形式が文字列（@）のセルには文字列のまま、それ以外のセルには
    ''' 数値・日付と読めれば数値・日付として書きます（先頭の ' は文字列の印）。空文字と Nothing はセルを空にします。
    ''' </summary>
    Public WriteOnly Property Value As Object
        Set(ByVal value As Object)
            Dim rows As Integer = _rng.RowCount
            Dim cols As Integer = _rng.ColumnCount
            ' Excel also takes a one-dimensional array as a row of values. This stub treats it as
            ' a single value and writes its ToString text into every cell.
            If TypeOf value Is Array AndAlso CType(value, Array).Rank = 2 Then
                Dim arr As Array = CType(value, Array)
                Dim lb0 As Integer = arr.GetLowerBound(0)
                Dim lb1 As Integer = arr.GetLowerBound(1)
                ' Excel fills cells beyond a smaller array with #N/A. This stub writes only the
                ' overlapping cells and leaves the rest unchanged.
                rows = Math.Min(rows, arr.GetLength(0))
                cols = Math.Min(cols, arr.GetLength(1))
                For i As Integer = 0 To rows - 1
                    For j As Integer = 0 To cols - 1
                        setCell(_rng.Cell(i + 1, j + 1), arr.GetValue(lb0 + i, lb1 + j))
                    Next
                Next
            Else
                For i As Integer = 1 To rows
                    For j As Integer = 1 To cols
                        setCell(_rng.Cell(i, j), value)
                    Next
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' 表示形式（"@"＝文字列、"General"＝標準、"yyyy/MM/dd" など）。範囲のすべてのセルに設定します。
    ''' </summary>
    Public WriteOnly Property NumberFormat As Object
        Set(ByVal value As Object)
            Dim fmt As String = CStr(value)
            If String.Equals(fmt, "General", StringComparison.OrdinalIgnoreCase) Then
                _rng.Style.NumberFormat.NumberFormatId = 0
            Else
                _rng.Style.NumberFormat.Format = fmt
            End If
        End Set
    End Property

    ''' <summary>
    ''' 値と書式を Destination にコピーします。Destination の行数・列数がこの範囲の整数倍の場合は
    ''' 繰り返して埋めます（Excel の貼り付けと同じく）。行全体の範囲は行の高さもコピーします。
    ''' </summary>
    Public Sub Copy(ByVal Destination As Object)
        ' In Excel, Destination is optional and Copy without it goes to the clipboard. This stub
        ' requires a Range.
        Dim dest As Range = CType(Destination, Range)
        Dim ws As IXLWorksheet = _sheet.XL
        Dim src As IXLRange = _rng
        Dim destRows As Integer = dest._rng.RowCount
        Dim destCols As Integer = dest._rng.ColumnCount
        If _entireRow Then
            '行全体は使っている列までをコピー
            Dim lastCol As IXLColumn = ws.LastColumnUsed(XLCellsUsedOptions.All)
            Dim colCnt As Integer = If(lastCol Is Nothing, 1, lastCol.ColumnNumber)
            src = ws.Range(_rng.FirstRow.RowNumber, 1, _rng.LastRow.RowNumber, colCnt)
            destCols = src.ColumnCount
        End If
        Dim srcRows As Integer = src.RowCount
        Dim srcCols As Integer = src.ColumnCount
        Dim tileRows As Integer = If(destRows Mod srcRows = 0, destRows \ srcRows, 1)
        Dim tileCols As Integer = If(destCols Mod srcCols = 0, destCols \ srcCols, 1)
        Dim top As Integer = dest._rng.FirstRow.RowNumber
        Dim left As Integer = dest._rng.FirstColumn.ColumnNumber
        For tr As Integer = 0 To tileRows - 1
            For tc As Integer = 0 To tileCols - 1
                Dim cell As IXLCell = dest._sheet.XL.Cell(top + tr * srcRows, left + tc * srcCols)
                '元と同じ位置への貼り付けは何も変わらないので行わない
                If Not (dest._sheet.XL Is ws AndAlso cell.Address.RowNumber = src.FirstRow.RowNumber AndAlso
                        cell.Address.ColumnNumber = src.FirstColumn.ColumnNumber) Then
                    src.CopyTo(cell)
                End If
            Next
            If _entireRow Then
                For i As Integer = 0 To srcRows - 1
                    dest._sheet.XL.Row(top + tr * srcRows + i).Height = ws.Row(src.FirstRow.RowNumber + i).Height
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' 行全体の範囲の行を削除し、下の行を詰めます。
    ''' </summary>
    Public Sub Delete()
        ' Excel's Delete also removes partial ranges by shifting cells. This stub throws for
        ' anything but whole rows.
        If Not _entireRow Then
            Throw New COMException("代役は行全体の削除だけを扱います。", Workbook.CST_HR_EXCEL)
        End If
        _sheet.XL.Rows(_rng.FirstRow.RowNumber, _rng.LastRow.RowNumber).Delete()
    End Sub

    ''' <summary>
    ''' 行全体の範囲の上に同じ行数の行を挿入します（書式は上の行から。この範囲は下へずれます）。
    ''' </summary>
    Public Sub Insert()
        ' Excel's Insert also inserts partial ranges by shifting cells. This stub throws for
        ' anything but whole rows.
        If Not _entireRow Then
            Throw New COMException("代役は行全体の挿入だけを扱います。", Workbook.CST_HR_EXCEL)
        End If
        _sheet.XL.Row(_rng.FirstRow.RowNumber).InsertRowsAbove(_rng.RowCount)
    End Sub

    ''' <summary>
    ''' セルに 1 つの値を書きます（Excel の入力と同じ型の決め方）。
    ''' </summary>
    Private Shared Sub setCell(ByVal cell As IXLCell, ByVal v As Object)
        If v Is Nothing OrElse TypeOf v Is DBNull Then
            cell.Clear(XLClearOptions.Contents)
            Return
        End If
        If TypeOf v Is String Then
            Dim s As String = CStr(v)
            If s.Length = 0 Then
                cell.Clear(XLClearOptions.Contents)
                Return
            End If
            If isTextFormat(cell) Then
                cell.SetValue(Of String)(s)
                Return
            End If
            If s.StartsWith("'") Then
                cell.SetValue(Of String)(s.Substring(1))
                Return
            End If
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, d) _
               AndAlso Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d) Then
                cell.SetValue(Of Double)(d)
                Return
            End If
            Dim dt As DateTime
            If DateTime.TryParseExact(s.Trim(), CST_DATE_FORMATS, CultureInfo.InvariantCulture, DateTimeStyles.None, dt) Then
                setDate(cell, dt)
                Return
            End If
            cell.SetValue(Of String)(s)
            Return
        End If
        If TypeOf v Is DateTime Then
            setDate(cell, CType(v, DateTime))
        ElseIf TypeOf v Is Boolean Then
            cell.SetValue(Of Boolean)(CBool(v))
        ElseIf TypeOf v Is Byte OrElse TypeOf v Is Short OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse
               TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal Then
            cell.SetValue(Of Double)(Convert.ToDouble(v, CultureInfo.InvariantCulture))
        Else
            cell.SetValue(Of String)(v.ToString())
        End If
    End Sub

    ''' <summary>
    ''' 日付を書きます。表示形式が標準のセルには日付の表示形式を付けます（Excel の入力と同じく）。
    ''' </summary>
    Private Shared Sub setDate(ByVal cell As IXLCell, ByVal dt As DateTime)
        cell.SetValue(Of DateTime)(dt)
        Dim fmt As String = cell.Style.NumberFormat.Format
        If (String.IsNullOrEmpty(fmt) AndAlso cell.Style.NumberFormat.NumberFormatId <= 0) OrElse
           String.Equals(fmt, "General", StringComparison.OrdinalIgnoreCase) Then
            cell.Style.NumberFormat.Format = If(dt.TimeOfDay = TimeSpan.Zero, "yyyy/m/d", "yyyy/m/d h:mm")
        End If
    End Sub

    ''' <summary>
    ''' 表示形式が文字列（@）か
    ''' </summary>
    Private Shared Function isTextFormat(ByVal cell As IXLCell) As Boolean
        Return cell.Style.NumberFormat.Format = "@" OrElse cell.Style.NumberFormat.NumberFormatId = 49
    End Function

End Class
