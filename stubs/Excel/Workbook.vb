' Excel の代役（スタンドイン）です。COM の Excel の代わりに、XSP の Excel クラスが呼ぶメンバーだけを持ち、
' ブックの読み書きを ClosedXML で行います。
' このファイル: Workbook（名前、シート、名前を付けて保存、閉じる）。

''' <summary>
''' ブック。中身は ClosedXML の XLWorkbook です。
''' </summary>
Public Class Workbook

    'Excel が COM で返すエラー（0x800A03EC）
    Friend Const CST_HR_EXCEL As Integer = &H800A03EC

    Private ReadOnly _books As Workbooks
    Private _name As String
    Private _path As String
    Private ReadOnly _sheets As Sheets
    'ClosedXML が次の保存で元にするストリーム（読み込み元または前回の保存先。閉じずに持つ）
    Private _source As MemoryStream


    'ブックの中身
    Friend ReadOnly XL As XLWorkbook

    Friend Sub New(ByVal books As Workbooks, ByVal xl As XLWorkbook, ByVal source As MemoryStream, ByVal name As String, ByVal path As String)
        _books = books
        Me.XL = xl
        _source = source
        _name = name
        _path = path
        _sheets = New Sheets(Me)
    End Sub

    ''' <summary>
    ''' ブック名（ファイル名。新規ブックは Book1 など）
    ''' </summary>
    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    ''' <summary>
    ''' ワークシートのコレクション
    ''' </summary>
    Public ReadOnly Property Worksheets As Sheets
        Get
            Return _sheets
        End Get
    End Property

    ''' <summary>
    ''' 名前を付けて保存します（既存のファイルは上書き）。名前が .xls でも中身は OOXML（.xlsx 形式）です。
    ''' 書けない場合は COMException（Excel と同じく）。
    ''' </summary>
    Public Sub SaveAs(ByVal Filename As Object)
        Dim path As String = CStr(Filename)
        save(path)
        _path = path
        _name = System.IO.Path.GetFileName(path)
    End Sub

    ''' <summary>
    ''' ブックを閉じます。SaveChanges が True の場合は開いたファイル（または保存したファイル）に上書きしてから閉じます。
    ''' </summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then
            If _path Is Nothing Then
                Throw New COMException("保存先のファイルがありません。", CST_HR_EXCEL)
            End If
            save(_path)
        End If
        _books.List.Remove(Me)
        XL.Dispose()
        If _source IsNot Nothing Then
            _source.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' ブックの中身をファイルに書きます。
    ''' </summary>
    Friend Sub save(ByVal path As String)
        Try
            Dim ms As New MemoryStream()
            XL.SaveAs(ms)
            File.WriteAllBytes(path, ms.ToArray())
            _source = ms
        Catch ex As Exception
            Throw New COMException("'" & path & "' に保存できません。" & ex.Message, CST_HR_EXCEL)
        End Try
    End Sub

End Class
