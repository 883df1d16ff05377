' Excel の代役（スタンドイン）です。COM の Excel の代わりに、XSP の Excel クラスが呼ぶメンバーだけを持ち、
' ブックの読み書きを ClosedXML で行います。
' このファイル: Workbooks（新規ブックの作成と、ファイルを開く）。

''' <summary>
''' 開いているブックのコレクション（Application.Workbooks）
''' </summary>
Public Class Workbooks

    '開いているブック
    Friend ReadOnly List As New List(Of Workbook)
    '新規ブックの連番（Book1, Book2 …）
    Private _newCount As Integer = 0

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' 新規ブック（シート "Sheet1" が 1 枚）を作ります。
    ''' </summary>
    Public Function Add() As Workbook
        _newCount += 1
        Dim xl As New XLWorkbook()
        xl.Worksheets.Add("Sheet1")
        Dim wb As New Workbook(Me, xl, Nothing, "Book" & _newCount, Nothing)
        List.Add(wb)
        Return wb
    End Function

    ''' <summary>
    ''' ブックのファイルを開きます。名前が .xls のファイルも中身は OOXML（.xlsx 形式）として読みます。
    ''' 開けない場合は COMException（Excel と同じく）。ReadOnly は受け取るだけです（代役は元のファイルに書き戻しません）。
    ''' </summary>
    Public Function Open(ByVal Filename As Object, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing) As Workbook
        Dim path As String = CStr(Filename)
        Dim xl As XLWorkbook
        Dim ms As MemoryStream = Nothing
        Try
            ms = New MemoryStream(File.ReadAllBytes(path))
            xl = New XLWorkbook(ms)
        Catch ex As Exception
            Throw New COMException("'" & path & "' を開けません。" & ex.Message, Workbook.CST_HR_EXCEL)
        End Try
        Dim wb As New Workbook(Me, xl, ms, System.IO.Path.GetFileName(path), path)
        List.Add(wb)
        Return wb
    End Function

End Class
