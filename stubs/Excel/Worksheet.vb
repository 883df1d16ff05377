' Excel の代役（スタンドイン）です。COM の Excel の代わりに、XSP の Excel クラスが呼ぶメンバーだけを持ち、
' ブックの読み書きを ClosedXML で行います。
' このファイル: Worksheet（名前、位置、削除、選択、セル範囲・行、ページ設定、印刷）。

''' <summary>
''' ワークシート
''' </summary>
Public Class Worksheet

    'シートのあるブック
    Friend ReadOnly Book As Workbook
    'シートの中身
    Friend ReadOnly XL As IXLWorksheet

    Friend Sub New(ByVal book As Workbook, ByVal ws As IXLWorksheet)
        Me.Book = book
        XL = ws
    End Sub

    ''' <summary>
    ''' シート名（見出しの名前）
    ''' </summary>
    Public ReadOnly Property Name As String
        Get
            Return XL.Name
        End Get
    End Property

    ''' <summary>
    ''' ブックの中の位置（1 から）
    ''' </summary>
    Public ReadOnly Property Index As Integer
        Get
            Return XL.Position
        End Get
    End Property

    ''' <summary>
    ''' シートのあるブック
    ''' </summary>
    Public ReadOnly Property Parent As Workbook
        Get
            Return Book
        End Get
    End Property

    ''' <summary>
    ''' ページ設定
    ''' </summary>
    Public ReadOnly Property PageSetup As PageSetup
        Get
            Return New PageSetup(XL)
        End Get
    End Property

    ''' <summary>
    ''' シートを削除します。ブックの最後の 1 枚は削除できません（COMException、Excel と同じく）。
    ''' </summary>
    Public Sub Delete()
        If Book.XL.Worksheets.Count <= 1 Then
            Throw New COMException("ブックには少なくとも 1 枚のシートが必要です。", Workbook.CST_HR_EXCEL)
        End If
        XL.Delete()
    End Sub

    ''' <summary>
    ''' このシートだけを選択し、作業中のシートにします。
    ''' </summary>
    Public Sub [Select]()
        For Each s As IXLWorksheet In Book.XL.Worksheets
            s.TabActive = False
            s.TabSelected = False
        Next
        XL.TabSelected = True
        XL.TabActive = True
    End Sub

    ''' <summary>
    ''' セル範囲（A1 形式のアドレス、例 "B2" "A2:N27"）
    ''' </summary>
    Public Function Range(ByVal Cell1 As Object) As Range
        Return New Range(Me, XL.Range(CStr(Cell1)), False)
    End Function

    ''' <summary>
    ''' 行全体のセル範囲。RowIndex は行番号（1 から）または "12:20" の形式の行の範囲。
    ''' </summary>
    Public Function Rows(ByVal RowIndex As Object) As Range
        Dim first As Integer
        Dim last As Integer
        Dim s As String = CStr(RowIndex)
        If s.Contains(":") Then
            first = CInt(s.Split(":"c)(0))
            last = CInt(s.Split(":"c)(1))
        Else
            first = CInt(s)
            last = first
        End If
        Return New Range(Me, XL.Range(first, 1, last, XLHelper.MaxColumnNumber), True)
    End Function

    ''' <summary>
    ''' 印刷。プリンターの代わりに、このシートを作業中にしたブックの写しを印刷フォルダーに置きます
    ''' （ファイル名に シート名 と 部数 が入ります）。
    ''' </summary>
    Public Sub PrintOut(Optional ByVal Copies As Object = Nothing)
        Dim n As Integer = 1
        If Copies IsNot Nothing Then
            n = CInt(Copies)
        End If
        PrintSpool.putPrint(Book, Me, n)
    End Sub

End Class
