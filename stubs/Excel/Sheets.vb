' Excel の代役（スタンドイン）です。COM の Excel の代わりに、XSP の Excel クラスが呼ぶメンバーだけを持ち、
' ブックの読み書きを ClosedXML で行います。
' このファイル: Sheets（Workbook.Worksheets。枚数、位置・名前での取得、追加、別のブックへのコピー）。

''' <summary>
''' ブックのワークシートのコレクション
''' </summary>
Public Class Sheets

    'インデックスが範囲外（DISP_E_BADINDEX）
    Private Const CST_HR_BADINDEX As Integer = &H8002000B

    Private ReadOnly _book As Workbook

    Friend Sub New(ByVal book As Workbook)
        _book = book
    End Sub

    ''' <summary>
    ''' シートの枚数
    ''' </summary>
    Public ReadOnly Property Count As Integer
        Get
            Return _book.XL.Worksheets.Count
        End Get
    End Property

    ''' <summary>
    ''' シート。Index は位置（1 から）またはシート名。無い場合は COMException（Excel と同じく）。
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
        Get
            Dim ws As IXLWorksheet = Nothing
            If TypeOf Index Is String Then
                _book.XL.Worksheets.TryGetWorksheet(CStr(Index), ws)
            ElseIf IsNumeric(Index) Then
                Dim pos As Integer = CInt(Index)
                If pos >= 1 AndAlso pos <= Count Then
                    ws = _book.XL.Worksheet(pos)
                End If
            End If
            If ws Is Nothing Then
                Throw New COMException("インデックスが有効範囲にありません。(" & CStr(Index) & ")", CST_HR_BADINDEX)
            End If
            Return New Worksheet(_book, ws)
        End Get
    End Property

    ''' <summary>
    ''' 作業中のシートの前に新しいシート（SheetN）を追加します。
    ''' </summary>
    Public Function Add() As Worksheet
        Dim pos As Integer = 1
        For Each s As IXLWorksheet In _book.XL.Worksheets
            If s.TabActive Then
                pos = s.Position
            End If
        Next
        ' Excel makes the added sheet the active one. This stub leaves the active sheet as it was.
        Dim ws As IXLWorksheet = _book.XL.Worksheets.Add(uniqueName(_book.XL, "Sheet" & (Count + 1)), pos)
        Return New Worksheet(_book, ws)
    End Function

    ''' <summary>
    ''' このコレクションのシートをすべて、Before の前または After の後ろにコピーします（別のブックへも可）。
    ''' 同じ名前のシートがある場合は「名前 (2)」とします。コピーしたシートが選択され、先頭のコピーが作業中になります。
    ''' </summary>
    Public Sub Copy(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing)
        ' With neither Before nor After given, Excel copies the sheets into a new workbook. This
        ' stub needs one of them to be given.
        Dim target As Worksheet = CType(If(After, Before), Worksheet)
        Dim dest As XLWorkbook = target.Book.XL
        Dim pos As Integer = If(After IsNot Nothing, target.XL.Position + 1, target.XL.Position)
        Dim copies As New List(Of IXLWorksheet)
        For Each src As IXLWorksheet In _book.XL.Worksheets.OrderBy(Function(s) s.Position).ToList()
            copies.Add(src.CopyTo(dest, uniqueName(dest, src.Name), pos))
            pos += 1
        Next
        For Each s As IXLWorksheet In dest.Worksheets
            s.TabActive = False
            s.TabSelected = copies.Contains(s)
        Next
        If copies.Count > 0 Then
            copies(0).TabActive = True
        End If
    End Sub

    ''' <summary>
    ''' ブックに無いシート名（既にある場合は「名前 (2)」「名前 (3)」…）
    ''' </summary>
    Private Shared Function uniqueName(ByVal wb As XLWorkbook, ByVal name As String) As String
        Dim newName As String = name
        Dim n As Integer = 1
        Dim ws As IXLWorksheet = Nothing
        Do While wb.Worksheets.TryGetWorksheet(newName, ws)
            n += 1
            newName = name & " (" & n & ")"
        Loop
        Return newName
    End Function

End Class
